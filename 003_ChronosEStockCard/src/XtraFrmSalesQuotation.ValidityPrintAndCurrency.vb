' Backs the sales quotation form's button, lookup and grid handlers. Services picked in the item
' search are added to the grid as a quoted code list. Printing and export work from the saved
' revision number and the header fields. A validity day count sets the expiry date. A one-shot
' timer runs the form's loading steps in order, and a currency change reconverts the price of
' every grid row.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Partial Public Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm



    ''' <summary>
    ''' Seeds the item search with the current service lookup value and limits it to services. The
    ''' lookup is cleared afterwards, and its NullText shows the first picked code, with "..."
    ''' appended when there are several.
    ''' </summary>
    Private Sub cmdMultipleServices_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles cmdMultipleServices.Click
        Dim strServices As String = String.Empty
        If Not (glkServices.EditValue Is Nothing) Then
            strServices = glkServices.EditValue.ToString
        End If
        Dim result As SearchItemResult

        result = XtraFrmSearchItem.SearchItemResults(strServices, True, ItemType.Services)

        If result.bStatus Then
            ' Each code passes through EscapeSingleQuote and is then wrapped in quotes, so codes A
            ' and B become the argument 'A','B'.
            Me.AddRecordIntoGrid("'" & String.Join("','", result.arrItemCode.Cast(Of Object).Select(Function(c) EscapeSingleQuote(c))) & "'")
            Me.glkServices.EditValue = Nothing
            ' With zero codes, neither branch runs and the previous NullText stays.
            If (result.arrItemCode.Count = 1) Then
                Me.glkServices.Properties.NullText = result.arrItemCode(0).ToString
            ElseIf (result.arrItemCode.Count > 1) Then
                Me.glkServices.Properties.NullText = result.arrItemCode(0).ToString & "..."
            End If

        End If

    End Sub
    Private Sub cmdASearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub

    ''' <summary>
    ''' The revision number, as text, is the key handed to the report preview.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Printing is skipped for -1, meaning no quotation is saved yet.
        If intRevNo = -1 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim oPreviewSetting As New clsPreviewSetting


        'Print Report
        If (oPreviewSetting.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesQuote, _
                                                               intRevNo.ToString(), _
                                                               Me.LookAndFeel) = False) Then
            ' The cursor is reset before the error box so the wait cursor does not stay up while
            ' the dialog is shown.
            Me.Cursor = Cursors.Default

            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Report Not Found", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Me.Cursor = Cursors.Default


    End Sub


    ''' <summary>
    ''' These column names must match the keys used in fillDataset; assigning to a column name that
    ''' does not exist raises an error there.
    ''' </summary>
    Private Function createdatatableforexport() As DataSet
        Dim ds As New DataSet
        ds.Tables.Add("XtraFrmSalesQuotation")
        ds.Tables(0).Columns.Add("Sales in Charge")
        ds.Tables(0).Columns.Add("Payment Term")
        ds.Tables(0).Columns.Add("Selling Currency")
        ds.Tables(0).Columns.Add("Quotation No")
        ds.Tables(0).Columns.Add("Customer Code")
        ds.Tables(0).Columns.Add("Bill To")
        ds.Tables(0).Columns.Add("Tel.No")
        ds.Tables(0).Columns.Add("Fax No.")
        ds.Tables(0).Columns.Add("Attention To")
        ds.Tables(0).Columns.Add("Remarks")
        ds.Tables(0).Columns.Add("Quotation Amount")
        ds.Tables(0).Columns.Add("Tax Amount")
        Return ds
    End Function

    ''' <summary>
    ''' Clearing the rows first means repeated calls always leave exactly one row. The sales in
    ''' charge, payment term, currency and customer lookups must hold a value, because ToString is
    ''' called on each EditValue.
    ''' </summary>
    Private Function fillDataset(ByRef ds As System.Data.DataSet) As System.Data.DataSet

        ds.Tables(0).Rows.Clear()
        Dim dt As DataTable
        Dim dtr As DataRow

        dt = ds.Tables(0)
        dtr = dt.NewRow
        dtr("Sales in Charge") = glkSalesInCharge.EditValue.ToString
        dtr("Payment Term") = glkPaymentTerm.EditValue.ToString
        dtr("Selling Currency") = glkCurrency.EditValue.ToString
        dtr("Quotation No") = txtTxnNo.Text.Trim
        dtr("Customer Code") = GlkCustomer.EditValue.ToString
        dtr("Bill To") = MemoBilLTo.Text.Trim
        dtr("Tel.No") = txtCustTelNo.Text.Trim
        dtr("Fax No.") = txtFaxNo.Text.Trim
        dtr("Attention To") = cboAttentionTo.Text.Trim
        dtr("Remarks") = MemoRemark.Text.Trim
        dtr("Quotation Amount") = txtNetAmount.Text.Trim
        dtr("Tax Amount") = txtTxnTaxAmount.Text.Trim

        dt.Rows.Add(dtr)
        Return ds
    End Function


