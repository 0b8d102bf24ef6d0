' Handles opening, closing and the convert-from step of the pack list form. On load it skins the
' controls, loads the saved layouts and custom labels, then clears, initializes and loads lookups
' before building a pack list from a source document and applying the screen mode. Conversion is
' driven by _fromConvertToInfo: InitConvertFromData builds a detached row from dsSONo's first
' table and hands it to the sales order or sales picking converter. Each converter fetches master
' and detail data, turns the master into a new pack and numbers the details from iMaxNo before
' populating the screen. When the user closes the form with unsaved changes, they can save,
' discard or cancel.
#Region "Imports"

Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid

#End Region

Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Controls"

#End Region

#Region "Declarations"

    ''' <summary>
    ''' Used here only as a row template: InitConvertFromData calls NewRow on its first table and
    ''' writes the STRSONO, STRPICKINGNO and INTREVTXNNO columns, so that table must exist with
    ''' those columns before the conversion runs.
    ''' </summary>
    Private dsSONo As DataSet
    ''' <summary>
    ''' Written into the create-by column of a converted master row, so the new pack shows this
    ''' value rather than the source document's creator.
    ''' </summary>
    Private strPackedBy As String
    ''' <summary>
    ''' When the user discards changes on closing, RemoveAttachment is called with this table, but
    ''' only if it holds pending changes.
    ''' </summary>
    Private dtSalesPackList As DataTable
    ''' <summary>
    ''' Backing field of FromConvertToInfo; InitConvertFromData and both converters read and update
    ''' it directly.
    ''' </summary>
    Private _fromConvertToInfo As SalesModuleConvertToInfo
    ''' <summary>
    ''' Running counter passed ByRef to GiveNumberToEachMasterRow, so it ends one past the last
    ''' number given out; e.g. 5 with three live detail rows gives 5, 6, 7 and leaves 8.
    ''' </summary>
    Private iMaxNo As Integer

#End Region

#Region "Form Events"

    Private Sub XtraFrmPackList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub

    ''' <summary>
    ''' Only a user-initiated close prompts and closes the main tab; any other close reason skips
    ''' the whole block.
    ''' </summary>
    Private Sub XtraFrmPackList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        If e.CloseReason = CloseReason.UserClosing Then

            If Not m_dsSalesPackingDetail Is Nothing AndAlso m_dsSalesPackingDetail.HasChanges Then
                Dim rprompt As DialogResult
                ' Button2 of YesNoCancel makes No, which discards the changes, the default answer.
                rprompt = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If rprompt = DialogResult.Yes Then
                    ' A failed save cancels the close, so no changes are lost.
                    If Not IsSavedSalesPacking() Then
                        e.Cancel = True
                    End If
                ElseIf rprompt = DialogResult.No Then
                    ' Discarding removes attachments tied to the unsaved pack list rows, but only
                    ' when that table has pending changes.
                    If dtSalesPackList Is Nothing = False AndAlso dtSalesPackList.GetChanges Is Nothing = False Then

                        RemoveAttachment(dtSalesPackList)

                    End If
                ElseIf rprompt = DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If

            ' When the form was opened from a report, it returns before the main tab control is
            ' told to close a tab.
            If (m_CallFromReport) Then
                Exit Sub
            End If

            If Not e.Cancel Then
                ' Runs only if no branch above cancelled the close, so a failed save or Cancel
                ' keeps the tab open.
                g_frmMain.XtraTabControlMain_CloseButtonClick(Me, Nothing)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The order matters: ClearScreen, InitData, InitDefaultValue and GetSalesPackDetail run before
    ''' InitConvertFromData so converted values are not wiped, and InitScreenMode comes last so it
    ''' sees the converted data.
    ''' </summary>
    Private Sub XtraFrmPackList_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        ApplyModuleRelatedFontColor(lblLine, True, False)
        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        ApplyDefaultSkinGridView(gv, gc, True, False)
        ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, True)

        Dim grid As GridView = gv
        ' The grid and layout control are copied into locals for these calls and then assigned
        ' back to the form fields.
        CreateDefaultGridLayout(grid, AppConst.SALES, LoggedUserInfo.UserID, LoggedCompanyID)
        gv = grid

        InitCustomLabel(AppConst.SO_CUSTOM)

        Dim lycMainControl As DevExpress.XtraLayout.LayoutControl = lycMain
        LoadDefaultLayout(lycMainControl, AppConst.SALES_SELECTION, LoggedUserInfo.UserID, LoggedCompanyID)
        lycMain = lycMainControl

        'clear previous user data
        ClearScreen()
        'initialize any related data
        InitData()
        'initialize any default value such as default currency
        InitDefaultValue()
        'load related lookup edit
        GetSalesPackDetail(Me)

        'convert from source document
        InitConvertFromData()

        InitScreenMode(m_ScreenMode, m_InitScreenInfo)

        glkCustomer.Focus()
    End Sub
    ''' <summary>
    ''' Initialize the custom label in GM
    ''' </summary>
    ''' <param name="customTable"></param>
    ''' <remarks></remarks>
    Public Sub InitCustomLabel(ByVal customTable As String)

        Dim obj As New clsCustomInfoOp
        Dim bo As New clsCustomInfoData
        Dim al As New ArrayList

        ' Each custom label loaded for customTable produces one disabled text editor through
        ' AddDynamicText.
        obj.LoadCustomLabel(customTable, DB)

        For Each bo In obj.GetCustomInfoList
            AddDynamicText(bo.reserveCol, bo.labelName)
        Next

    End Sub
    ''' <summary>
    ''' Add custom label at runtime
    ''' </summary>
    ''' <param name="txtName">Textbox name</param>
    ''' <param name="txtLabel">Textbox label name</param>
    ''' <remarks></remarks>
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
        Dim LayoutControlItemNew1 As New DevExpress.XtraLayout.LayoutControlItem
        ' The new item is placed among the layout's hidden items, so it is not part of the visible
        ' layout when it is created.
        lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItemNew1})

        Dim TextEditNew1 As New DevExpress.XtraEditors.TextEdit
        ' Name and Tag both hold the reserve column name, while the caption below comes from the
        ' label.
        TextEditNew1.Name = txtName
        TextEditNew1.Font = Control.DefaultFont
        TextEditNew1.Tag = txtName

        LayoutControlItemNew1.Control = TextEditNew1
        LayoutControlItemNew1.Name = txtLabel
        ' The caption is localized from the label name, while the item's Name keeps the raw label.
        LayoutControlItemNew1.Text = g_Localization.GetLocalizeText(txtLabel)
        ' The editor is disabled with a white background, so it shows its value but cannot be
        ' edited.
        LayoutControlItemNew1.Control.Enabled = False
        LayoutControlItemNew1.Control.BackColor = Color.White
        LayoutControlItemNew1.AppearanceItemCaption.Font = Control.DefaultFont
        LayoutControlItemNew1.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        ' Collecting the editors in txtCustom is what lets ClearDynamicText reach them later.
        txtCustom.Add(TextEditNew1)

    End Sub
    ''' <summary>
    ''' Blanks each editor created by AddDynamicText without removing it from the layout.
    ''' </summary>
    Public Sub ClearDynamicText()
        Dim txt As New TextEdit
        For Each txt In txtCustom
            txt.EditValue = String.Empty
        Next
    End Sub

