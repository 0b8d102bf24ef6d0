' Runs the purchase payment screen's checks, transaction list selection, revision switching,
' confirmation, attachments, bill drill-down, printing, description editing and entry to edit
' mode. A document is loaded by passing a DataRow to GetTxnMasterRow. That row comes either from a
' clicked list row or from a row built for a chosen revision. EnableControl is then called with a
' status string to set which controls can be used. The fields hold the loaded document: m_lngTxnNo
' is checked against -1 before confirming or printing, and m_strTxnNo keys the revision, confirm
' and attachment requests. A successful confirmation also writes a supplier statement entry and
' refreshes the left-hand list.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository


Imports Chronos.EStockCard.Common


Partial Public Class XtraFrmPurchasePayment
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Instance Variables"

    ''' <summary>
    ''' The first table only supplies the schema for the detached row that GetRevision builds.
    ''' </summary>
    Private m_dsPrev As DataSet
    ''' <summary>
    ''' Revision transaction number of the loaded document; at -1, ConfirmTxn and cmdPrint_Click do
    ''' nothing.
    ''' </summary>
    Private m_lngTxnNo As Integer
    Private m_strTxnNo As String
    ''' <summary>
    ''' Revision currently shown; GetRevision compares against it to skip reloading the same
    ''' revision.
    ''' </summary>
    Private m_strRevNo As String
    ''' <summary>
    ''' Replaced only when the attachment dialog returns a table; it must be non-null when the
    ''' attachment link is clicked, because it is copied unconditionally.
    ''' </summary>
    Private m_dtAttachment As DataTable
    Private m_ConvertToInfo As PurchaseModuleConvertToInfo
    ''' <summary>
    ''' Passed into and returned from the advanced search dialog, so the last criteria carry over
    ''' between searches.
    ''' </summary>
    Private m_AdvancedSearchInfo As clsResultAdvancedSearchPurchase

    '*** Screen's mode
    '*** New/Edit/View/Addnew from convert from other document


#End Region

#Region "Verify Input"


    ''' <summary>
    ''' Returns 0 when input passes, or -1 at the first failed check after showing an error and
    ''' focusing a control; checks run in order: supplier, payment amount, then at least one bill
    ''' row.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        Dim nResult As Integer = 0
        If glkSupplier.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, Chronos.Resource.SystemTable.GetString(Chronos.Resource.MsgCode.Msg_COM_SupplierNK), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkSupplier.Focus()
            Return -1
        End If
        ' The amount must be strictly positive, so 0 is rejected as well as negatives.
        If Common.GetDouble(txtPayAmt.Text) <= 0 Then
            XtraMessageBox.Show(LookAndFeel, Chronos.Resource.SystemTable.GetString(Chronos.Resource.MsgCode.Msg_Purchase_PaymentAmountNK), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPayAmt.Focus()
            Return -1
        End If
        If gv.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, Chronos.Resource.SystemTable.GetString(Chronos.Resource.MsgCode.Msg_Purchase_NoBill), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkSupplier.Focus()
            Return -1
        End If
        Dim i As Integer
        For i = 0 To gv.RowCount - 1
        Next

        Return nResult
    End Function

#End Region

#Region "Txn List"

    Private Sub gcTxnList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        ' Hit-tests the click point; headers and group rows give negative handles and are ignored
        ' by the check below.
        Dim hitInfo As GridHitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        If hitInfo.RowHandle >= 0 Then
            Dim row As DataRow = Nothing
            row = GridViewTxnList.GetDataRow(hitInfo.RowHandle)
            If row IsNot Nothing Then
                ' cmbSearchBy must hold a value here, since ToString is called on EditValue
                ' directly.
                Dim strSearchBy As String = cmbSearchBy.EditValue.ToString
                If strSearchBy = "" Then
                    GetTxnMasterRow(row)
                End If
            End If
        End If
    End Sub

#End Region

#Region "Revision"

    Private Sub txtRevision_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        ' The request carries -1 as the revision transaction number and the typed revision text;
        ' whatever the viewer dialog returns goes to GetRevision.
        Dim RevisionInfo As New CheckRevisionInfo
        RevisionInfo.intCompanyID = g_intCompanyID
        RevisionInfo.intRevTxnNo = -1
        RevisionInfo.strTxnNo = m_strTxnNo
        RevisionInfo.strRevisionNo = txtRevision.Text.Trim
        RevisionInfo.strType = ""
        Dim SelectedRevision As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(RevisionInfo)
        GetRevision(SelectedRevision)
    End Sub

    ''' <summary>
    ''' Returns at once when the requested revision matches the shown one after trimming and
    ''' upper-casing, e.g. " r1" and "R1". Both revision strings must be non-null, since ToUpper is
    ''' called on them. An invalid revision also returns silently. Otherwise it loads the revision,
    ''' and only the latest revision gets controls set from its status.
    ''' </summary>
    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(m_strRevNo.ToUpper.Trim) Then
            Return
        End If
        Dim comm As New SalesComm(g_DB)
        If Not comm.IsValidRevision(_RevisionInfo) Then
            _RevisionInfo = Nothing
            comm = Nothing
            Return
        End If
        ' NewRow is never added to the table; the row only carries the document number and
        ' revision transaction number into GetTxnMasterRow.
        Dim row As DataRow = m_dsPrev.Tables(0).NewRow
        row("") = m_strTxnNo
        row("") = _RevisionInfo.intRevTxnNo
        GetTxnMasterRow(row)
        row = Nothing
        If comm.IsLatestRevision(_RevisionInfo) Then
            EnableControl(txtStatus.Text)
        Else
            EnableControl("")
        End If
        _RevisionInfo = Nothing
        comm = Nothing
    End Sub

    Private Sub txtRevision_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        ' Blank text skips the lookup, so clearing the box leaves the shown revision loaded.
        If txtRevision.Text.Trim <> String.Empty Then
            Dim RevisionInfo As New CheckRevisionInfo
            RevisionInfo.intCompanyID = g_intCompanyID
            RevisionInfo.intRevTxnNo = -1
            RevisionInfo.strTxnNo = m_strTxnNo
            RevisionInfo.strRevisionNo = txtRevision.Text.Trim
            RevisionInfo.strType = ""
            GetRevision(RevisionInfo)
        End If
    End Sub

#End Region

#Region "Confirm"

    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ConfirmTxn()
    End Sub

    ''' <summary>
    ''' Records the confirmed document as a conversion source, storing m_lngTxnNo as FromRevNo.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()
        m_ConvertToInfo.FromTxnNo = txtTxnNo.Text.Trim
        m_ConvertToInfo.FromRevNo = m_lngTxnNo
        m_ConvertToInfo.FromType = ""
        m_ConvertToInfo.ToType = ""
    End Sub

    Protected Sub ConfirmTxn()
        ' An unsaved document (-1) cannot be confirmed.
        If m_lngTxnNo <> -1 Then
            ' Stops with an information message if the database no longer reports this payment as
            ' open.
            If Not clsNewPurchasePayment.IsPurchasePaymentStillOpen(g_DB, m_lngTxnNo) Then
                XtraMessageBox.Show(LookAndFeel, "", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim info As New ConfirmInfo
            info.strTxnNo = m_strTxnNo
            info.intRevTxnNo = m_lngTxnNo
            info.strType = ""
            info.UserID = g_UserInfo.UserID
            info.intCompanyID = g_intCompanyID
            Dim payment As New clsNewPurchasePayment(g_DB)
            If payment.ConfirmTxn(info) Then
                Dim conn As SqlConnection = g_DB.DBConnection
                ' Runs only after ConfirmTxn reports success. It uses the shared g_DB connection
                ' and passes the supplier and the txtPayAmount value.
                PurchaseComm.AddSupplierStatement(conn, Common.GetString(glkSupplier.EditValue), 0, Common.GetDouble(txtPayAmount.EditValue), 0, txtTxnNo.Text, "", True, False)
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The status text is set before EnableControl reads it, so the controls follow the
                ' new status.
                txtStatus.Text = ""
                EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()
                payment = Nothing
                PopulateConvertToInfo()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

#End Region

#Region "Attachment"

    Private Sub HyperLinkEditAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim AttachmentInfo As New CheckAttachmentInfo
        AttachmentInfo.intCompanyID = g_intCompanyID
        AttachmentInfo.intRevTxnNo = m_lngTxnNo
        AttachmentInfo.strRevisionNo = txtRevision.Text.Trim
        AttachmentInfo.strType = ""
        AttachmentInfo.strTxnNo = m_strTxnNo
        AttachmentInfo.TxnStatus = txtStatus.Text.Trim
        ' The dialog gets a copy, so changes it makes reach the form only through the returned
        ' table.
        AttachmentInfo.dtAttachment = dsAttachmentTable.Copy
        AttachmentInfo = XtraFrmAddAttachment.AddAttachment(AttachmentInfo)
        If AttachmentInfo.dtAttachment IsNot Nothing Then
            m_dtAttachment = AttachmentInfo.dtAttachment.Copy
        End If
        ' The link is rebuilt from a copy even when the dialog returned nothing, which keeps the
        ' previous attachments.
        SetAttachmentLink(HyperLinkEditAttachment, m_dtAttachment.Copy)
    End Sub

#End Region

#Region "Query Txn List"

    '*** Show Advanced Search Form
    '*** Call on user selection on Advanced Search Button
    Private Sub cmdASearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub

    '*** Call on cmbSearchBy.EditValueChanged
    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        ' Nothing and whitespace-only values are ignored before the status list is refilled.
        If cmbSearchBy.EditValue Is Nothing Then Return
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Return
        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
    End Sub

#Region "Advanced Search"

    '*** Advanced search by Supplier and PONO
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        ' PONO is cleared on each call and the supplier is seeded from the search box. If not
        ' cancelled, the chosen supplier is written back and the list is refilled with the
        ' original sender.
        m_AdvancedSearchInfo.PONO = String.Empty
        m_AdvancedSearchInfo.SupplierCode = Common.GetString(glkSearchSupplier.EditValue)
        m_AdvancedSearchInfo = XtraFrmAdvancedSearchP.ShowAdvancdSearch(m_AdvancedSearchInfo)
        If Not m_AdvancedSearchInfo.Canceled Then
            glkSearchSupplier.EditValue = m_AdvancedSearchInfo.SupplierCode
            FillTxnList(Sender, Nothing)
        End If
    End Sub

#End Region

#End Region


#Region "Show Bill Detail"

    ''' <summary>
    ''' Reads BillNo and BillNoRevNo from the focused row; RepBillNo_ButtonClick passes the focused
    ''' handle, so the argument and the row read are the same.
    ''' </summary>
    Protected Sub ViewBillDetail(ByVal RowHandle As Integer)
        Dim info As New InitScreenInfo
        info.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, "BillNo").ToString
        ' BillNoRevNo must hold an integer; CInt throws on anything else.
        info.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, "BillNoRevNo").ToString)
        Dim g As New GetPurchaseViewScreen(XtraFrmMain.PurchaseModule.ViewPurchaseBill, info)
        g.ShowViewEditScreen()
        g = Nothing
        info = Nothing
    End Sub

    Private Sub RepBillNo_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepBillNo.ButtonClick
        ' The bill viewer opens only when a real row has focus.
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            ViewBillDetail(gv.FocusedRowHandle)
        End If
    End Sub

#End Region


#Region "Page Print Preview"

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' An unsaved document (-1) has nothing to preview.
        If m_lngTxnNo = -1 Then Return
        Me.Cursor = Cursors.WaitCursor
        Dim pps As New clsPreviewSetting
        ' The report is keyed by m_lngTxnNo converted to a string.
        If Not pps.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.PurchasePayment, m_lngTxnNo.ToString, LookAndFeel) Then
            ' The cursor is reset before the error box, so the message does not appear under a
            ' wait cursor.
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, Chronos.Resource.SystemTable.GetString(Chronos.Resource.MsgCode.Msg_COM_PreviewErr), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "More Desc"

    Private Sub RepMoreDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click
        If Not gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            Return
        End If
        Dim ShowInfo As New clsResultAddMoreDesc
        ' The dialog is prefilled with the row's current DESCRIPTION; the row changes only if the
        ' dialog is not cancelled.
        ShowInfo.strPreviousDesc = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "DESCRIPTION"))
        ShowInfo = clsAddMoreDesc.AddMoreDesc(ShowInfo)
        If ShowInfo.Canceled = False Then
            gv.SetRowCellValue(gv.FocusedRowHandle, "DESCRIPTION", ShowInfo.strMoreDesc)
        End If
    End Sub

#End Region


#Region "Save Data"


    '*** Edit current document
    '*** Call on [Edit] command button
    Private Sub cmdEditDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditDoc.Click
        ' Edit mode needs privilege P0409; without it the screen mode stays unchanged.
        If Not MainModule.g_UserInfo.IsPrivilegesCodeAllowed(SystemPrivilegesCode.P0409) Then
            XtraMessageBox.Show(LookAndFeel, Chronos.Resource.SystemTable.GetString(Chronos.Resource.MsgCode.Msg_COM_NoPrivilege), My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The mode is set before EnableControl("EDIT") so both agree on edit state.
        m_ScreenMode = ScreenMode.Edit
        EnableControl("EDIT")
    End Sub

#End Region

#Region "Form Event"

    ''' <summary>
    ''' The layout is restored per form name, user and company, so each user keeps their own panel
    ''' arrangement in each company.
    ''' </summary>
    Private Sub DockManager1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        '*** Restore Dock Panel from user profile
        RestoreDockPanel(DockPanelSearch, Me.Name, g_UserInfo.UserID, g_intCompanyID)
    End Sub

#End Region


End Class
