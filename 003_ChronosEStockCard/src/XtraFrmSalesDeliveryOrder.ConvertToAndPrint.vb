' Partial form logic for a sales delivery order. It converts the current order to a sales invoice
' from a popup menu and decides whether to auto-pick a linked sales order. It also previews the
' printed report, builds a one-row master DataSet from the header fields, edits extended line
' descriptions and restores the search dock layout. CreateContextMenuForConvertToButton builds the
' menu, and its item routes to ConvertToMenuStripItem_Click, which runs guard checks before
' passing m_ConvertToMenuInfo to the invoice tab. The loaded record number intRevTxnNo and the
' sales order box txtSoNo are the state most of these routines read.
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.clsConvertTo

Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ConvertToMenuStripItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Only menu items carry the target type in Tag, so any other sender is ignored.
        If TypeOf sender Is ToolStripMenuItem Then
            m_ConvertToMenuInfo.ToType = CType(sender, ToolStripMenuItem).Tag.ToString()
            ' Reset on every click so the invoice page always receives a fresh conversion request
            ' in m_ConvertToMenuInfo.
            m_ConvertToMenuInfo.AlreadyConvert = False
            ' Only the sales invoice target is handled here, and any other tag value falls through
            ' and does nothing.
            Select Case CType(sender, ToolStripMenuItem).Tag.ToString()
                Case clsConvertTo.TransactionTypeEnum.SalesInvoice
                    ' Each of these checks runs against the stored record number, and either one
                    ' aborts before the invoice tab opens.
                    If clsNewSalesDeliveryOrder.IsDeliveryOrderAlreadyConvertToinvoiceBefore(CommonClass.ActiveMDIMain.AppModule, CommonClass.ActiveMDIMain.ActivedCompanyToken, intRevTxnNo.ToString) = True Then
                        XtraMessageBox.Show(LookAndFeel, "This delivery order is already convert to new sales invoice before and can't be convert again, if need for convert again Please delete all convert sales invoice or Please issue a credit note!", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    If clsNewSalesDeliveryOrder.IsDeliveryOrderFullyInvoice(CommonClass.ActiveMDIMain.AppModule, CommonClass.ActiveMDIMain.ActivedCompanyToken, intRevTxnNo.ToString) = True Then
                        XtraMessageBox.Show(LookAndFeel, "This delivery order already fully invoice and can't be convert again, if need for convert again Please delete all convert sales invoice or Please issue a credit note!", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' The sales order check runs only when a sales order number is entered.
                    If Not txtSoNo.Text.Trim = String.Empty Then
                        Dim StrSoNo As String = String.Empty
                        ' StrSoNo is passed by reference and comes back holding the invoice
                        ' reference that the message reports.
                        If SalesComm.IsSalesOrderBeenConvertToBefore(CommonClass.ActiveMDIMain.AppModule, CommonClass.ActiveMDIMain.ActivedCompanyToken, txtSoNo.Text, clsConvertTo.TransactionTypeEnum.SalesInvoice, StrSoNo) Then
                            XtraMessageBox.Show(LookAndFeel, "Sales Order " & txtSoNo.Text & " already convert follow invoice " & StrSoNo & "!" & vbCr & vbLf & "Do you want to continue to convert to invoice ?", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If

                    ' m_ConvertToMenuInfo carries ToType and AlreadyConvert into the sales invoice tab.
                    CommonClass.ActiveMDIMain.SalesModuleManager.CallSalesInvoiceToTabPage(XtraFrmMain.SalesModule.ViewSalesInvoice, CommonClass.ActiveMDIMain.SalesModuleManager.CtrlFrmSalesInvoice, CommonClass.ActiveMDIMain.SalesModuleManager.TpSalesInvoice, m_ConvertToMenuInfo, "")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds a throwaway popup each time it is called instead of keeping one attached to the
    ''' button.
    ''' </summary>
    Protected Sub CreateContextMenuForConvertToButton(ByRef Button As SimpleButton)
        ' Detaches any strip from the button, so the popup below appears only through this
        ' explicit call.
        Button.ContextMenuStrip = Nothing
        Dim ConvertTo_ContextMenuStrip As New ContextMenuStrip
        ' Disposal is queued with BeginInvoke so the strip is freed after its Closed event has
        ' finished, not while it is still raising it.
        AddHandler ConvertTo_ContextMenuStrip.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) Me.BeginInvoke(New MethodInvoker(Sub() CType(s, ContextMenuStrip).Dispose()))
        ConvertTo_ContextMenuStrip.ShowImageMargin = False
        Dim ConvertToSalesInvoiceToolStripMenuItem As ToolStripMenuItem = Nothing
        Dim Adjustment_ToolStripMenuItem As ToolStripMenuItem = Nothing

        Adjustment_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Convert sales invoice", Nothing, New System.EventHandler(AddressOf ConvertToMenuStripItem_Click))
        ' The tag is what ConvertToMenuStripItem_Click reads to pick the conversion target.
        Adjustment_ToolStripMenuItem.Tag = clsConvertTo.TransactionTypeEnum.SalesInvoice
        ' A user without the convert privilege still sees the item, but it is greyed out.
        If ActiveMDIMain.UserPrivileges.IsPrivilegesCodeAllowed(PrivilegesEnum.SalesEnableConvertToInvoice) = False Then
            Adjustment_ToolStripMenuItem.Enabled = False
        End If
        ConvertTo_ContextMenuStrip.Items.Add(Adjustment_ToolStripMenuItem)

        'Show AttachContextStrip
        ConvertTo_ContextMenuStrip.Show(lycMain.PointToScreen(Button.Location), ToolStripDropDownDirection.AboveRight)
    End Sub

    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        If cmbSearchBy.EditValue Is Nothing Then Exit Sub
        ' A null or blank selection leaves the current status filter untouched.
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub
        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
    End Sub

    ''' <summary>
    ''' Returns False only when auto picking is attempted and fails. It returns True when the
    ''' feature is off, no sales order is entered, picking is not needed, the user declines, or
    ''' picking succeeds.
    ''' </summary>
    Protected Function AutoPicking() As Boolean
        If Not ActiveMDIMain.pvConfigAutoPicking Then Return True
        Dim blnOK As Boolean = True
        If Not txtSoNo.Text.Trim = String.Empty Then
            Dim CheckCriteria As New CheckAutoPickInfo
            CheckCriteria.strSoNO = txtSoNo.Text.Trim
            CheckCriteria.intCompanyID = ActiveMDIMain.ActivedCompanyToken
            Dim SoComm As New SalesComm(ActiveMDIMain.AppModule)
            If SoComm.IsAutoPickingNeed(CheckCriteria) = True Then
                ' Button2 makes No the default, so pressing Enter skips auto picking.
                Dim Msg = XtraMessageBox.Show(LookAndFeel, "This sales order already converted to a new delivery order. Do you want to do auto picking ?", My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If Msg = Windows.Forms.DialogResult.No Then Return True
                Dim Result As New clsNewSalesPicking.AutoPickingResult
                Result.GetAutoPickInfo = CheckCriteria
                Result.MasterInfo.intCompanyID = ActiveMDIMain.ActivedCompanyToken
                ' The master row uses -1, the value this form also treats as having no saved
                ' record (see cmdPrint_Click), with "N.A." as its number.
                Result.MasterInfo.intRevTxnNo = -1
                Result.MasterInfo.strTxnNo = "N.A."
                Dim AutoPickingComm = New clsNewSalesPicking(ActiveMDIMain.AppModule)
                AutoPickingComm.MasterRow = Result.MasterInfo
                If AutoPickingComm.AutoPicking(Result) = False Then
                    ' The picking routine reports its failure through Result.strError, which is
                    ' shown as is.
                    XtraMessageBox.Show(LookAndFeel, Result.strError, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Return True
            End If
        Else
            Return True
        End If
        Return blnOK
    End Function

    Private Sub cmdASearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' -1 means no record is loaded, so there is nothing to preview.
        If intRevTxnNo = -1 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim ps = New clsPreviewSetting
        Dim Result As Boolean = ps.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.DeliveryOrder, intRevTxnNo.ToString, LookAndFeel)
        If Result = False Then
            ' The cursor is restored before the error box so the wait cursor does not stay visible
            ' while the message is open.
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, "Error on preview report.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Columns added by name only are typed as String, so every master field, including the date,
    ''' is stored as text.
    ''' </summary>
    Private Function CreateDT() As DataSet
        Dim ds As New DataSet

        'Master
        ds.Tables.Add("Master")
        ds.Tables(0).Columns.Add("DocEmpID")
        ds.Tables(0).Columns.Add("DocCurrencyName")
        ds.Tables(0).Columns.Add("SoNo")
        ds.Tables(0).Columns.Add("DocTransNo")
        ds.Tables(0).Columns.Add("DocTransBPID")
        ds.Tables(0).Columns.Add("DocTransBillContactPerson")
        ds.Tables(0).Columns.Add("DeliveryAddress")
        ds.Tables(0).Columns.Add("DocFaxNo")
        ds.Tables(0).Columns.Add("AttentionTo")
        ds.Tables(0).Columns.Add("DocTransNote")
        ds.Tables(0).Columns.Add("DocDate")
        ds.Tables(0).Columns.Add("DocPayTermsID")

        ds.Tables(0).Columns.Add("DocTransShippingAddressID")

        ds.Tables(0).Columns.Add("DocTransShippingAddressContactPerson")

        ds.Tables(0).Columns.Add("DocTransShippingAddressTelephoneNo")

        ds.Tables(0).Columns.Add("DocTransShippingAddressFaxNo")


        Return ds
    End Function

    ''' <summary>
    ''' Expects the schema from CreateDT, and returns the same DataSet it was given. Any earlier row
    ''' is cleared, so the table always holds exactly one row.
    ''' </summary>
    Private Function FillDS(ByRef ds As DataSet) As DataSet
        'Master
        ds.Tables(0).Rows.Clear()

        With ds.Tables(0)
            Dim row As DataRow = .NewRow()
            ' Each EditValue must be set, because calling ToString on a null edit value throws.
            row("DocEmpID") = glkSalesInCharge.EditValue.ToString
            row("DocCurrencyName") = glkCurrency.EditValue.ToString
            row("SoNo") = txtSoNo.Text.Trim
            row("DocTransNo") = txtCustPo.Text.Trim
            row("DocTransBPID") = glkCustomer.EditValue.ToString
            row("DocTransBillContactPerson") = MemoBillto.Text.Trim
            row("DeliveryAddress") = txtCustTelNo.Text.Trim
            row("DocFaxNo") = txtFaxNo.Text.Trim
            row("AttentionTo") = cboAttentionTo.Text.Trim
            row("DocTransNote") = MemoRemark.Text.Trim
            row("DocDate") = dtDeliveryDate.EditValue.ToString
            row("DocPayTermsID") = glkPaymentTerm.EditValue.ToString

            ' When shipping does not match billing, the four shipping columns are left as DBNull.
            If ChkShipSameBill.Checked = True Then
                row("DocTransShippingAddressID") = glkCustomer.EditValue.ToString
                row("DocTransShippingAddressContactPerson") = MemoBillto.Text.Trim
                row("DocTransShippingAddressTelephoneNo") = txtCustTelNo.Text.Trim
                row("DocTransShippingAddressFaxNo") = txtFaxNo.Text.Trim

            End If

            .Rows.Add(row)
        End With

        Return ds
    End Function

    Private Sub RepMoreDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click
        ' Nothing happens unless a grid row is focused, for example a group row or an empty grid.
        If gv.IsValidRowHandle(gv.FocusedRowHandle) = True Then
            Dim MoreDesc As New clsResultAddMoreDesc
            MoreDesc.strPreviousDesc = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "DocTransDesc"))
            MoreDesc = clsAddMoreDesc.AddMoreDesc(MoreDesc)
            If MoreDesc.Canceled = False Then
                ' The edited text goes to DocTransDescMulti, while DocTransDesc is only read as
                ' the starting text. A cancelled dialog changes nothing.
                gv.SetRowCellValue(gv.FocusedRowHandle, "DocTransDescMulti", MoreDesc.strMoreDesc)
            End If
        End If
    End Sub

    Private Sub DockManager1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        ' The saved layout is looked up by form name, user and company, so each user keeps a
        ' separate panel arrangement per company.
        ActiveMDIMain.LoadDockPanelLayout(DockPanelSearch, Me.Name, ActiveMDIMain.UserPrivileges.UserID, ActiveMDIMain.ActivedCompanyToken)
    End Sub

End Class
