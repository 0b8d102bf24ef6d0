' Reports stock still on hand, bucketed by age relative to a reference date, using SQL text built
' at run time and run against SQL Server into the "tmp_rptInventoryAging" table of the caller's
' DataSet. Both functions follow the same path: check the date, assemble the query in the shared
' SQL builder, open the caller's connection, fill through the shared adapter, then close. The
' first yields one row per part, purchase date, location, currency symbol and unit cost, with a
' quantity and a cost value for each of six age buckets. The second rolls rows up per part and
' location and gives only cost values per bucket. On any exception both set _setting.ev, show a
' message box and still return the DataSet.
Imports eStockCard3.clsMain
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors

Partial Public Class clsReports

    ''' <summary>
    ''' Shared by both report methods; each call replaces them with new instances, disposes the
    ''' adapter and clears the builder on both the success and the error path.
    ''' </summary>
    Private Adpt As SqlDataAdapter
    Private SQL As StringBuilder

    ''' <summary>
    ''' Builds a UNION ALL of six selects, where each places remaining_qty into exactly one bucket
    ''' column and zeros elsewhere; the outer query then sums quantity and quantity times unit cost
    ''' per group. strUnitCostField is pasted in as SQL text.
    ''' </summary>
    Public Function GetInventoryAgingByCost(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, _
                                    ByVal ReferenceDate As String, ByVal strUnitCurrencyField As String, _
                                    ByVal strUnitCostField As String, _
                                    Optional ByVal strwhereclause As String = "", _
                                    Optional ByVal intRowLimit As Integer = -1) As DataSet
        ' An intRowLimit of -1 means no limit; for example, 50 yields "SELECT TOP 50 i.part_no".
        Dim RowLimit As String = ""
        If intRowLimit <> -1 Then
            RowLimit = "TOP " & intRowLimit
        End If
        Try
            'Check Date
            If Not IsDate(ReferenceDate) Then
                ' An unparsable date returns ds untouched, without running a query, setting
                ' _setting.ev or showing a message.
                Return ds
            End If

            Adpt = New SqlDataAdapter
            SQL = New System.Text.StringBuilder

            ' The unit cost expression must be valid SQL over columns of i, Items, Location or A,
            ' because it is reused in the CASE sums and the GROUP BY.
            SQL.Append("SELECT " & RowLimit & " i.part_no , ")
            'Description 1
            SQL.Append("CONVERT(CHAR(11), i.date_time, 106) AS [Date Purchase], Location.Location_Code AS [Location], " & _
                       _setting.en & " AS [Description 1], " & _
                       strUnitCostField & " AS [Unit Cost], A.currencySym_bra AS [Currency Symbol], ")

            'Zero Day - 30
            SQL.Append("Sum(i.[Zero Day - 30]) AS [Zero Day - 30], Sum(CASE WHEN " & strUnitCostField & _
                       " IS NULL THEN 0 ELSE i.[Zero Day - 30] * " & strUnitCostField & " END) AS [Cost Value  Day-30], ")

            'Day 31 to 60
            SQL.Append("Sum(i.[Day 31 to 60]) AS [Day 31 to 60], Sum(CASE WHEN " & strUnitCostField & _
                       " IS NULL THEN 0 ELSE i.[Day 31 to 60] * " & strUnitCostField & " END) AS [Cost Value  Day 31-60], ")

            'Day 61 to 90
            SQL.Append("Sum(i.[Day 61 to 90]) AS [Day 61 to 90], Sum(CASE WHEN " & strUnitCostField & _
                       " IS NULL THEN 0 ELSE i.[Day 61 to 90] * " & strUnitCostField & " END) AS [Cost Value  Day 61-90], ")

            'Day 91 to 180
            SQL.Append("Sum(i.[Day 91 to 180]) AS [Day 91 to 180], Sum(CASE WHEN " & strUnitCostField & _
                       " IS NULL THEN 0 ELSE i.[Day 91 to 180] * " & strUnitCostField & " END) AS [Cost Value  Day 91-180], ")

            'Day 181 to 360
            SQL.Append("Sum(i.[Day 181 to 360]) AS [Day 181 to 360], Sum(CASE WHEN " & strUnitCostField & _
                       " IS NULL THEN 0 ELSE i.[Day 181 to 360] * " & strUnitCostField & " END) AS [Cost Value  Day 181-360], ")

            'Day over 360
            SQL.Append("Sum(i.[Day > 360]) AS [Day > 360], Sum(CASE WHEN " & strUnitCostField & _
                       " IS NULL THEN 0 ELSE i.[Day > 360] * " & strUnitCostField & " END) AS [Cost Value  Day > 360] ")

            ' The derived table aliased i carries every Inventory column plus the six bucket
            ' quantity columns.
            SQL.Append(" FROM (")

            'Zero Day - 30
            SQL.Append("SELECT Inventory.*, Inventory.remaining_qty AS [Zero Day - 30], 0 AS [Day 31 to 60], 0 AS [Day 61 to 90], ")
            SQL.Append("0 AS [Day 91 to 180], 0 AS [Day 181 to 360], 0 AS [Day > 360] ")
            SQL.Append("FROM [Inventory] WHERE Inventory.remaining_qty > 0 ")
            ' The newest bucket takes rows strictly later than 31 days before the reference. A row
            ' dated exactly 31 days back fails the ">" and falls to the next branch through its
            ' "<=".
            SQL.Append("AND Inventory.date_time > DATEADD(dd,-31,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "') ")

            'Day 31 to 60
            SQL.Append("UNION ALL SELECT Inventory.*, 0, Inventory.remaining_qty, 0, 0, 0, 0 ")
            SQL.Append("FROM [Inventory] WHERE Inventory.remaining_qty > 0 ")
            ' Each lower bound here repeats the previous branch's upper bound with "<=" instead of
            ' ">", so a row with a non-null date and positive remaining_qty matches exactly one
            ' branch. A null date_time matches none.
            SQL.Append("AND Inventory.date_time <= DATEADD(dd,-31,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "') AND Inventory.date_time > DATEADD(dd,-61,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "') ")

            'Day 61 to 90
            SQL.Append("UNION ALL SELECT Inventory.*, 0, 0, Inventory.remaining_qty, 0, 0, 0 ")
            SQL.Append("FROM [Inventory] WHERE Inventory.remaining_qty > 0 ")
            SQL.Append("AND Inventory.date_time <= DATEADD(dd,-61,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "') AND Inventory.date_time > DATEADD(dd,-91,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "') ")

            'Day 91 to 180
            SQL.Append("UNION ALL SELECT Inventory.*, 0, 0, 0, Inventory.remaining_qty, 0, 0 ")
            SQL.Append("FROM [Inventory] WHERE Inventory.remaining_qty > 0 ")
            SQL.Append("AND Inventory.date_time <= DATEADD(dd,-91,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "') AND Inventory.date_time > DATEADD(dd,-181,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "') ")

            'Day 181 to 360
            SQL.Append("UNION ALL SELECT Inventory.*, 0, 0, 0, 0, Inventory.remaining_qty, 0 ")
            SQL.Append("FROM [Inventory] WHERE Inventory.remaining_qty > 0 ")
            SQL.Append("AND Inventory.date_time <= DATEADD(dd,-181,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "') AND Inventory.date_time > DATEADD(dd,-361,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "') ")

            'Day over 360
            SQL.Append("UNION ALL SELECT Inventory.*, 0, 0, 0, 0, 0, Inventory.remaining_qty ")
            SQL.Append("FROM [Inventory] WHERE Inventory.remaining_qty > 0 ")
            ' The oldest bucket has no lower limit.
            SQL.Append("AND Inventory.date_time <= DATEADD(dd,-361,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "') ")

            SQL.Append(") AS i ")
            ' The LEFT JOIN keeps stock with no matching location, giving a null Location. The
            ' INNER JOIN drops stock with no Items row for the same part and company.
            SQL.Append("LEFT JOIN Location ON i.location_id = Location.location_id ")
            SQL.Append("INNER JOIN [Items] ON Items.Part_no = i.Part_no AND Items.company_id = i.company_id ")
            ' The currency lookup is limited to this company; an unmatched currency_id leaves
            ' Currency Symbol null.
            SQL.Append("LEFT JOIN (SELECT currency_id AS val_id, currencySym_bra FROM Currency WHERE company_id = " & company_id & _
                       ") AS A ON i.currency_id = A.val_id ")
            ' strwhereclause is appended right after this condition, so callers must begin it with
            ' a connective such as AND.
            SQL.Append("WHERE i.company_id = " & company_id & " ")

            If (Not (strwhereclause.ToString() = System.String.Empty)) Then
                SQL.Append(" " & strwhereclause)
            End If

            ' _setting.en is selected unaggregated, so it must resolve to one of these grouped
            ' columns. Grouping on date_time and the cost expression keeps each purchase date and
            ' cost as a separate row.
            SQL.Append(" GROUP BY i.part_no, i.date_time, Location.Location_Code, A.currencySym_bra, item_name, description_1, description_2, description_3, " & _
                       strUnitCostField & " ")

            ' The connection is opened only after the text is complete, so errors while building
            ' the string never leave it open.
            dbconn.OpenDB()

            Adpt.SelectCommand = New SqlCommand
            Adpt.SelectCommand.Connection = dbconn.DBConnection
            Adpt.SelectCommand.CommandText = SQL.ToString
            Adpt.SelectCommand.CommandTimeout = _setting.CommandTimeOut
            ' Fill adds rows to an existing table of this name, so a reused ds keeps rows from
            ' earlier calls unless the caller clears it.
            Adpt.Fill(ds, "tmp_rptInventoryAging")
            Adpt.Dispose()

            dbconn.CloseDB()
            SQL = Nothing

        Catch ex As Exception
            ' _setting.ev lets callers detect a failed run, since ds is returned either way.
            _setting.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Adpt.Dispose()
            dbconn.CloseDB()
            SQL = Nothing
        End Try
        Return ds

    End Function


    ''' <summary>
    ''' Reads Inventory in a single pass, using one CASE per bucket with the same boundaries as the
    ''' method above. Because it groups by part and location only, rows from different dates and
    ''' costs merge. For example, 10 units at cost 2 bought 20 days back plus 5 units at cost 3
    ''' bought 100 days back give Remaining Quantity 15, Cost Value 35, Day-30 20 and Day 91-180 15.
    ''' </summary>
    Public Function GetInventoryAgingStockByCost(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, _
                                             ByVal ReferenceDate As String, ByVal strUnitCurrencyField As String, _
                                             ByVal strUnitCostField As String, _
                                             Optional ByVal strwhereclause As String = "") As DataSet
        Try
            'Check Date
            If Not IsDate(ReferenceDate) Then
                Return ds
            End If

            Adpt = New SqlDataAdapter
            SQL = New System.Text.StringBuilder
            SQL.Append("SELECT i.part_no , Location.Location_Code AS [Location], ")
            SQL.Append("SUM(i.remaining_qty) AS [Remaining Quantity], ")
            ' A null cost makes the product null, which SUM skips. The per-row result therefore
            ' matches the explicit zero used in the first method.
            SQL.Append(_setting.en & " AS [Description 1], SUM(i.remaining_qty * " & strUnitCostField & ") AS [Cost Value], ")

            'Zero Day - 30
            SQL.Append("Sum(CASE WHEN (i.date_time > DATEADD(dd,-31,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "')) THEN (i.remaining_qty * " & strUnitCostField & ") ELSE 0 END) AS [Cost Value  Day-30], ")

            'Day 31 to 60
            SQL.Append("Sum(CASE WHEN (i.date_time <= DATEADD(dd,-31,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "') AND i.date_time > DATEADD(dd,-61,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "')) THEN ")
            SQL.Append("(i.remaining_qty * " & strUnitCostField & ") ELSE 0 END) AS [Cost Value  Day 31-60], ")

            'Day 61 to 90
            SQL.Append("Sum(CASE WHEN (i.date_time <= DATEADD(dd,-61,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "') AND i.date_time > DATEADD(dd,-91,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "')) THEN ")
            SQL.Append("(i.remaining_qty * " & strUnitCostField & ") ELSE 0 END) AS [Cost Value  Day 61-90], ")

            'Day 91 to 180
            SQL.Append("Sum(CASE WHEN (i.date_time <= DATEADD(dd,-91,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "') AND i.date_time > DATEADD(dd,-181,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "')) THEN ")
            SQL.Append("(i.remaining_qty * " & strUnitCostField & ") ELSE 0 END) AS [Cost Value  Day 91-180], ")

            'Day 181 to 360
            SQL.Append("Sum(CASE WHEN (i.date_time <= DATEADD(dd,-181,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "') AND i.date_time > DATEADD(dd,-361,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & "')) THEN ")
            SQL.Append("(i.remaining_qty * " & strUnitCostField & ") ELSE 0 END) AS [Cost Value  Day 181-360], ")

            'Day over 360
            SQL.Append("Sum(CASE WHEN (i.date_time <= DATEADD(dd,-361,'" & Format(CDate(ReferenceDate), _setting.sFormatDate) & _
                       "')) THEN (i.remaining_qty * " & strUnitCostField & ") ELSE 0 END) AS [Cost Value  Day > 360] ")

            ' The Items join ties company_id to the literal parameter rather than to i, which is
            ' equivalent here because the WHERE clause also fixes i.company_id.
            SQL.Append("FROM [Inventory] i LEFT JOIN Location ON i.location_id = Location.location_id " & _
                       "INNER JOIN [Items] ON Items.Part_no = i.Part_no AND Items.company_id = " & company_id)
            ' With an inner join, putting remaining_qty > 0 in the ON clause filters the same rows
            ' as putting it in WHERE, so strwhereclause still follows a WHERE condition and needs
            ' a leading connective.
            SQL.Append(" AND i.remaining_qty > 0 WHERE i.company_id = " & company_id)

            If (Not (strwhereclause.ToString() = System.String.Empty)) Then
                SQL.Append(" " & strwhereclause)
            End If

            ' As in the first method, _setting.en must resolve to one of these grouped columns.
            SQL.Append(" Group by i.part_no, Location.Location_Code, item_name, description_1, description_2, description_3 ")

            dbconn.OpenDB()

            Adpt.SelectCommand = New SqlCommand
            Adpt.SelectCommand.Connection = dbconn.DBConnection
            Adpt.SelectCommand.CommandText = SQL.ToString
            Adpt.SelectCommand.CommandTimeout = _setting.CommandTimeOut
            ' This writes to the same table name as the first method, so running both into one
            ' DataSet mixes rows of the two shapes.
            Adpt.Fill(ds, "tmp_rptInventoryAging")
            Adpt.Dispose()

            dbconn.CloseDB()
            SQL = Nothing

        Catch ex As Exception
            _setting.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Adpt.Dispose()
            dbconn.CloseDB()
            SQL = Nothing
        End Try
        Return ds
    End Function


End Class