#Region " Validity Code "

    ''' <summary>
    ''' A blank selection resets the expiry date to today, and the day count is then recalculated.
    ''' </summary>
    Private Sub cmbValidFor_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbValidFor.EditValueChanged

        If (cmbValidFor.EditValue Is Nothing) Then
            Return
        End If

        If cmbValidFor.EditValue.ToString.Trim = String.Empty Then
            dtpExpiryDate.EditValue = Today
        End If


        CalculateExpiryDate(cmbValidFor.EditValue.ToString)
    End Sub

    ''' <summary>
    ''' The value is a number of days added to today, so "30" gives today plus 30 days.
    ''' </summary>
    Protected Sub CalculateExpiryDate(ByVal Value As String)
        If (Value Is Nothing) Then
            dtpExpiryDate.EditValue = Today
        End If
        If (Common.IsInteger(Value)) Then
            Try
                dtpExpiryDate.EditValue = DateAdd(DateInterval.Day, CInt(Value), Today)
            Catch exArgOor As ArgumentOutOfRangeException
                dtpExpiryDate.EditValue = Date.MaxValue
            End Try
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The timer disables itself first so loading runs only once. The screen mode is applied after
    ''' the quote details load, and focus then goes to the customer lookup.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        ClearScreen()
        InitData()
        InitDefaultValue()
        GetQuoteDetails(Me)
        InitScreenMode(m_ScreenMode, m_InitScreenInfo)
        Me.GlkCustomer.Focus()
    End Sub

    Private Sub glkCurrency_EditValueChanged(ByVal sender As Object, e As EventArgs) Handles glkCurrency.EditValueChanged
        If Not glkCurrency.EditValue Is Nothing Then
            ' Only a non-local currency needs a rate to the local currency defined for today. When
            ' that rate is missing, the method warns and returns before any row is converted, so
            ' prices keep their previous currency.
            If Common.GetString(glkCurrency.EditValue).Trim <> String.Empty AndAlso Not Common.GetString(glkCurrency.EditValue).Trim.Equals(CURRENCY_LOCALCODE) Then
                Dim clsCurr As New clsCurrency(DB_SETTING)

                If Not clsCurr.IsCurrencyDefined(glkCurrency.EditValue.ToString, CURRENCY_LOCALCODE, APPLICABLE_DATE, System.DateTime.Today, System.DateTime.Today) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Selling Currency" & Common.GetString(glkCurrency.EditValue) & Common.StrAPPNEDED_CURR & "'" & CURRENCY_LOCALCODE & "'", My.Resources.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            End If
            ' Every handle from 0 to RowCount - 1 is passed on, and ConvertPriceOfEachRow skips
            ' any handle that is not valid.
            For i As Integer = 0 To gv.RowCount - 1 Step 1
                ConvertPriceOfEachRow(i)
            Next
        End If

    End Sub
    Private Sub ConvertPriceOfEachRow(ByVal iGridRowIndex As Integer)
        If (gv.IsValidRowHandle(iGridRowIndex)) Then
            SalesComm.ConvertPriceToSellingCurrency(DB_SETTING, glkCurrency.EditValue.ToString(), gv.GetDataRow(iGridRowIndex), CURRENCY_LOCALCODE, APPLICABLE_DATE)
        End If
    End Sub

    ''' <summary>
    ''' The dialog is prefilled with the focused row's current More Description. The cell is
    ''' rewritten only when the dialog is not canceled.
    ''' </summary>
    Private Sub RepMoreDesc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click
        If gv.IsValidRowHandle(gv.FocusedRowHandle) = False Then
            Return
        End If
        Dim clsResult As New clsResultAddMoreDesc
        clsResult.strPreviousDesc = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "More Description"))

        clsResult = clsAddMoreDesc.AddMoreDesc(clsResult)

        If clsResult.Canceled = False Then
            gv.SetRowCellValue(gv.FocusedRowHandle, "More Description", clsResult.strMoreDesc)

        End If

    End Sub

    Private Sub DockManager1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles DockManager1.Load
        ' The left dock panel layout is loaded by form name and login user ID.
        LoadDockFromDB(DockPanelLeft, Me.Name, LOGIN_USER.UserID, APPLICABLE_DATE)

    End Sub

    Private Sub gc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles gc.Click

    End Sub
End Class
