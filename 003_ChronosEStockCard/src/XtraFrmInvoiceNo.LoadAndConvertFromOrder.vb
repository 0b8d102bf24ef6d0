' Handles the invoice form's startup, user closing, custom reserve fields and the conversion of a
' sales order into a new invoice. On load, skins and captions are applied and hidden reserve text
' boxes are built from custom label settings. The screen is then cleared, initialized and put into
' its screen mode. On closing, unsaved detail changes lead to a save, discard or cancel prompt.
' Conversion checks whether the order was already converted, records the source in m_ConvertInfo,
' then fills the master fields and detail grid from the order's data.
Imports SystemFramework

Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Member Variables for Convert "

    Private m_strSQLFilter As String

#End Region

#Region " Property "

    Public Property SQLFilter() As String
        Get
            Return m_strSQLFilter
        End Get
        Set(ByVal value As String)
            m_strSQLFilter = value
        End Set
    End Property

#End Region

#Region " Private Event "

    Private Sub InvoiceNo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub

    ''' <summary>
    ''' Acts only when the user closes the form. If the invoice detail dataset has pending changes,
    ''' Yes saves and keeps the form open when saving fails, No discards pending attachment changes,
    ''' and Cancel keeps the form open. Whenever the close is not cancelled and the form was not
    ''' opened from a report, the main form's tab close handler runs, even if nothing had changed.
    ''' </summary>
    Private Sub InvoiceNo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        If e.CloseReason = Windows.Forms.CloseReason.UserClosing Then
            If Not m_dsSalesInvoiceDetail Is Nothing AndAlso m_dsSalesInvoiceDetail.HasChanges = True Then
                Dim strResponse As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If strResponse = Windows.Forms.DialogResult.Yes Then
                    If Not IsSavedSalesInvoiceOK() Then
                        e.Cancel = True
                    End If
                ElseIf strResponse = Windows.Forms.DialogResult.No Then
                    If Not g_dtAttachments Is Nothing Then
                        ' GetChanges returns Nothing when the attachment table has no added,
                        ' modified or deleted rows, so there is nothing to remove.
                        If g_dtAttachments.GetChanges() Is Nothing Then
                        Else
                            RemoveAttachment(g_dtAttachments)
                        End If
                    End If
                ElseIf strResponse = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If
            If m_CallFromReport Then
            Else
                If e.Cancel = False Then
                    g_frmMain.XtraTabControlMain_CloseButtonClick(Me, Nothing)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Custom reserve controls are created before layout captions are set. The screen is cleared
    ''' and initialized with defaults before conversion data and the screen mode are applied.
    ''' </summary>
    Private Sub XtraFrmTxnNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        Me.BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        ApplyModuleRelatedFontColor(lblLine, True)

        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        ApplyDefaultSkinGridView(gv, gc, True)
        ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, True)

        doSetGridCaption(gv, g_strCurLang, g_objUserInfo.UserID, g_SysDBConnectionString)

        GetCustomLabelSetting("INV_CUSTOMER")
        doSetLayoutCaption(lycMain, g_strCurLang, g_objUserInfo.UserID, g_SysDBConnectionString)

        ClearScreen()
        InitData()
        InitDefaultValue()

        InitConvertFromData()
        InitScreenMode(m_ScreenMode, m_InitScreenInfo)
        glkCustomer.Focus()

    End Sub

#Region " Get Custom Label Setting "
    ''' <summary>
    ''' Loads the custom labels for the given type from the Giro database and creates one reserve
    ''' control for each entry returned.
    ''' </summary>
    Private Sub GetCustomLabelSetting(ByVal i_strCustomType As String)
        Dim customInfoOpMain As New clsCustomInfoOp
        Dim customInfoData As New clsCustomInfoData
        Dim ReserveControlList As New ArrayList

        customInfoOpMain.LoadCustomLabel(i_strCustomType, g_GiroDBConnectionString)

        For Each customInfoData In customInfoOpMain.GetCustomInfoList
            AddReserveControl(customInfoData.reserveCol, customInfoData.labelName)
        Next customInfoData

    End Sub

    'create control
    Private Sub AddReserveControl(ByVal colName As String, ByVal labelName As String)
        ' Each reserve field goes into the layout's hidden items, so it is not placed on the form
        ' unless the layout is customized. The text box is named and tagged with the reserve
        ' column name, is disabled, and shows the localized label as a right-aligned caption.
        Dim lci As New DevExpress.XtraLayout.LayoutControlItem
        Me.lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lci})

        Dim txtReserve As New DevExpress.XtraEditors.TextEdit

        'txtReserve
        txtReserve.Name = colName
        txtReserve.Font = System.Windows.Forms.Control.DefaultFont
        txtReserve.Tag = colName

        'lycReserve
        lci.Control = txtReserve
        lci.Name = labelName
        lci.Text = g_clsGeneralSP.GetLocalizeText(labelName)
        lci.Control.Enabled = False
        lci.Control.BackColor = Color.White
        lci.AppearanceItemCaption.Font = System.Windows.Forms.Control.DefaultFont
        lci.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        ' m_colReserveControl keeps every created reserve box so CleanReserveInfo can blank them
        ' all.
        m_colReserveControl.Add(txtReserve)

    End Sub

    Private Sub CleanReserveInfo()
        Dim reserveControl As New DevExpress.XtraEditors.TextEdit
        For Each reserveControl In m_colReserveControl
            reserveControl.EditValue = ""
        Next
    End Sub

