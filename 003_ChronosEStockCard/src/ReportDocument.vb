Imports DevExpress.XtraReports.UI

''' <summary>
''' A transaction document's print template, the report the document designer opens, saves and
''' previews: company heading with logo, the document's title, the master row's fields, the line
''' table in DetailReport (clsPreviewSetting binds it to the detail table) and the page number.
''' The XtraRpt* templates name their title and the master/detail columns of their tables in the
''' Report and SalesReportScheme data sets; a layout saved in the designer loads over this one.
''' </summary>
Public Class ReportDocument
    Inherits XtraReport

    Friend WithEvents PageHeader As PageHeaderBand
    Friend WithEvents Detail As DetailBand
    Friend WithEvents DetailReport As DetailReportBand
    Friend WithEvents ReportHeader1 As ReportHeaderBand
    Friend WithEvents Detail1 As DetailBand
    Friend WithEvents PageFooter As PageFooterBand
    Friend WithEvents XrPictureBox As XRPictureBox
    Friend WithEvents XrLabelCompanyName As XRLabel
    Friend WithEvents XrLabelCompanyAddress As XRLabel
    Friend WithEvents XrLabelCompanyTel As XRLabel
    Friend WithEvents XrLabelCompanyFax As XRLabel
    Friend WithEvents XrLine1 As XRLine
    Friend WithEvents XrLabelTitle As XRLabel
    Friend WithEvents XrTableMaster As XRTable
    Friend WithEvents XrTableHeader As XRTable
    Friend WithEvents XrTableDetail As XRTable
    Friend WithEvents XrPageInfo As XRPageInfo

    ''' <summary>An empty document (bands and heading only), as the designer starts one.</summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>A template: its title, the master columns shown as caption and value, the line columns.</summary>
    Protected Sub New(ByVal title As String, ByVal masterColumns As String(), ByVal detailColumns As String())
        Me.New()
        XrLabelTitle.Text = title
        For Each col As String In masterColumns
            Dim row As New XRTableRow
            row.Cells.Add(New XRTableCell With {.Name = "XrCellCaption_" & col, .Text = ColumnCaption(col)})
            row.Cells.Add(BoundCell(col))
            XrTableMaster.Rows.Add(row)
        Next
        Dim header As New XRTableRow, line As New XRTableRow
        For Each col As String In detailColumns
            header.Cells.Add(New XRTableCell With {.Name = "XrCellHeader_" & col, .Text = ColumnCaption(col)})
            line.Cells.Add(BoundCell(col))
        Next
        XrTableHeader.Rows.Add(header)
        XrTableDetail.Rows.Add(line)
    End Sub

    Private Shared Function BoundCell(ByVal col As String) As XRTableCell
        Dim cell As New XRTableCell With {.Name = "XrCell_" & col}
        cell.DataBindings.Add("Text", Nothing, col)
        Return cell
    End Function

    ''' <summary>"cust_po_no" shows as "Cust Po No".</summary>
    Private Shared Function ColumnCaption(ByVal col As String) As String
        Return StrConv(col.Replace("_", " "), VbStrConv.ProperCase)
    End Function

    Private Sub InitializeComponent()
        Me.PageHeader = New PageHeaderBand
        Me.Detail = New DetailBand
        Me.DetailReport = New DetailReportBand
        Me.ReportHeader1 = New ReportHeaderBand
        Me.Detail1 = New DetailBand
        Me.PageFooter = New PageFooterBand
        Me.XrPictureBox = New XRPictureBox
        Me.XrLabelCompanyName = New XRLabel
        Me.XrLabelCompanyAddress = New XRLabel
        Me.XrLabelCompanyTel = New XRLabel
        Me.XrLabelCompanyFax = New XRLabel
        Me.XrLine1 = New XRLine
        Me.XrLabelTitle = New XRLabel
        Me.XrTableMaster = New XRTable
        Me.XrTableHeader = New XRTable
        Me.XrTableDetail = New XRTable
        Me.XrPageInfo = New XRPageInfo
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New XRControl() {Me.XrPictureBox, Me.XrLabelCompanyName, Me.XrLabelCompanyAddress, Me.XrLabelCompanyTel, Me.XrLabelCompanyFax, Me.XrLine1, Me.XrLabelTitle})
        Me.PageHeader.Height = 150
        Me.PageHeader.Name = "PageHeader"
        Me.XrPictureBox.Location = New Point(0, 0)
        Me.XrPictureBox.Name = "XrPictureBox"
        Me.XrPictureBox.Size = New Size(100, 75)
        Me.XrLabelCompanyName.Font = New Font("Tahoma", 12.0!, FontStyle.Bold)
        Me.XrLabelCompanyName.Location = New Point(110, 0)
        Me.XrLabelCompanyName.Name = "XrLabelCompanyName"
        Me.XrLabelCompanyName.Size = New Size(400, 25)
        Me.XrLabelCompanyAddress.Location = New Point(110, 25)
        Me.XrLabelCompanyAddress.Name = "XrLabelCompanyAddress"
        Me.XrLabelCompanyAddress.Size = New Size(400, 25)
        Me.XrLabelCompanyTel.Location = New Point(110, 50)
        Me.XrLabelCompanyTel.Name = "XrLabelCompanyTel"
        Me.XrLabelCompanyTel.Size = New Size(200, 25)
        Me.XrLabelCompanyFax.Location = New Point(310, 50)
        Me.XrLabelCompanyFax.Name = "XrLabelCompanyFax"
        Me.XrLabelCompanyFax.Size = New Size(200, 25)
        Me.XrLine1.Location = New Point(0, 80)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.Size = New Size(650, 5)
        Me.XrLabelTitle.Font = New Font("Tahoma", 14.0!, FontStyle.Bold)
        Me.XrLabelTitle.Location = New Point(0, 90)
        Me.XrLabelTitle.Name = "XrLabelTitle"
        Me.XrLabelTitle.Size = New Size(650, 30)
        '
        'Detail: the master row's fields
        '
        Me.Detail.Controls.Add(Me.XrTableMaster)
        Me.Detail.Name = "Detail"
        Me.XrTableMaster.Location = New Point(0, 0)
        Me.XrTableMaster.Name = "XrTableMaster"
        Me.XrTableMaster.Size = New Size(650, 25)
        '
        'DetailReport: the lines, with their column captions above them
        '
        Me.DetailReport.Bands.AddRange(New Band() {Me.ReportHeader1, Me.Detail1})
        Me.DetailReport.Name = "DetailReport"
        Me.ReportHeader1.Controls.Add(Me.XrTableHeader)
        Me.ReportHeader1.Name = "ReportHeader1"
        Me.XrTableHeader.Location = New Point(0, 0)
        Me.XrTableHeader.Name = "XrTableHeader"
        Me.XrTableHeader.Size = New Size(650, 25)
        Me.Detail1.Controls.Add(Me.XrTableDetail)
        Me.Detail1.Name = "Detail1"
        Me.XrTableDetail.Location = New Point(0, 0)
        Me.XrTableDetail.Name = "XrTableDetail"
        Me.XrTableDetail.Size = New Size(650, 25)
        '
        'PageFooter
        '
        Me.PageFooter.Controls.Add(Me.XrPageInfo)
        Me.PageFooter.Name = "PageFooter"
        Me.XrPageInfo.Location = New Point(500, 0)
        Me.XrPageInfo.Name = "XrPageInfo"
        Me.XrPageInfo.Size = New Size(150, 25)
        '
        'ReportDocument
        '
        Me.Bands.AddRange(New Band() {Me.PageHeader, Me.Detail, Me.DetailReport, Me.PageFooter})
    End Sub

End Class
