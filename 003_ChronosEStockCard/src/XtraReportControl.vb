Imports DevExpress.XtraReports.UI

''' <summary>
''' A report of the report tree, as the main window keeps one of each kind (XtraReportControl and its
''' kinds XtraReportControlPO, ...GR, ...SalesSummary, ...): the kind's title over the rows of the
''' report's query, a heading per column and a line per row. The title comes from the kind's name
''' (XtraReportControlPurchasePayment: "Purchase Payment"); the rows are the table of the query's
''' DataSet that the caller shows.
''' </summary>
Public Class XtraReportControl
    Inherits XtraReport

    Protected ReadOnly ReportHeader As New ReportHeaderBand
    Protected ReadOnly PageHeader As New PageHeaderBand
    Protected ReadOnly Detail As New DetailBand
    Private ReadOnly lblTitle As New XRLabel

    Public Sub New()
        lblTitle.Name = "lblTitle"
        lblTitle.Text = Title
        lblTitle.Size = New Size(600, 30)
        ReportHeader.Controls.Add(lblTitle)
        Bands.AddRange(New Band() {ReportHeader, PageHeader, Detail})
    End Sub

    ''' <summary>The kind's name after "XtraReportControl", words split at capitals and underscores.</summary>
    Public ReadOnly Property Title As String
        Get
            Dim kind As String = Me.GetType.Name.Substring(GetType(XtraReportControl).Name.Length).Replace("_", " ")
            If kind = String.Empty Then Return "Report"
            Return System.Text.RegularExpressions.Regex.Replace(kind, "(?<=[a-z])(?=[A-Z])", " ").Trim
        End Get
    End Property

    ''' <summary>Shows the rows of one table of the query's result.</summary>
    Public Sub ShowData(ByVal ds As DataSet, ByVal tableName As String)
        Me.DataSource = ds
        Me.DataMember = tableName
        PageHeader.Controls.Clear()
        Detail.Controls.Clear()
        Dim x As Integer = 0
        For Each col As DataColumn In ds.Tables(tableName).Columns
            Dim heading As New XRLabel With {.Name = "lblHead_" & col.ColumnName, .Text = col.Caption, .Location = New Point(x, 0)}
            Dim value As New XRLabel With {.Name = "lbl_" & col.ColumnName, .Location = New Point(x, 0)}
            value.DataBindings.Add("Text", Nothing, tableName & "." & col.ColumnName)
            PageHeader.Controls.Add(heading)
            Detail.Controls.Add(value)
            x += heading.Size.Width
        Next
    End Sub

End Class
