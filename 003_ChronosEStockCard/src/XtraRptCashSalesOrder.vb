' Builds the cash sale printout in code. InitializeComponent creates each band and control,
' positions them with Place, ties values to data columns with Bind, and then adds the bands in
' page order. Detail binds to the sale's own columns and its totals tables. DetailReport's header
' and line tables carry the item columns.
Imports DevExpress.XtraReports.UI

''' <summary>
''' The cash sale template (the pattern of the document templates, see ReportDocument): company heading,
''' the sale's fields from sales_cash_master (SalesReportScheme data set), its lines as clsNewCashSalesOrder.GetTransactionDetail
''' reads them (IN_TXN_DETAILREV_CASHSALES) in DetailReport, totals and the page number.
''' </summary>
Partial Class XtraRptCashSalesOrder

    Friend WithEvents ReportHeader1 As ReportHeaderBand
    Friend WithEvents PageFooter As PageFooterBand
    Friend WithEvents XrPageInfo As XRPageInfo

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Every control gets a height of 25, so controls placed 25 apart stack without overlapping.
    ''' </summary>
    Private Shared Sub Place(ByVal c As XRControl, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal text As String)
        c.Location = New Point(x, y)
        c.Size = New Size(w, 25)
        c.Text = text
    End Sub

    Private Shared Sub Bind(ByVal c As XRControl, ByVal column As String)
        c.DataBindings.Add("Text", Nothing, column)
    End Sub

    Private Sub InitializeComponent()
        Me.PageHeader = New PageHeaderBand
        Me.PageHeader.Name = "PageHeader"
        Me.Detail = New DetailBand
        Me.Detail.Name = "Detail"
        Me.DetailReport = New DetailReportBand
        Me.DetailReport.Name = "DetailReport"
        Me.ReportHeader1 = New ReportHeaderBand
        Me.ReportHeader1.Name = "ReportHeader1"
        Me.Detail1 = New DetailBand
        Me.Detail1.Name = "Detail1"
        Me.PageFooter = New PageFooterBand
        Me.PageFooter.Name = "PageFooter"
        Me.XrPictureBox = New XRPictureBox
        Me.XrPictureBox.Name = "XrPictureBox"
        Me.XrLine1 = New XRLine
        Me.XrLine1.Name = "XrLine1"
        Me.XrPageInfo = New XRPageInfo
        Me.XrPageInfo.Name = "XrPageInfo"
        Me.XrLabelCompanyName = New XRLabel With {.Name = "XrLabelCompanyName"}
        Me.XrLabelCompanyAddress = New XRLabel With {.Name = "XrLabelCompanyAddress"}
        Me.XrLabelCompanyTel = New XRLabel With {.Name = "XrLabelCompanyTel"}
        Me.XrLabelCompanyFax = New XRLabel With {.Name = "XrLabelCompanyFax"}
        Me.XrLabelSalesQuoteTitle = New XRLabel With {.Name = "XrLabelSalesQuoteTitle"}
        Me.XrLabel1 = New XRLabel With {.Name = "XrLabel1"}
        Me.XrLabel3 = New XRLabel With {.Name = "XrLabel3"}
        Me.XrLabel4 = New XRLabel With {.Name = "XrLabel4"}
        Me.XrLabel5 = New XRLabel With {.Name = "XrLabel5"}
        Me.XrLabel6 = New XRLabel With {.Name = "XrLabel6"}
        Me.XrLabel8 = New XRLabel With {.Name = "XrLabel8"}
        Me.XrLabel9 = New XRLabel With {.Name = "XrLabel9"}
        Me.XrLabel10 = New XRLabel With {.Name = "XrLabel10"}
        Me.XrLabel11 = New XRLabel With {.Name = "XrLabel11"}
        Me.XrLabel12 = New XRLabel With {.Name = "XrLabel12"}
        Me.XrLabel13 = New XRLabel With {.Name = "XrLabel13"}
        Me.XrLabel14 = New XRLabel With {.Name = "XrLabel14"}
        Me.XrLabel15 = New XRLabel With {.Name = "XrLabel15"}
        Me.XrLabel17 = New XRLabel With {.Name = "XrLabel17"}
        Me.XrLabel18 = New XRLabel With {.Name = "XrLabel18"}
        Me.XrLabel19 = New XRLabel With {.Name = "XrLabel19"}
        Me.XrLabel20 = New XRLabel With {.Name = "XrLabel20"}
        Me.XrLabel21 = New XRLabel With {.Name = "XrLabel21"}
        Me.XrLabel24 = New XRLabel With {.Name = "XrLabel24"}
        Me.XrTable1 = New XRTable With {.Name = "XrTable1"}
        Me.XrTable2 = New XRTable With {.Name = "XrTable2"}
        Me.XrTable3 = New XRTable With {.Name = "XrTable3"}
        Me.XrTable4 = New XRTable With {.Name = "XrTable4"}
        Me.XrTableRow1 = New XRTableRow With {.Name = "XrTableRow1"}
        Me.XrTableRow2 = New XRTableRow With {.Name = "XrTableRow2"}
        Me.XrTableRow3 = New XRTableRow With {.Name = "XrTableRow3"}
        Me.XrTableRow4 = New XRTableRow With {.Name = "XrTableRow4"}
        Me.XrTableCell2 = New XRTableCell With {.Name = "XrTableCell2"}
        Me.XrTableCell3 = New XRTableCell With {.Name = "XrTableCell3"}
        Me.XrTableCell4 = New XRTableCell With {.Name = "XrTableCell4"}
        Me.XrTableCell5 = New XRTableCell With {.Name = "XrTableCell5"}
        Me.XrTableCell6 = New XRTableCell With {.Name = "XrTableCell6"}
        Me.XrTableCell9 = New XRTableCell With {.Name = "XrTableCell9"}
        Me.XrTableCell10 = New XRTableCell With {.Name = "XrTableCell10"}
        Me.XrTableCell11 = New XRTableCell With {.Name = "XrTableCell11"}
        Me.XrTableCell12 = New XRTableCell With {.Name = "XrTableCell12"}
        Me.XrTableCell13 = New XRTableCell With {.Name = "XrTableCell13"}
        Me.XrTableCell14 = New XRTableCell With {.Name = "XrTableCell14"}
        Me.XrTableCell15 = New XRTableCell With {.Name = "XrTableCell15"}
        Me.XrTableCell16 = New XRTableCell With {.Name = "XrTableCell16"}
        Me.XrTableCell17 = New XRTableCell With {.Name = "XrTableCell17"}
        Me.XrTableCell19 = New XRTableCell With {.Name = "XrTableCell19"}
        Me.XrTableCell20 = New XRTableCell With {.Name = "XrTableCell20"}
        Me.XrTableCell21 = New XRTableCell With {.Name = "XrTableCell21"}
        Me.XrTableCell22 = New XRTableCell With {.Name = "XrTableCell22"}
        Me.XrTableCell24 = New XRTableCell With {.Name = "XrTableCell24"}
        Me.XrTableCell25 = New XRTableCell With {.Name = "XrTableCell25"}
        Me.XrTableCell26 = New XRTableCell With {.Name = "XrTableCell26"}
        Me.XrTableCell27 = New XRTableCell With {.Name = "XrTableCell27"}
        Me.XrTableCell29 = New XRTableCell With {.Name = "XrTableCell29"}
        '
        'PageHeader: logo, company (Common.ShowCompanyInfoOnReport fills it), title
        '
        Place(Me.XrPictureBox, 0, 0, 100, "")
        Place(Me.XrLabelCompanyName, 110, 0, 400, "")
        Place(Me.XrLabelCompanyAddress, 110, 25, 400, "")
        Place(Me.XrLabelCompanyTel, 110, 50, 200, "")
        Place(Me.XrLabelCompanyFax, 310, 50, 200, "")
        Place(Me.XrLine1, 0, 80, 650, "")
        Place(Me.XrLabelSalesQuoteTitle, 0, 90, 650, "Cash Sales")
        Me.XrLabelSalesQuoteTitle.Font = New Font("Tahoma", 14.0!, FontStyle.Bold)
        Me.PageHeader.Controls.AddRange(New XRControl() {Me.XrPictureBox, Me.XrLabelCompanyName, Me.XrLabelCompanyAddress, Me.XrLabelCompanyTel, Me.XrLabelCompanyFax, Me.XrLine1, Me.XrLabelSalesQuoteTitle})
        '
        'Detail: the sale's fields, caption and value side by side
        '
        Place(Me.XrLabel1, 0, 0, 150, "Cash Sale No")
        Place(Me.XrLabel3, 150, 0, 500, "")
        Bind(Me.XrLabel3, "cash_no")
        Place(Me.XrLabel4, 0, 25, 150, "Date")
        Place(Me.XrLabel5, 150, 25, 500, "")
        Bind(Me.XrLabel5, "txn_datetime")
        Place(Me.XrLabel6, 0, 50, 150, "Customer")
        Place(Me.XrLabel8, 150, 50, 500, "")
        Bind(Me.XrLabel8, "cust_code")
        Place(Me.XrLabel9, 0, 75, 150, "Name")
        Place(Me.XrLabel10, 150, 75, 500, "")
        Bind(Me.XrLabel10, "cust_name")
        Place(Me.XrLabel11, 0, 100, 150, "Bill To")
        Place(Me.XrLabel12, 150, 100, 500, "")
        Bind(Me.XrLabel12, "bill_to")
        Place(Me.XrLabel13, 0, 125, 150, "Ship To")
        Place(Me.XrLabel14, 150, 125, 500, "")
        Bind(Me.XrLabel14, "ship_to")
        Place(Me.XrLabel15, 0, 150, 150, "Contact")
        Place(Me.XrLabel17, 150, 150, 500, "")
        Bind(Me.XrLabel17, "contact")
        Place(Me.XrLabel18, 0, 175, 150, "Tel")
        Place(Me.XrLabel19, 150, 175, 500, "")
        Bind(Me.XrLabel19, "tel")
        Place(Me.XrLabel20, 0, 200, 150, "Sales Rep")
        Place(Me.XrLabel21, 150, 200, 500, "")
        Bind(Me.XrLabel21, "sales_rep")
        Place(Me.XrLabel24, 0, 225, 650, "")
        Bind(Me.XrLabel24, "remark")
        Me.Detail.Controls.AddRange(New XRControl() {Me.XrLabel1, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel8, Me.XrLabel9, Me.XrLabel10, Me.XrLabel11, Me.XrLabel12, Me.XrLabel13, Me.XrLabel14, Me.XrLabel15, Me.XrLabel17, Me.XrLabel18, Me.XrLabel19, Me.XrLabel20, Me.XrLabel21, Me.XrLabel24})
        'totals of the sale
        Me.XrTableCell13.Text = "Delivery Charges"
        Bind(Me.XrTableCell2, "delivery_charges")
        Me.XrTableCell27.Text = "Net Amount"
        Bind(Me.XrTableCell3, "net_amount")
        Me.XrTableRow1.Cells.AddRange(New XRTableCell() {Me.XrTableCell13, Me.XrTableCell2, Me.XrTableCell27, Me.XrTableCell3})
        Me.XrTableCell9.Text = "Tax Scheme"
        Bind(Me.XrTableCell21, "tax_scheme")
        Me.XrTableCell10.Text = "Less Deposit"
        Bind(Me.XrTableCell22, "less_deposit")
        Bind(Me.XrTableCell24, "currency")
        Me.XrTableRow4.Cells.AddRange(New XRTableCell() {Me.XrTableCell9, Me.XrTableCell21, Me.XrTableCell10, Me.XrTableCell22, Me.XrTableCell24})
        Me.XrTable1.Rows.Add(Me.XrTableRow1)
        Me.XrTable4.Rows.Add(Me.XrTableRow4)
        Place(Me.XrTable4, 0, 250, 650, "")
        Place(Me.XrTable1, 0, 275, 650, "")
        Me.Detail.Controls.AddRange(New XRControl() {Me.XrTable4, Me.XrTable1})
        '
        'DetailReport: the lines under their column captions
        '
        Me.XrTableCell4.Text = "Item Code"
        Bind(Me.XrTableCell11, "strItemCode")
        Me.XrTableCell5.Text = "Description"
        Bind(Me.XrTableCell12, "strDesc")
        Me.XrTableCell6.Text = "Qty"
        Bind(Me.XrTableCell20, "dbQty")
        Me.XrTableCell15.Text = "UOM"
        Bind(Me.XrTableCell14, "strUOM")
        Me.XrTableCell29.Text = "Price"
        Bind(Me.XrTableCell25, "dblItemPrice")
        Me.XrTableCell19.Text = "Discount"
        Bind(Me.XrTableCell26, "dblDiscount")
        Me.XrTableCell16.Text = "Amount"
        Bind(Me.XrTableCell17, "dblLineTotal")
        Me.XrTableRow2.Cells.AddRange(New XRTableCell() {Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell15, Me.XrTableCell29, Me.XrTableCell19, Me.XrTableCell16})
        Me.XrTableRow3.Cells.AddRange(New XRTableCell() {Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell20, Me.XrTableCell14, Me.XrTableCell25, Me.XrTableCell26, Me.XrTableCell17})
        Me.XrTable2.Rows.Add(Me.XrTableRow2)
        Me.XrTable3.Rows.Add(Me.XrTableRow3)
        Place(Me.XrTable2, 0, 0, 650, "")
        Place(Me.XrTable3, 0, 0, 650, "")
        Me.ReportHeader1.Controls.Add(Me.XrTable2)
        Me.Detail1.Controls.Add(Me.XrTable3)
        Me.DetailReport.Bands.AddRange(New Band() {Me.ReportHeader1, Me.Detail1})
        '
        'PageFooter
        '
        Place(Me.XrPageInfo, 500, 0, 150, "")
        Me.PageFooter.Controls.Add(Me.XrPageInfo)
        Me.Bands.AddRange(New Band() {Me.PageHeader, Me.Detail, Me.DetailReport, Me.PageFooter})
    End Sub

End Class