#End Region

#Region "Properties"

    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return _fromConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            _fromConvertToInfo = value
        End Set
    End Property

#End Region

#Region "ConvertTo"

    ''' <summary>
    ''' Convert from Sales Order
    ''' </summary>
    ''' <param name="SelectedRow">Source Document DataRow to be converted from</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 	6/30/2010	Created
    ''' 	7/6/2010	Show current logged user full name instead of user id
    ''' 	7/8/2010	Move To converging logic into button (GetConvertSalesOrderToPackList)
    ''' </history>
    Protected Sub GetConvertSalesOrderToPackList(ByVal SelectedRow As DataRow)

        Dim strSONO As String
        Dim intFromRevNo As Integer
        Dim bo As clsNewSalesOrder
        Dim Criteria As clsNewSalesOrder.GetTxnCriteria
        Dim ds As DataSet
        Dim dsDetail As DataSet

        strSONO = SelectedRow(SalesOrderData.STRSONO).ToString
        intFromRevNo = CInt(SelectedRow(SalesOrderData.INTREVTXNNO))

        ' The source is recorded in _fromConvertToInfo before the checks below, so it holds these
        ' values even when the conversion stops early.
        _fromConvertToInfo.AlreadyConvert = False
        _fromConvertToInfo.StrSONO = strSONO
        _fromConvertToInfo.FromTxnNo = strSONO
        _fromConvertToInfo.FromRevNo = intFromRevNo
        _fromConvertToInfo.FromType = AppConst.SALES_ORDER
        _fromConvertToInfo.ToType = AppConst.SALES_PACK

        ' A revision of -1 or a number equal to AppConst._NEW stops before any database read, so
        ' nothing is populated.
        If intFromRevNo = -1 Then
            Exit Sub
        End If
        If strSONO.Trim.Equals(AppConst._NEW) Then Exit Sub

        Criteria = New clsNewSalesOrder.GetTxnCriteria
        Criteria.strSoNoNo = strSONO
        Criteria.intRevTxnNo = intFromRevNo
        Criteria.strType = AppConst.PACK_LIST

        bo = New clsNewSalesOrder(DB)
        ds = bo.GetTransactionMasterConvertToPacking(Criteria)

        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then

                    ' Turns the source master into a new pack: the pack number is blanked, the
                    ' creator becomes strPackedBy, the date becomes today and the approver is
                    ' cleared. The search combo is set to LBL_NEW before the data is populated.
                    ds.Tables(0).Rows(0)(SalesPackMaster.STRPACKNO) = String.Empty
                    ds.Tables(0).Rows(0)(SalesOrderData.STRCREATEBY) = strPackedBy
                    ds.Tables(0).Rows(0)(SalesOrderData.DTCREATEDATE) = Today
                    ds.Tables(0).Rows(0)(SalesOrderData.STRAPPROVEBY) = DBNull.Value
                    cmbSearchBy.EditValue = LBL_NEW
                    PopulateTxnMasterData(ds)

                    'Raise event for setting initial master value
                    InitNewTransactionValue()
                End If
            End If
        End If

        ' Details are fetched with the same criteria whether or not a master row was found.
        dsDetail = bo.GetTransactionDetailConvertToPackList(Criteria)
        If Not dsDetail Is Nothing Then
            If dsDetail.Tables.Count > 0 Then
                If dsDetail.Tables(0).Rows.Count > 0 Then

                    'give running number for each id master
                    GiveNumberToEachMasterRow(dsDetail, iMaxNo)
                    ' Rows are numbered before population, so each detail reaches the screen with
                    ' its INO already set.
                    PopulateTxnDetailData(dsDetail)
                End If
            End If
        End If

        bo = Nothing
    End Sub
    ''' <summary>
    ''' Convert from Sales Picking
    ''' </summary>
    ''' <param name="SelectedRow">Source Document DataRow to be converted from</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 	6/30/2010	Created()
    ''' </history>
    Protected Sub GetConvertSalesPickingToPackList(ByVal SelectedRow As DataRow)
        Dim strSONO, strPickingNo As String
        Dim intFromRevNo As Integer
        Dim bo As clsNewSalesPicking
        Dim Criteria As clsNewSalesPicking.GetTxnCriteria
        Dim ds As DataSet
        Dim dsDetail As DataSet

        strPickingNo = SelectedRow(SalesPickingData.STRPICKINGNO).ToString
        intFromRevNo = CInt(SelectedRow(SalesPickingData.INTREVTXNNO))
        ' The sales order number is also read from the row, because the picking criteria filter on
        ' it as well.
        strSONO = SelectedRow(SalesPickingData.STRSONO).ToString

        _fromConvertToInfo.AlreadyConvert = False
        _fromConvertToInfo.StrSONO = strSONO
        ' Unlike the sales order path, the source transaction number here is the picking number.
        _fromConvertToInfo.FromTxnNo = strPickingNo
        _fromConvertToInfo.FromRevNo = intFromRevNo
        _fromConvertToInfo.FromType = AppConst.SALES_PICKING
        _fromConvertToInfo.ToType = AppConst.SALES_PACK

        If intFromRevNo = -1 Then
            Exit Sub
        End If
        If strPickingNo.Trim.Equals(AppConst._NEW) Then Exit Sub

        Criteria = New clsNewSalesPicking.GetTxnCriteria
        Criteria.strPickingNo = strPickingNo
        Criteria.intRevTxnNo = intFromRevNo
        Criteria.strType = AppConst.PACK_LIST
        Criteria.strSONO = strSONO

        bo = New clsNewSalesPicking(DB)
        ds = bo.GetTransactionMaster(Criteria)

        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then

                    ds.Tables(0).Rows(0)(SalesPackMaster.STRPACKNO) = String.Empty
                    ds.Tables(0).Rows(0)(SalesOrderData.STRCREATEBY) = strPackedBy
                    ds.Tables(0).Rows(0)(SalesOrderData.DTCREATEDATE) = Today
                    ds.Tables(0).Rows(0)(SalesOrderData.STRAPPROVEBY) = DBNull.Value
                    cmbSearchBy.EditValue = LBL_NEW
                    PopulateTxnMasterData(ds)

                    'Raise event for setting initial master value
                    InitNewTransactionValue()
                End If
            End If
        End If

        dsDetail = bo.GetTransactionDetailConvertToPackList(Criteria)

        ' If the picking has no detail rows, the detail grid is cleared instead of keeping any
        ' default row.
        If Not dsDetail Is Nothing AndAlso dsDetail.Tables.Count > 0 AndAlso dsDetail.Tables(0).Rows.Count > 0 Then

            'give running number for each id master
            GiveNumberToEachMasterRow(dsDetail, iMaxNo)
            PopulateTxnDetailData(dsDetail)
        Else
            'Not to take source document's detail grid row; no need to default gv row after converting from Picking
            ClearGridDetail()
        End If
        bo = Nothing
    End Sub
    ''' <summary>
    ''' Writes consecutive values into INO of the first table's rows, starting at currentrow, and
    ''' advances currentrow ByRef. An empty or missing table leaves currentrow unchanged.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        'Initialization
        Dim dr As DataRow

        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each dr In ds.Tables(0).Rows 'each picking list
                ' Deleted rows are skipped and take no number, because their field values cannot
                ' be written.
                If dr.RowState <> DataRowState.Deleted Then
                    dr(SalesPackMaster.INO) = currentrow
                    currentrow += 1
                End If
            Next
        End If
    End Sub
    ''' <summary>
    '''  Process Convert From logic
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' 	7/8/2010	Created
    ''' </history>
    Public Sub InitConvertFromData()
        Dim drTransactionMaster As DataRow

        ' Once AlreadyConvert is set this does nothing; a FromType other than the two cases below
        ' also does nothing.
        If _fromConvertToInfo.AlreadyConvert Then Exit Sub
        Select Case _fromConvertToInfo.FromType
            Case AppConst.SALES_ORDER

                _fromConvertToInfo.ToType = AppConst.SALES_PACK

                ' The row is created from dsSONo's first table but never added to it; it only
                ' carries the source numbers, which the converter reads back.
                drTransactionMaster = dsSONo.Tables(0).NewRow
                drTransactionMaster(SalesPickingData.STRSONO) = _fromConvertToInfo.StrSONO
                drTransactionMaster(SalesPickingData.STRPICKINGNO) = _fromConvertToInfo.FromTxnNo
                drTransactionMaster(SalesPickingData.INTREVTXNNO) = _fromConvertToInfo.FromRevNo
                GetConvertSalesOrderToPackList(drTransactionMaster)

                Exit Select

            Case AppConst.SALES_PICKING

                _fromConvertToInfo.ToType = AppConst.SALES_PACK

                drTransactionMaster = dsSONo.Tables(0).NewRow
                drTransactionMaster(SalesPickingData.STRSONO) = _fromConvertToInfo.StrSONO
                drTransactionMaster(SalesPickingData.STRPICKINGNO) = _fromConvertToInfo.FromTxnNo
                drTransactionMaster(SalesPickingData.INTREVTXNNO) = _fromConvertToInfo.FromRevNo
                ' The picking converter reads the picking number, revision and sales order number
                ' back from this row to build its criteria.
                GetConvertSalesPickingToPackList(drTransactionMaster)

                Exit Select

        End Select
    End Sub
#End Region


End Class
