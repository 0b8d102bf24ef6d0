Imports DevExpress.XtraReports.UI

Partial Class XtraRptCashSalesOrder
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents XrLabel18 As XRLabel
    Friend WithEvents XrTableCell17 As XRTableCell
    Friend WithEvents XrLabelCompanyAddress As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrTable4 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell21 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As XRTableCell
    Friend WithEvents XrTableCell22 As XRTableCell
    Friend WithEvents XrTableCell24 As XRTableCell
    Friend WithEvents XrLabel24 As XRLabel
    Friend WithEvents XrTableRow1 As XRTableRow
    Friend WithEvents XrTableCell13 As XRTableCell
    Friend WithEvents XrTableCell2 As XRTableCell
    Friend WithEvents XrTableCell27 As XRTableCell
    Friend WithEvents XrTableCell3 As XRTableCell
    Friend WithEvents XrTable2 As XRTable
    Friend WithEvents XrTableRow2 As XRTableRow
    Friend WithEvents XrTableCell4 As XRTableCell
    Friend WithEvents XrTableCell5 As XRTableCell
    Friend WithEvents XrTableCell6 As XRTableCell
    Friend WithEvents XrTableCell15 As XRTableCell
    Friend WithEvents XrTableCell29 As XRTableCell
    Friend WithEvents XrTableCell19 As XRTableCell
    Friend WithEvents XrTableCell16 As XRTableCell
    Friend WithEvents XrLabel21 As XRLabel
    Friend WithEvents XrLabelSalesQuoteTitle As XRLabel
    Friend WithEvents PageHeader As PageHeaderBand
    Friend WithEvents XrLabel17 As XRLabel
    Friend WithEvents XrLabel8 As XRLabel
    Friend WithEvents XrLabel20 As XRLabel
    Friend WithEvents XrLabel19 As XRLabel
    Friend WithEvents XrLabel15 As XRLabel
    Friend WithEvents XrLabel14 As XRLabel
    Friend WithEvents XrLabel13 As XRLabel
    Friend WithEvents XrTable1 As XRTable
    Friend WithEvents XrLabel10 As XRLabel
    Friend WithEvents XrLabelCompanyFax As XRLabel
    Friend WithEvents XrLabel12 As XRLabel
    Friend WithEvents XrLabel9 As XRLabel
    Friend WithEvents XrLabel6 As XRLabel
    Friend WithEvents XrLabel4 As XRLabel
    Friend WithEvents XrLabel5 As XRLabel
    Friend WithEvents XrLabel3 As XRLabel
    Friend WithEvents XrLabel1 As XRLabel
    Friend WithEvents XrLabel11 As XRLabel
    Friend WithEvents XrLabelCompanyTel As XRLabel
    Friend WithEvents XrPictureBox As XRPictureBox
    Friend WithEvents XrLine1 As XRLine
    Friend WithEvents XrLabelCompanyName As XRLabel
    Friend WithEvents DetailReport As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail1 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As XRTableCell
    Friend WithEvents XrTableCell25 As XRTableCell
    Friend WithEvents XrTableCell26 As XRTableCell

End Class
