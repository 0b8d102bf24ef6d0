' Fills a receive-payment revision record from the form's header controls, wires grid editors and
' new-value handlers for the pay type and bank lookups, and checks and distributes per-row receive
' amounts. Editing dblReceiveAmt in the grid sets the row's intFlag column, which the check-box
' handler reads, and then calls CalculateNetAmount. Ticking a row fills its dblReceiveAmt from
' whatever is left of the total in txtReceiveAmt. The auto-fill button stores that total in the
' shared field m_ReceiveAmount and only then calls Cal_Receive_Amount.
Imports System.ComponentModel
Imports LibCPMControl
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports Chronos.EStockCard.clsLoadData
Imports Chronos.EStockCard.clsNewSalesReceivePayment
Imports Chronos.EStockCard.clsConstantGeneralData
Imports Chronos.EStockCard.clsConstantTransactionDetail
Imports Chronos.EStockCard.clsSalesTransactionDetail
Imports Chronos.EStockCard.clsSalesTransactionMaster
Imports Chronos.EStockCard.Chronos_excel_report

Partial Public Class XtraFrmSalesReceivePayment
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies header control values into the passed record and stores Ratio as cratio. A blank
    ''' customer selection gives an empty code and name.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As SalesReceivePaymentRevRelTable, ByVal Ratio As Double)
        If Not glkCustomer.EditValue Is Nothing AndAlso glkCustomer.EditValue.ToString().Trim <> String.Empty Then
            _MasterRevInFo.strCustCode = glkCustomer.EditValue.ToString()
            _MasterRevInFo.strCustName = glkCustomer.Text
        Else
            _MasterRevInFo.strCustCode = String.Empty
            _MasterRevInFo.strCustName = String.Empty
        End If

        _MasterRevInFo.bMultipleCust = False
        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim()
        _MasterRevInFo.strTelNo = txtCustTelNo.Text.Trim()
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim()
        _MasterRevInFo.strBillTo = MemoBillTo.Text.Trim()

        ' Only one of the two fields is assigned; the other keeps the value the caller's record
        ' already had. A net amount of -50 gives LessCredit 50, and zero also goes to LessCredit.
        If Common.GetDouble(txtNetAmount.Text) > 0 Then
            _MasterRevInFo.BalCarryForward = Common.GetDouble(txtNetAmount.Text)
        Else
            _MasterRevInFo.LessCredit = -Common.GetDouble(txtNetAmount.Text)
        End If

        ' With no currency selected, the record falls back to SystemCurrency.
        If Not glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString()
        Else
            _MasterRevInFo.strCurrency = SystemCurrency
        End If

        _MasterRevInFo.cratio = Ratio
        _MasterRevInFo.NetAmount = Common.GetDouble(txtNetAmount.EditValue)
        _MasterRevInFo.ReceiveAmt = Common.GetDouble(txtReceiveAmt.EditValue)
        _MasterRevInFo.DueAmount = Common.GetDouble(txtDueAmt.EditValue)
        If glkPayType.EditValue Is Nothing Then
            _MasterRevInFo.strPayType = String.Empty
        Else
            _MasterRevInFo.strPayType = glkPayType.EditValue.ToString().Trim
        End If
        If glkBankName.EditValue Is Nothing Then
            _MasterRevInFo.strBankName = String.Empty
        Else
            _MasterRevInFo.strBankName = glkBankName.EditValue.ToString().Trim
        End If
        If txtCheqRefNo.Text Is Nothing Then
            _MasterRevInFo.strChequeNo = String.Empty
        Else
            _MasterRevInFo.strChequeNo = txtCheqRefNo.Text.Trim
        End If
        ' When m_RevTxnNo is -1 the status is set to "5"; otherwise the status box text is used.
        If m_RevTxnNo = -1 Then
            _MasterRevInFo.strStatus = "5"
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If
        ' Joins the chosen date with the current time as short-format strings and parses the
        ' result. A blank date leaves dtTxnDate as it was in the record.
        If Common.GetString(dtTxnDate.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtTxnDate = Date.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        ' A blank revision defaults to "00".
        If txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = "00"
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If

        ' The current user is written as both modifier and creator.
        _MasterRevInFo.strModUser = SystemUser.UserID
        _MasterRevInFo.strCreator = SystemUser.UserID
        _MasterRevInFo.dtModDate = Date.Parse(Date.Today.ToShortDateString & " " & Now.ToShortTimeString)
        _MasterRevInFo.strRemark = MemoRemark.Text()
        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim
        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim
        ' Reserve dates 9 and 10 take the current time the same way as the transaction date, and
        ' are left unchanged when blank.
        If Common.GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = Date.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If
        If Common.GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = Date.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If
        _MasterRevInFo.dblReservecol11 = Common.GetDouble(spnReserveCol11.Value.ToString())
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(spnReserveCol12.Value.ToString())
        _MasterRevInFo.dblReservecol13 = Common.GetDouble(spnReserveCol13.Value.ToString())
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(spnReserveCol14.Value.ToString())
        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text
        _MasterRevInFo.intCompanyID = SystemCompanyId
    End Sub

    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)

        ' Seeds the criteria with the current search boxes before showing the dialog. The returned
        ' criteria replace m_SearchCriteria even when cancelled, but only a non-cancelled result
        ' is copied back and triggers ShowTransaction.
        m_SearchCriteria.SoNo = Common.GetString(txtSearchSoNo.EditValue)
        m_SearchCriteria.CustomerCode = Common.GetString(glkSearchCustomer.EditValue)
        m_SearchCriteria = XtraFrmAdvancedSearchS.ShowAdvancdSearch(m_SearchCriteria)

        If Not m_SearchCriteria.Canceled Then
            txtSearchSoNo.Text = m_SearchCriteria.SoNo
            glkSearchCustomer.EditValue = m_SearchCriteria.CustomerCode
            ShowTransaction(Sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Adds typed text that is not in the pay type list as a new Code row and sets Handled so the
    ''' editor accepts it. Empty text exits with Handled still False, and the row created here is
    ''' never added.
    ''' </summary>
    Private Sub Add_Pay_Type(ByVal c As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim dr As DataRow
        dr = TryCast(glkPayType.Properties.DataSource, DataTable).NewRow
        If e.DisplayValue.ToString = String.Empty Then
            Exit Sub
        End If
        dr("Code") = e.DisplayValue.ToString
        TryCast(glkPayType.Properties.DataSource, DataTable).Rows.Add(dr)
        glkPayType.Properties.View.RefreshData()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Adds any typed text as a new Bank_Code row with no empty-text check, then sets Handled so
    ''' the lookup keeps the value.
    ''' </summary>
    Private Sub Add_Bank_Name(ByVal c As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim dr As DataRow
        dr = TryCast(glkBankName.Properties.DataSource, DataTable).NewRow
        dr("Bank_Code") = e.DisplayValue.ToString
        TryCast(glkBankName.Properties.DataSource, DataTable).Rows.Add(dr)
        glkBankName.Properties.View.RefreshData()
        e.Handled = True
    End Sub

    Private Sub gv_CustomRowCellEdit(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        ' Only data rows get custom editors; negative handles are skipped.
        If e.RowHandle < 0 Then
            Return
        End If
        If e.Column Is Nothing Then Exit Sub

        ' Line number and item code use RepTextEdit, and the description uses RepMoreDesc. All
        ' other columns keep their default editors.
        Select Case e.Column.FieldName
            Case "strItemLineNo"
                e.RepositoryItem = RepTextEdit
            Case "strKeepItemCode"
                e.RepositoryItem = RepTextEdit
            Case "strKeepItemDescription"
                e.RepositoryItem = RepMoreDesc
        End Select
    End Sub

    Private Sub gv_ShowingEditor(ByVal c As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor
    End Sub

    Private Sub gv_CellValueChanged(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
        ' Reacts only to numeric dblReceiveAmt values. Zero or a negative value shows an error and
        ' recalculates without setting intFlag. A positive value marks the row through intFlag
        ' before CalculateNetAmount runs.
        If e.Column.FieldName = "dblReceiveAmt" Then
            If IsNumeric(e.Value) Then
                If Not e.Value.ToString.Trim = String.Empty AndAlso Common.GetDouble(e.Value) <= 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    CalculateNetAmount()
                    gv.RefreshRow(e.RowHandle)
                    Exit Sub
                Else
                    gv.GetDataRow(e.RowHandle)("intFlag") = True
                End If
                CalculateNetAmount()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Blank or non-numeric input passes this check. Zero also passes here, so the error for zero
    ''' comes from gv_CellValueChanged.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal c As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        If gv.FocusedColumn Is Nothing Then Exit Sub
        If gv.FocusedColumn.FieldName = "dblReceiveAmt" Then
            If e.Value Is Nothing Then Exit Sub
            If Not e.Value.ToString.Trim = String.Empty Then
                If IsNumeric(e.Value) Then
                    If Common.GetDouble(e.Value) < 0 Then
                        e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                        e.Valid = False
                    End If
                    Dim intCurrentIndex As Integer
                    intCurrentIndex = gv.FocusedRowHandle
                    ' Both sides are rounded to SystemRoundedDigit. With dblPainAmt 100 and
                    ' dblRecordPayment 60, entering 50 gives 110 and is rejected, while 40 gives
                    ' exactly 100 and is accepted.
                    If Math.Round((Common.GetDouble(e.Value) + Common.GetDouble(gv.GetRowCellValue(intCurrentIndex, "dblRecordPayment"))), SystemRoundedDigit) > Math.Round(Common.GetDouble(gv.GetRowCellValue(intCurrentIndex, "dblPainAmt")), SystemRoundedDigit) Then
                        e.ErrorText = ("Receive Amount must not larger than Pain Amount.")
                        e.Valid = False
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Holds the total receive amount read by cmdAutoFill_Click; it is set before
    ''' Cal_Receive_Amount is called.
    ''' </summary>
    Dim m_ReceiveAmount As Double

    Private Sub cmdAutoFill_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdAutoFill.Click
        If gv.RowCount = 0 Then Exit Sub


        ' A blank receive amount skips this check and auto-fill goes on. A value of zero or less
        ' shows an error, stores the value and stops.
        If txtReceiveAmt.Text <> String.Empty Then
            If Common.GetDouble(txtReceiveAmt.Text) <= 0 Then
                XtraMessageBox.Show(LookAndFeel, ("Receive Amount must be greater than Zero."), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                m_ReceiveAmount = Common.GetDouble(txtReceiveAmt.Text)
                Exit Sub
            End If
        End If

        Dim intFirst As Integer
        ' Asks for confirmation once, at the first row that already has a positive receive amount.
        ' Yes ends the scan and goes on to fill, while No cancels the whole auto-fill.
        For intFirst = 0 To gv.RowCount - 1
            If Common.GetDouble(gv.GetRowCellValue(intFirst, "dblReceiveAmt")) > 0 Then
                Dim intResult As DialogResult
                intResult = XtraMessageBox.Show(LookAndFeel, ("Auto fill Receive Amount will overwrite previous edited;" & vbNewLine & "Are you sure auto fill it ?"), My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If intResult = Windows.Forms.DialogResult.Yes Then
                    Exit For
                ElseIf intResult = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Next

        m_ReceiveAmount = Common.GetDouble(txtReceiveAmt.Text)
        Cal_Receive_Amount()

        ' Runs only when net amount is zero, after the fill has already happened, so the warning
        ' does not undo it. With Pain_Amount total 500 and Carrired_Amount total 200 the balance
        ' is 300, and a receive amount of 350 triggers the warning.
        If Common.GetDouble(txtNetAmount.EditValue) = 0 Then
            Dim dblBalance As Double
            dblBalance = Common.GetDouble(gv.Columns("Pain_Amount").SummaryItem.SummaryValue) - Common.GetDouble(gv.Columns("Carrired_Amount").SummaryItem.SummaryValue)

            If Common.GetDouble(txtReceiveAmt.EditValue) - dblBalance > 0 Then
                XtraMessageBox.Show(LookAndFeel, "Receive Amount larger than Balance to be carry forward is not allowed." & vbNewLine & "To solve this problem, please Increase the Amount of Net Amount under Settings : " & vbNewLine & vbNewLine & "Tools Menu --> Settings --> Sales Cal Setting --> Net Amount", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

    End Sub

    Private Sub RepCheck_EditValueChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles RepCheck.EditValueChanged
        ' Commits the check-box value to the row and refreshes the summaries, so the dblReceiveAmt
        ' total read below is current.
        gv.CloseEditor()
        gv.UpdateTotalSummary()
        gv.UpdateCurrentRow()

        Dim intIndex As Integer
        intIndex = gv.FocusedRowHandle

        ' Unticking a row with a positive dblRecordPayment clears its receive amount to zero.
        If Not CBool(gv.GetRowCellValue(intIndex, "intFlag")) Then
            If Common.GetDouble(gv.GetRowCellValue(intIndex, "dblRecordPayment")) > 0 Then
                gv.GetDataRow(intIndex).Item("dblReceiveAmt") = 0
            End If
        ElseIf CBool(gv.GetRowCellValue(intIndex, "intFlag")) Then
            ' Ticking gives the row either its full dblPainAmt or only what remains of the total.
            ' With a total of 1000, a summary of 700 and a row amount of 200, 1000 - 900 = 100 >
            ' 0, so the row gets 200. With a row amount of 400 the result is -100, so the row gets
            ' 1000 - 700 = 300.
            Dim dblSumReceiveAmount As Double = 0
            Dim dblBalance As Double
            If gv.RowCount > 0 Then dblSumReceiveAmount = Common.GetDouble(gv.Columns("dblReceiveAmt").SummaryItem.SummaryValue)
            dblBalance = Common.GetDouble(txtReceiveAmt.EditValue) - (dblSumReceiveAmount + Common.GetDouble(gv.GetRowCellValue(intIndex, "dblPainAmt")))
            If dblBalance > 0 Then
                gv.GetDataRow(intIndex).Item("dblReceiveAmt") = gv.GetDataRow(intIndex).Item("dblPainAmt")
            Else
                gv.GetDataRow(intIndex).Item("dblReceiveAmt") = Common.GetDouble(txtReceiveAmt.EditValue) - dblSumReceiveAmount
            End If
        End If
        ' Recalculates the net amount after either branch, and also when intFlag leads to no
        ' change.
        CalculateNetAmount()
    End Sub

End Class