#End Region

#Region " Convert from Other Module  "

    ''' <summary>
    ''' DocRevNo must be convertible by CInt, or an exception is raised before anything else
    ''' happens. For example, DocKey "SO1" with DocRevNo 2 builds criteria with strSoNoNo "SO1",
    ''' intRevTxnNo 2 and strType "Invoice#", which select both the master and detail rows.
    ''' </summary>
    Protected Sub GetConvertSalesOrderToInvoice(ByVal SelectedRow As DataRow)

        Dim dsTMP As DataSet
        Dim dsTMPDtl As DataSet
        Dim objNewSO As clsNewSalesOrder
        Dim objGetKeyInfo As clsNewSalesOrder.GetTxnCriteria
        Dim strTxnNo As String
        Dim intRevNo As Integer

        strTxnNo = SelectedRow.Item("DocKey").ToString
        intRevNo = CInt(SelectedRow.Item("DocRevNo"))
        ' A non-blank key that was already converted to an invoice triggers a warning naming the
        ' existing invoice number, and the method exits before m_ConvertInfo is touched.
        If strTxnNo.Trim() <> String.Empty Then
            Dim strAppSONo As String = String.Empty
            If IsSalesOrderBeenConvertToBefore( _
            g_GiroDBConnectionString, g_SysDBConnectionString, strTxnNo, "Invoice#", strAppSONo) Then
                XtraMessageBox.Show(Me.LookAndFeel, "Sales Order " & strTxnNo & " is already been converted to " & strAppSONo & ".", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

       
        ' The conversion source is recorded before the revision and NewMark checks, so it is set
        ' even when no data is loaded afterwards.
        Me.m_ConvertInfo.AlreadyConvert = False
        Me.m_ConvertInfo.StrSONO = strTxnNo
        Me.m_ConvertInfo.FromTxnNo = strTxnNo
        Me.m_ConvertInfo.FromRevNo = intRevNo
        Me.m_ConvertInfo.FromType = "SalesOrder"
        Me.m_ConvertInfo.ToType = "Invoice#"

        ' A revision number of -1 skips all loading.
        If intRevNo <> -1 Then

            If strTxnNo.Trim.Equals(NewMark) Then Exit Sub

            objGetKeyInfo = New clsNewSalesOrder.GetTxnCriteria
            objGetKeyInfo.strSoNoNo = strTxnNo
            objGetKeyInfo.intRevTxnNo = intRevNo
            objGetKeyInfo.strType = "Invoice#"

            objNewSO = New clsNewSalesOrder(g_GiroDBConnectionString)

            dsTMP = objNewSO.GetTransactionMasterConvertToInvoice(objGetKeyInfo)
            If Not dsTMP Is Nothing AndAlso dsTMP.Tables.Count > 0 AndAlso dsTMP.Tables(0).Rows.Count > 0 Then
                ' The copied master row is adjusted before display: the address code is blanked,
                ' ContactPerson takes m_CustomerID, AddDate becomes today and AddTime is cleared.
                ' InitNewTransactionValue runs after the fields are populated.
                dsTMP.Tables(0).Rows(0).Item("AddressCode") = String.Empty
                dsTMP.Tables(0).Rows(0).Item("ContactPerson") = m_CustomerID
                dsTMP.Tables(0).Rows(0).Item("AddDate") = Now.Date
                dsTMP.Tables(0).Rows(0).Item("AddTime") = System.DBNull.Value
                Me.cmbSearchBy.EditValue = m_FindCriType
                PopulateTxnMasterData(dsTMP)
                InitNewTransactionValue()
            End If

            ' Details are fetched even if no master row came back. Rows are numbered in the
            ' intl_Dtl_KEY column before they fill the grid, and an empty result clears the grid
            ' instead.
            dsTMPDtl = objNewSO.GetTransactionDetailConvertToInvoice(objGetKeyInfo)
            If Not dsTMPDtl Is Nothing AndAlso dsTMPDtl.Tables.Count > 0 AndAlso dsTMPDtl.Tables(0).Rows.Count > 0 Then
                GiveNumberToEachMasterRow(dsTMPDtl, intl_Dtl_KEY)
                PopulateTxnDetailData(dsTMPDtl)
            Else
                ClearGridDetail()
            End If

            objNewSO = Nothing

        End If

    End Sub

#End Region

#End Region

End Class
