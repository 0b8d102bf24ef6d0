' Handles the goods receiving form's startup and closing, its per-user custom fields, and turning
' a purchase order into a new goods receiving note. On load the form applies skins and per-user
' grid and layout customisation, and adds hidden custom text fields. It then clears and
' initialises the screen and loads either purchase order detail, when SQLFilter is non-blank, or
' existing receiving details. Last, it runs any pending conversion held in FromConvertToInfo. That
' object is shared state: InitConvertFromData reads it to build a lookup row, and
' GetConvertPurchaseOrderTxnToGoodsReceiving fills it with the source PO number, revision and the
' PO-to-GRN types.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout
Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Keep tracking the original detail data source/data table which mean without the default item row"
#End Region

    Private m_dsPurchaseOrderLookup As DataSet
    Private m_strInvoiceNo As String
    ''' <summary>
    ''' Holds the source and target of a pending conversion; InitConvertFromData only acts on it
    ''' while AlreadyConvert is False and FromType is "PO".
    ''' </summary>
    Private m_FromConvertToInfo As PurchaseModuleConvertToInfo
    ''' <summary>
    ''' Running line counter handed ByRef to GiveNumberToEachMasterRow, so after numbering it holds
    ''' the last number given out.
    ''' </summary>
    Private m_inCurrentRow As Integer

    Dim m_SQLFilter As String

#Region "Properties"
    Public Property FromConvertToInfo() As PurchaseModuleConvertToInfo
        ' Perform the convert from other pages
        Get
            Return m_FromConvertToInfo
        End Get
        Set(ByVal Value As PurchaseModuleConvertToInfo)
            m_FromConvertToInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-blank value makes Load take the purchase order detail path instead of loading existing
    ''' receiving details.
    ''' </summary>
    Public Property SQLFilter() As String
        Get
            Return m_SQLFilter
        End Get
        Set(ByVal value As String)
            m_SQLFilter = value
        End Set
    End Property
