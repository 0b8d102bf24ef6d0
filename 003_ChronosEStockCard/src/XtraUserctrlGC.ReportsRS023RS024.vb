' Formats a DevExpress grid view for two customer payment reports, RS023 and RS024.
' FormatReportgridViewRS023 works on a view it is given. It runs between
' DisplayCustomReportSetting and ApplyCustomReportSetting for report code RS023, and in between it
' adds group and footer sums, filter captions, hidden columns and amount formats, skipping any
' column the view lacks. RunReportRS024 fills the shared dsData field through
' clsReports.GetCustPaymentSummary, binds its first table to gc and builds gv's columns from it.
' It then hands gv to FormatReportgridViewRS024 and shows a remark.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports System.Math
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the DataSet of the latest RunReportRS024 call; each run replaces it with a new DataSet
    ''' before fetching.
    ''' </summary>
    Dim dsData As DataSet
#Region "Custom Report"

    Public Sub FormatReportgridViewRS023(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        ' Takes the same report code, user and connection as the ApplyCustomReportSetting call at
        ' the end, so all the defaults set in this method fall between the two calls.
        DisplayCustomReportSetting(maingridview, "RS023", gCurrentUser.UserID, gcon)

        ' Cleared first, so formatting the same view again does not show each summary twice. The
        ' amount format goes inside the placeholder: with gAmountFormat "n2" the text is
        ' "Total Amt {0:n2}".
        maingridview.GroupSummary.Clear()
        ' Each item sums its field within every group row; the sum of the Count field is shown
        ' under the Cust Code caption.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Count", Nothing, "Cust Code {0:" & gAmountFormat & "}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "TotalAmount", Nothing, "Total Amt {0:" & gAmountFormat & "}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "PaymentAmount", Nothing, "Pymt Amt {0:" & gAmountFormat & "}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "BalanceAmount", Nothing, "Balance Amt {0:" & gAmountFormat & "}")

        ' The seven filter captions are passed to SetReportFilterLabel one at a time, in this
        ' order.
        Me.SetReportFilterLabel("CustCode : ")
        Me.SetReportFilterLabel("SONo : ")
        Me.SetReportFilterLabel("Invoice Date : ")
        Me.SetReportFilterLabel("Invoice No : ")
        Me.SetReportFilterLabel("Payment Date : ")
        Me.SetReportFilterLabel("Due Date : ")
        Me.SetReportFilterLabel("Ref Date : ")

        ' Columns(name) returns Nothing when the view has no such column, so each of these checks
        ' lets the method run on data that lacks some fields without failing.
        If maingridview.Columns("CustCode") IsNot Nothing Then
            maingridview.Columns("CustCode").Visible = False
        End If

        If maingridview.Columns("DONo") IsNot Nothing Then
            maingridview.Columns("DONo").Visible = False
        End If


        If maingridview.Columns("DO_Date") IsNot Nothing Then
            maingridview.Columns("DO_Date").Visible = False
        End If
        If maingridview.Columns("paying_ctrl_code") IsNot Nothing Then
            maingridview.Columns("paying_ctrl_code").Visible = False
        End If
        If maingridview.Columns("doc_type") IsNot Nothing Then
            maingridview.Columns("doc_type").Visible = False
        End If
        If maingridview.Columns("cheque_no") IsNot Nothing Then
            maingridview.Columns("cheque_no").Visible = False
        End If

        If maingridview.Columns("cheque_amount") IsNot Nothing Then
            maingridview.Columns("cheque_amount").Visible = False
        End If
        If maingridview.Columns("DocNo") IsNot Nothing Then
            maingridview.Columns("DocNo").Visible = False
        End If

        ' AllocAmt and CRAmt take gUnitCostFormat as their whole format string with a Custom
        ' format type, unlike the amount columns below, which wrap gAmountFormat in a placeholder
        ' after the currency symbol.
        If maingridview.Columns("AllocAmt") IsNot Nothing Then
            maingridview.Columns("AllocAmt").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("AllocAmt").DisplayFormat.FormatString = gUnitCostFormat
        End If

        If maingridview.Columns("CRAmt") IsNot Nothing Then
            maingridview.Columns("CRAmt").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("CRAmt").DisplayFormat.FormatString = gUnitCostFormat
        End If

        If maingridview.Columns("PV_ObligatedAmt") IsNot Nothing Then
            maingridview.Columns("PV_ObligatedAmt").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The currency symbol is placed before the amount, which is formatted with gAmountFormat.
            maingridview.Columns("PV_ObligatedAmt").DisplayFormat.FormatString = gCurrencySymbol & " {0:" & gAmountFormat & "}"
        End If

        If maingridview.Columns("CI_Amount") IsNot Nothing Then
            maingridview.Columns("CI_Amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("CI_Amount").DisplayFormat.FormatString = gCurrencySymbol & " {0:" & gAmountFormat & "}"
        End If

        If maingridview.Columns("CN_AUTO") IsNot Nothing Then
            maingridview.Columns("CN_AUTO").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("CN_AUTO").DisplayFormat.FormatString = gCurrencySymbol & " {0:" & gAmountFormat & "}"
        End If

        If maingridview.Columns("obligatedAmt") IsNot Nothing Then
            maingridview.Columns("obligatedAmt").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("obligatedAmt").DisplayFormat.FormatString = gCurrencySymbol & " {0:" & gAmountFormat & "}"
        End If
        ' Column summary items only appear in the footer, so the footer is turned on before the
        ' summaries below are set.
        maingridview.OptionsView.ShowFooter = True

        ' A Max summary over a date shows the latest payment date, and {0:d} prints it as a short
        ' date.
        If maingridview.Columns("paymentdate") IsNot Nothing Then
            maingridview.Columns("paymentdate").SummaryItem.FieldName = "PaymentDate"
            maingridview.Columns("paymentdate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Max
            maingridview.Columns("paymentdate").SummaryItem.DisplayFormat = "Max: {0:d}"

        End If

        ' Footer sum in currency form: with gCurrencySymbol "$" and gAmountFormat "n2", a column
        ' total of 1234.5 shows as "$ 1,234.50".
        If maingridview.Columns("InvoiceNetAmount") IsNot Nothing Then
            maingridview.Columns("InvoiceNetAmount").SummaryItem.FieldName = "InvoiceNetAmount"
            maingridview.Columns("InvoiceNetAmount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("InvoiceNetAmount").SummaryItem.DisplayFormat = gCurrencySymbol & " {0:" & gAmountFormat & "}"

        End If

        If maingridview.Columns("SO_NetAmount") IsNot Nothing Then
            maingridview.Columns("SO_NetAmount").SummaryItem.FieldName = "SO_NetAmount"
            maingridview.Columns("SO_NetAmount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("SO_NetAmount").SummaryItem.DisplayFormat = gCurrencySymbol & " {0:" & gAmountFormat & "}"

        End If

        If maingridview.Columns("DONetAmount") IsNot Nothing Then
            maingridview.Columns("DONetAmount").SummaryItem.FieldName = "DONetAmount"
            maingridview.Columns("DONetAmount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("DONetAmount").SummaryItem.DisplayFormat = gCurrencySymbol & " {0:" & gAmountFormat & "}"

        End If

        If maingridview.Columns("PaymentAmount") IsNot Nothing Then
            maingridview.Columns("PaymentAmount").SummaryItem.FieldName = "PaymentAmount"
            maingridview.Columns("PaymentAmount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("PaymentAmount").SummaryItem.DisplayFormat = gCurrencySymbol & " {0:" & gAmountFormat & "}"

        End If

        ' Hiding addr1 from the customization form as well as the view keeps the column chooser
        ' from offering it back to the user.
        If maingridview.Columns("addr1") IsNot Nothing Then
            maingridview.Columns("addr1").OptionsColumn.ShowInCustomizationForm = False
            maingridview.Columns("addr1").Visible = False
        End If

        ApplyCustomReportSetting(maingridview, "RS023", gCurrentUser.UserID, gcon)

    End Sub
#End Region

#Region "Rebuit Report DAS-739"
    ''' <summary>
    ''' Builds the RS024 grid from scratch on each call. It fetches the data, binds it, generates
    ''' columns and then formats them.
    ''' </summary>
    Public Sub RunReportRS024(ByRef m_strMasterwhereclause As String, ByRef m_strRefDate As String, ByRef PaymentFilterString As String)
        ' Old columns are cleared first, so PopulateColumns below builds only the columns of the
        ' new table. If no table comes back, the method returns with the grid left without columns
        ' and lblRemark unchanged.
        Me.gv.Columns.Clear()
        ' A new DataSet and a new clsReports object are created for every run, so no rows from an
        ' earlier run are kept in dsData.
        dsData = Nothing : dsData = New DataSet() : clsRep = New clsReports
        ' Both branches pass the same arguments, so an empty where clause is handed to
        ' GetCustPaymentSummary just as a filled one is.
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsRep.GetCustPaymentSummary(gsDBName, g_CompanyID, dsData, m_strMasterwhereclause, m_strRefDate, -1, PaymentFilterString)

        Else
            clsRep.GetCustPaymentSummary(gsDBName, g_CompanyID, dsData, m_strMasterwhereclause, m_strRefDate, -1, PaymentFilterString)

        End If
        If dsData IsNot Nothing Then
            ' An empty DataSet ends the run here, before any binding or formatting.
            If dsData.Tables.Count = 0 Then
                Exit Sub
            End If
            Dim objgridview As System.Data.DataViewManager
            Dim DTView As DataView

            objgridview = New DataViewManager(dsData)

            ' Only the first table is shown, through a DataView created by the DataViewManager;
            ' any further tables in dsData are not bound.
            DTView = objgridview.CreateDataView(dsData.Tables(0))

            Me.gc.DataSource = DTView
            ' Creates one grid column per DataColumn of the first table. FormatReportgridViewRS024
            ' then formats those columns, so it must run after this line.
            Me.gv.PopulateColumns(dsData.Tables(0))
            FormatReportgridViewRS024(Me.gv)
            ' The remark is shown only after a table has been bound.
            Me.lblRemark.Visible = True
            lblRemark.Text = "*Please refer to Invoice Aging Summary Report to confirm the amount"
        End If
    End Sub

#End Region

End Class