#End Region

    Private Sub XtraFrmGoodsReceiving_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only a user-initiated close prompts; other close reasons skip the unsaved-change dialog
        ' and the main tab close.
        If e.CloseReason = CloseReason.UserClosing Then
            If m_dsGoodsReceivingDetail IsNot Nothing AndAlso m_dsGoodsReceivingDetail.HasChanges = True Then
                Dim intResult As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If intResult = Windows.Forms.DialogResult.Yes Then

                    ' A failed save cancels the close, so the unsaved data stays on screen.
                    If IsSavedGoodsReceivingOK() = False Then
                        e.Cancel = True
                    End If

                ElseIf intResult = Windows.Forms.DialogResult.No Then
                    ' Discarding also removes attachments that were added but never saved, but
                    ' only when the attachment table has pending changes.
                    If dtAttachedFiles IsNot Nothing AndAlso dtAttachedFiles.GetChanges IsNot Nothing Then RemoveAttachment(dtAttachedFiles)
                ElseIf intResult = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If

            ' A form opened from a report returns here without closing a main tab
            If m_CallFromReport = True Then
                Return
            End If

            ' The main tab is closed only when nothing above cancelled the close.
            If e.Cancel = False Then
                MainFrame.XtraTabControlMain_CloseButtonClick(Me, Nothing)
            End If
        End If
    End Sub

    Private Sub XtraFrmGoodsReceiving_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        BarAndDockingController1.LookAndFeel.SkinName = Common.g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        Common.ApplyModuleRelatedFontColor(lblLine, True, False)
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        ' The grids must be skinned and customised before any data is loaded, so the column setup
        ' is in place when rows arrive.
        Common.ApplyDefaultSkinGridView(gv, gc, True, False)
        Common.ApplyDefaultSkinGridView(gvNonInventory, gcNonInventory, True, False)
        Common.ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, True)

        ''Custom Field
        CustomizeField(gv, CustomizeTable.IN_L_GRI, _UserInfo.UserID, _Configuration)
        CustomizeField(gvNonInventory, CustomizeTable.IN_L_NONSTOCKIN, _UserInfo.UserID, _Configuration)
        CustomizeField(GridViewTxnList, CustomizeTable.IN_L_GRILI, _UserInfo.UserID, _Configuration)

        InitCustomLabel(CustomizeTable.IN_L_GRIL)
        CustomizeLayoutControl(lycMain, CustomizeTable.IN_L_GRIL, _UserInfo.UserID, _Configuration)

        ''Init other components
        ClearScreen()
        InitData()
        InitDefaultValue()

        ''Init Converting data
        If m_SQLFilter IsNot Nothing AndAlso m_SQLFilter.Trim <> String.Empty Then
            GetPurchaseOrderDetail(Me)
        Else
            ''Get Data To Display If Display From Browser List
            GetGoodsReceiveDetails(Me)
        End If
        ' Runs after either load path, so a pending PO conversion fills the screen last;
        ' InitScreenMode then applies the mode to the final content.
        InitConvertFromData()

        InitScreenMode(m_ScreenMode, m_InitScreenInfo)

        glkSupplier.Focus()

    End Sub

    Public Sub InitCustomLabel(ByVal customTable As String)
        Dim objDataOperation As clsCustomInfoOp = New clsCustomInfoOp
        Dim info As clsCustomInfoData = New clsCustomInfoData
        Dim arr As ArrayList = New ArrayList

        'Load CustomInfo
        objDataOperation.LoadCustomLabel(customTable, g_LibUser)

        ' Each entry in the loaded custom info list becomes one hidden text field, named by its
        ' reserve column and captioned by its label.
        For Each info In objDataOperation.GetCustomInfoList()
            AddDynamicText(info.reserveCol, info.labelName)
        Next
    End Sub

    'Dynamics adding textbox and label into Layout Group (Grouped by Supplier info)
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
        Dim txtLayout As LayoutControlItem = New LayoutControlItem
        ' The layout item goes into HiddenItems, so the field stays out of the visible layout
        ' until it is placed there through layout customisation.
        lycMain.HiddenItems.AddRange(New BaseLayoutItem() {txtLayout})

        Dim txtEdit As TextEdit = New TextEdit
        txtEdit.Name = txtName
        txtEdit.Font = Control.DefaultFont
        txtEdit.Tag = txtName
        txtLayout.Control = txtEdit
        txtLayout.Name = txtLabel

        txtLayout.Text = g_LibMultilanguage.GetLocalizeText(txtLabel)
        ' The editor is disabled, so the custom value is shown read-only; the white back colour
        ' keeps it from looking greyed out.
        txtLayout.Control.Enabled = False
        txtLayout.Control.BackColor = Color.White
        txtLayout.AppearanceItemCaption.Font = Control.DefaultFont
        txtLayout.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        ' Collected in txtCustom so ClearDynamicText can blank every added field later.
        txtCustom.Add(txtEdit)
    End Sub

    'Clean dynamic textbox value
    Public Sub ClearDynamicText()
        Dim textBox As TextEdit = New TextEdit
        For Each textBox In txtCustom
            textBox.EditValue = String.Empty
        Next
    End Sub

    ''' <summary>
    ''' Runs two checks in order before copying anything. A PO already converted to a GRN shows a
    ''' warning and stops. A PO with no balance left shows an error, resets the screen and
    ''' re-enables PO entry. Only then is the conversion info updated and the master and detail rows
    ''' loaded.
    ''' </summary>
    Protected Sub GetConvertPurchaseOrderTxnToGoodsReceiving(ByVal SelectedRow As DataRow)
        If SelectedRow IsNot Nothing Then
            Dim strPONo As String = SelectedRow.Item("PONO").ToString
            Dim intRevTxnNo As Integer = CInt(SelectedRow.Item("RevTxnNO"))

            ' Check if the selected transaction has been converted before
            If strPONo.Trim <> String.Empty Then
                Dim strAllConvertNo As String = String.Empty
                Dim bIsPurchaseOrderAlreadyBeenConvertToBefore As Boolean = False

                bIsPurchaseOrderAlreadyBeenConvertToBefore = PurchaseComm.IsPurchaseOrderBeenConvertToBefore(g_LibUser, _Configuration, strPONo, "GRN", strAllConvertNo)

                If bIsPurchaseOrderAlreadyBeenConvertToBefore = True Then
                    XtraMessageBox.Show(LookAndFeel, String.Concat(Msg_Txn_Cannot_ConvertTo_GoodsReceivingNote_Because_The_PurchaseOrder, strPONo, Msg_Txn_Already_ConvertTO, strAllConvertNo, Msg_Delete_GoodsReceivingNote_First), My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            ' Check if any balance or item need to convert if the PONO existing record transation result is all closed data integrity issue
            If PurchaseComm.IsNoBalanceToConvert(g_LibUser, strPONo, _Configuration) = True Then
                XtraMessageBox.Show(LookAndFeel, Msg_PO_GoodsReceivingNote_Nothing_To_Be_Convert, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Let user can manually change the PONO
                ClearSupplierInfo()
                ClearReserveColValue()
                ClearGridDetail()
                ClearTxn()
                EnableControl(String.Empty)
                EnableOrDisableIfPONOExistsEnabele(True)
                Exit Sub
            End If

            ' These values are recorded even when the revision is -1, in which case nothing is
            ' loaded below.
            m_FromConvertToInfo.AlreadyConvert = False
            m_FromConvertToInfo.StrPONO = strPONo     ' Put the PONo
            m_FromConvertToInfo.FromTxnNo = strPONo
            m_FromConvertToInfo.FromRevNo = intRevTxnNo
            m_FromConvertToInfo.FromType = "PO"
            m_FromConvertToInfo.ToType = "GRN"

            If intRevTxnNo <> -1 Then
                If strPONo.Trim.Equals("") Then Exit Sub
                Dim objTxnCriteria As New clsNewPurchaseOrder.GetTxnCriteria
                With objTxnCriteria
                    .strPONoNo = strPONo
                    .intRevTxnNo = intRevTxnNo
                    .strType = "PO"
                End With

                Dim objGoodsReceiving As New clsNewPurchaseOrder(g_LibUser)
                Dim dsTxnMaster As DataSet = objGoodsReceiving.GetTransactionMasterConvertToGoodsReceiving(objTxnCriteria)
                Dim dsDetail As DataSet
                Dim bIsInventoryStockInEmpty As Boolean

                If dsTxnMaster IsNot Nothing AndAlso dsTxnMaster.Tables.Count > 0 AndAlso dsTxnMaster.Tables(0).Rows.Count > 0 Then
                    ' GRNNo is blanked, the invoice number goes into ReserveCol4 and the date is
                    ' set to today, so the copied PO header becomes a new note rather than
                    ' carrying PO values.
                    dsTxnMaster.Tables(0).Rows(0)("GRNNo") = String.Empty
                    dsTxnMaster.Tables(0).Rows(0)("ReserveCol4") = m_strInvoiceNo
                    dsTxnMaster.Tables(0).Rows(0)("GRNDate") = Today

                    PopulateTxnMasterData(dsTxnMaster)

                    InitNewTransactionValue()

                End If

                dsDetail = objGoodsReceiving.GetTransactionDetailConvertToGoodsReceiving(objTxnCriteria)
                If dsDetail IsNot Nothing AndAlso dsDetail.Tables.Count > 0 Then
                    ' Starts as empty and is cleared by either table having rows. Example:
                    ' inventory table with 0 rows and a non-inventory table with 0 rows leaves it
                    ' True, so both grids are cleared and nothing is populated. If only one table
                    ' is returned, the else branch sets it False and the detail is still
                    ' populated.
                    bIsInventoryStockInEmpty = True

                    If dsDetail.Tables(0).Rows.Count = 0 Then
                        gc.DataSource = Nothing
                    Else
                        bIsInventoryStockInEmpty = False
                    End If


                    If dsDetail.Tables.Count > 1 AndAlso dsDetail.Tables(1).Rows.Count = 0 Then
                        gcNonInventory.DataSource = Nothing
                    Else
                        bIsInventoryStockInEmpty = False
                    End If

                    If bIsInventoryStockInEmpty = False Then
                        ' Numbering restarts at 1 for each conversion, so inventory lines come
                        ' first and non-inventory lines continue from the same counter.
                        m_inCurrentRow = 1
                        GiveNumberToEachMasterRow(dsDetail, m_inCurrentRow)
                        PopulateTxnDetailData(dsDetail)
                    End If
                End If
                objGoodsReceiving = Nothing
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Numbers inventory rows first and then non-inventory rows, sharing one counter. Deleted rows
    ''' and rows with a FLD_SYSOPGRPH value get no number. Because the counter is ByRef, the caller
    ''' sees where numbering ended.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
            ' Inventory Items
            If ds.Tables(0).Rows.Count > 0 Then
                ' Give line no for each master row excluding deleted row
                For Each dr As DataRow In ds.Tables(0).Rows
                    ' In this function, user may just save the PO as DO/Invoice that might have orignial temp record hence here need to check it
                    If dr.RowState <> DataRowState.Deleted AndAlso Common.GetString(dr(FLD_SYSOPGRPH)) = String.Empty Then
                        ' Group Header Item No not exist then it means the item is not group by any group, hence need to give row no
                        If Common.GetString(dr(FLD_MGRPHD_ID)) = String.Empty Then
                            ' The counter is written to FLD_LINE_NO before the increment and to
                            ' FLD_LINE_NO_STR after it. Example: starting at 1, the first
                            ' ungrouped row gets FLD_LINE_NO 1 and FLD_LINE_NO_STR 2, and the
                            ' counter is left at 2.
                            dr(FLD_LINE_NO) = currentrow
                            currentrow += 1
                            dr(FLD_LINE_NO_STR) = currentrow
                        Else
                            'Copy and paste the data which already grouped then fail to initialize the line no.
                            Dim drFound() As DataRow = ds.Tables(0).Select(FLD_MG_LINE_NO & "='" & dr(FLD_MG_LINE_NO).ToString & "'")

                            ' With no matching group line, the row gets the next number; otherwise
                            ' the counter jumps to that row's group line number, so the following
                            ' rows continue from there.
                            If drFound.Length = 0 Then
                                currentrow += 1
                                dr(FLD_LINE_NO_STR) = currentrow
                            Else
                                currentrow = Common.GetInteger(dr(FLD_MG_LINE_NO))
                            End If
                        End If
                    End If
                Next
            End If

            ' Non-Inventory Item
            If ds.Tables.Count > 1 Then
                For Each dr As DataRow In ds.Tables(1).Rows
                    ' In this function, user may just save the PO as DO/Invoice that might have orignial temp record hence here need to check it
                    If dr.RowState <> DataRowState.Deleted AndAlso ds.Tables(1).Columns.Contains(FLD_LINE_NO_STR) Then
                        currentrow += 1
                        dr(FLD_LINE_NO_STR) = currentrow
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub RemoveItemLblLink(ByRef fd As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Columns listed in the exclude list with the NOT IN operator are hidden in gv. They are
        ' also removed from the customization form, so the user cannot bring them back.
        Dim ds As DataSet = Common.LookupCustomizeFieldByName(g_LibUser, CustomizeTable.OUT_L_EXCLUDELIST)
        For Each dr As DataRow In ds.Tables(0).Rows
            If dr(FLD_OPR).ToString = OPR_NOT_IN Then
                If gv.Columns(dr(FLD_FIELD_NAME).ToString) IsNot Nothing Then
                    gv.Columns(dr(FLD_FIELD_NAME).ToString).Visible = False
                    gv.Columns(dr(FLD_FIELD_NAME).ToString).OptionsColumn.ShowInCustomizationForm = False
                End If
            End If
        Next
    End Sub

    Public Sub InitConvertFromData()
        If m_FromConvertToInfo.AlreadyConvert = False Then
            Dim strFromType As String = m_FromConvertToInfo.FromType
            If strFromType = "PO" Then
                m_FromConvertToInfo.ToType = "GRN"
                ' The new row is never added to the table; it only borrows the lookup table's
                ' schema to carry the PO number, transaction number and revision into the
                ' conversion. m_dsPurchaseOrderLookup must already hold a table at this point.
                Dim drNewPO As DataRow = m_dsPurchaseOrderLookup.Tables(0).NewRow
                drNewPO("Pono") = m_FromConvertToInfo.StrPONO
                drNewPO(FLD_TXN_NO) = m_FromConvertToInfo.FromTxnNo
                drNewPO(FLD_REVISION_NO) = m_FromConvertToInfo.FromRevNo
                GetConvertPurchaseOrderTxnToGoodsReceiving(drNewPO)
            End If
        End If
    End Sub

    Protected Sub FillLookupGRNPO(ByVal SupplierCode As String)
        If SupplierCode.Trim.Equals(String.Empty) Then Return
    End Sub
End Class
