' Answers existence checks and fills lookup lists for a company's stock and sales documents. Most
' functions query through the SQL Server connection held by a DBsetting. The IsValid functions
' build a SELECT from the code and company, treat any returned row as a match, and release their
' reader and command before returning True or False. Their OpenConnection flag lets a caller that
' already holds an open connection keep it open. The quotation, sales order, picking, packing and
' shipping lookups fill a DataSet, cap it at 50 rows and can put a blank row first, while
' LookupSequenceNoTable uses IsInteger to cut dash-separated numbers down to their numeric part.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Environment

Partial Public Class Common

    ''' <summary>
    ''' Returns True when the Serial table holds at least one row with this serial number under the
    ''' given company, else False. There is no OpenConnection flag, so DbSet is always closed before
    ''' returning and a caller must not rely on its connection staying open afterwards. Value goes
    ''' through QuotedStr before it is joined into the query text; CompanyID is appended as a
    ''' number.
    ''' </summary>
    Public Shared Function IsValidSerialNo(ByRef DbSet As DBsetting, _
                                       ByVal Value As String, _
                                       ByVal CompanyID As Integer) As Boolean

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        MainDBSet.OpenDB()

        With cmd
            .CommandType = CommandType.Text
            .Connection = DbSet.DBConnection
            .CommandText = "SELECT * FROM Serial " & _
                           "WHERE SerialNo = " & QuotedStr(Value) & " AND CompanyID = " & CompanyID & " "
            dr = cmd.ExecuteReader
            ' Read's result is not used; HasRows alone decides, and it is True as soon as the
            ' query matched any row, however many.
            dr.Read()

            If dr.HasRows Then
                ' Both branches release the reader and command and close the connection, so
                ' nothing stays open whichever answer is returned.
                dr.Close()
                cmd.Dispose()
                DbSet.CloseDB()
                Return True
            Else
                dr.Close()
                cmd.Dispose()
                DbSet.CloseDB()
                Return False
            End If

        End With

    End Function
    ''' <summary>
    ''' Checks a location code with no company filter: the location must exist, be active and not be
    ''' marked as an initial location. For example, an active code with IsLocationInitial = 1
    ''' returns False. With OpenConnection False the caller must already have DbSet's connection
    ''' open, and it is left open on return, so several checks can share one open connection.
    ''' </summary>
    Public Shared Function IsValidLocationCode(ByRef DbSet As DBsetting, _
                                         ByVal Value As String, _
                                         Optional ByVal OpenConnection As Boolean = True) As Boolean

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        If OpenConnection Then
            MainDBSet.OpenDB()
        End If

        With cmd
            .CommandType = CommandType.Text
            .Connection = DbSet.DBConnection
            .CommandText = "SELECT * FROM Location " & _
                           "WHERE LocationCode = " & QuotedStr(Value) & _
                           " AND IsLocationInitial = 0 AND IsActive = 1 "

            dr = cmd.ExecuteReader
            dr.Read()

            If dr.HasRows Then
                dr.Close()
                cmd.Dispose()
                ' Only a connection this call opened is closed here; a caller-opened connection
                ' stays open for its next check.
                If OpenConnection Then
                    DbSet.CloseDB()
                End If
                Return True
            Else
                dr.Close()
                cmd.Dispose()
                If OpenConnection Then
                    DbSet.CloseDB()
                End If
                Return False
            End If

        End With

    End Function
    ''' <summary>
    ''' Same pattern as IsValidLocationCode but scoped to the company: an item code matches only if
    ''' a row exists for this CompanyID with IsActive = 1, so an inactive item or one of another
    ''' company returns False.
    ''' </summary>
    Public Shared Function IsValidItemCode(ByRef DbSet As DBsetting, _
                                           ByVal Value As String, _
                                           ByVal CompanyID As Integer, _
                                           Optional ByVal OpenConnection As Boolean = True) As Boolean

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        If OpenConnection Then
            MainDBSet.OpenDB()
        End If

        With cmd
            .CommandType = CommandType.Text
            .Connection = DbSet.DBConnection
            .CommandText = "SELECT * FROM Item " & _
                           "WHERE ItemCode = " & QuotedStr(Value) & " AND CompanyID = " & CompanyID & " " & _
                           " AND IsActive = 1"

            dr = cmd.ExecuteReader
            dr.Read()

            If dr.HasRows Then
                dr.Close()
                cmd.Dispose()
                If OpenConnection Then
                    DbSet.CloseDB()
                End If
                Return True
            Else
                dr.Close()
                cmd.Dispose()
                If OpenConnection Then
                    DbSet.CloseDB()
                End If
                Return False
            End If

        End With

    End Function
    ''' <summary>
    ''' Checks a unit-of-measure code in tbUOM for the company; there is no active flag in this
    ''' filter, so any existing row for the company counts.
    ''' </summary>
    Public Shared Function IsValidUOM(ByRef DbSet As DBsetting, _
                                       ByVal Value As String, _
                                       ByVal CompanyID As Integer, _
                                       Optional ByVal OpenConnection As Boolean = True) As Boolean

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        If OpenConnection Then
            MainDBSet.OpenDB()
        End If

        With cmd
            .CommandType = CommandType.Text
            .Connection = DbSet.DBConnection
            .CommandText = "SELECT * FROM tbUOM " & _
                           "WHERE UOM_Code = " & QuotedStr(Value) & " AND CompanyID = " & CompanyID & " "

            dr = cmd.ExecuteReader
            dr.Read()

            If dr.HasRows Then
                dr.Close()
                cmd.Dispose()
                If OpenConnection Then
                    DbSet.CloseDB()
                End If
                Return True
            Else
                dr.Close()
                cmd.Dispose()
                If OpenConnection Then
                    DbSet.CloseDB()
                End If
                Return False
            End If

        End With

    End Function
    ''' <summary>
    ''' Returns the TransactionNo values of the Sequence table in a DataSet table named Sequence,
    ''' opening and closing DBSet within the call. intRowLimit -1, the default, adds no limit; any
    ''' other value is placed after TOP, so 10 gives SELECT TOP 10 TransactionNo.
    ''' </summary>
    Public Shared Function LookupTransactionNo(ByRef DBSet As DBsetting, _
                                      ByRef CompanyID As Integer, _
                                      ByVal UseSeperate As String, _
                                     Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        DBSet.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        Dim RowLimit As String = ""

        If intRowLimit <> -1 Then
            RowLimit = "TOP " & intRowLimit
        End If

        ' UseSeperate is compared to the exact text "False": only then are rows filtered by this
        ' company. Any other text, "True" included, selects the rows stored under CompanyID -999
        ' instead.
        da.SelectCommand.CommandText = "SELECT " & RowLimit & " TransactionNo " & _
                                       "FROM Sequence " & _
                                       "WHERE " & _
                                       IIf(UseSeperate = "False", "CompanyID = " & CompanyID & " ", "CompanyID = -999").ToString & _
                                       ""

        da.Fill(ds, "Sequence")
        da.Dispose()
        DBSet.CloseDB()

        Return ds

    End Function
    Public Shared Function LookupSequenceNoTable(ByRef DBSet As DBsetting, _
                                          ByRef strTableName As String, _
                                          ByRef strColumnName As String, _
                                          ByRef strPrefixName As String, _
                                          ByVal CompanyID As Integer, _
                                          ByVal UseSeperateSeq As String) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        DBSet.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' With UseSeperateSeq equal to "False" the search is also limited to the company; any
        ' other text searches every company's rows.
        da.SelectCommand.CommandText = "SELECT DISTINCT " & strColumnName & " As Seq " & _
                                       "FROM " + strTableName & " " & _
                                       "WHERE " & strColumnName & " Like @Prefix " & _
                                        IIf(UseSeperateSeq = "False", "AND CompanyID = " & CompanyID, "").ToString
        ' The appended % makes the LIKE a prefix match: prefix "INV" matches both "INV0001" and
        ' "INV-0001".
        da.SelectCommand.Parameters.AddWithValue("@Prefix", strPrefixName & "%")
        da.Fill(ds, "SequenceNo")

        'special split for document number - that contain -
        For Each dr As DataRow In ds.Tables(0).Rows
            If dr.RowState <> DataRowState.Deleted Then
                Dim strSplit() As String

                ' DISTINCT ran in SQL before this step, so two different values can end up the
                ' same here; for example, "A-001" and "B-001" both become "001".
                strSplit = dr.Item(0).ToString.Split("-"c)
                ' Three or more parts always keep the second one, numeric or not: "INV-001-A"
                ' gives "001". With two parts, "INV-0005" keeps "0005" because the second part is
                ' an integer, and "0005-A" keeps "0005" from the first part. "ABC-DEF" and a value
                ' with no dash are left as they are.
                If strSplit.Length > 2 Then
                    dr.Item(0) = strSplit(1).ToString
                ElseIf strSplit.Length > 1 Then
                    If IsInteger(strSplit(1)) = True Then
                        dr.Item(0) = strSplit(1).ToString
                    ElseIf IsInteger(strSplit(0)) = True Then
                        dr.Item(0) = strSplit(0).ToString
                    End If
                End If
            End If
        Next
        ' AcceptChanges marks the rewritten rows as unchanged, so the returned table carries no
        ' pending edits that an adapter update would pick up.
        ds.Tables(0).AcceptChanges()
        da.Dispose()
        DBSet.CloseDB()
        Return ds

    End Function

    ''' <summary>
    ''' Sets every column of the row to DBNull and ignores a Nothing row. A column that does not
    ''' allow nulls makes the DataRow raise an exception, leaving the earlier columns already
    ''' cleared.
    ''' </summary>
    Public Shared Sub AddDBNullValueIntoDataRow(ByRef dr As DataRow)

        If dr Is Nothing Then Exit Sub

        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr(i) = DBNull.Value
        Next

    End Sub

    ''' <summary>
    ''' Decides whether a string holds a whole number that fits in an Integer. Empty or non-numeric
    ''' text fails IsNumeric and gives False.
    ''' </summary>
    Public Shared Function IsInteger(value As String) As Boolean
        Try
            If IsNumeric(value) Then
                ' Text containing AppCulture's currency decimal separator is rejected even when
                ' the fraction is zero: with "." as the separator, "12.0" gives False while "12"
                ' goes on. InStr returns the position found, so any nonzero position counts as
                ' True.
                If InStr(value, AppCulture.NumberFormat.CurrencyDecimalSeparator) Then
                    IsInteger = False
                Else
                    Dim IntVal As Integer = value  ' <- might throw OverflowException
                    ' Mod converts the text to a number, and the test is True only when no
                    ' fractional part remains after dividing by 1.
                    IsInteger = (value Mod 1 = 0)
                End If
            Else
                IsInteger = False
            End If
        Catch ex As OverflowException
            ' An out-of-range value such as "3000000000" lands here and gives False; other
            ' exception types are not caught.
            IsInteger = False
        End Try
    End Function
    ''' <summary>
    ''' Lists the company's QTNo values: the inner query numbers the rows in descending QTNo order
    ''' and the outer one keeps ROW 1 to 50. Each row carries QTNo, RECNO holding the same value,
    ''' and ROW. The method neither opens nor closes DBSet; SqlDataAdapter.Fill opens a closed
    ''' connection itself and closes it again afterwards, and leaves an already open one open.
    ''' </summary>
    Public Shared Function LookupQuotationNo(ByRef DBSet As DBsetting, _
                                          ByRef CompanyID As Integer, _
                                          ByVal AddEmptyRow As Boolean) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM ( " & _
                                        "SELECT DISTINCT Q.QTNo, Q.QTNo As RECNO, ROW_NUMBER() OVER (ORDER BY QTNo DESC) As ROW " & _
                                        "FROM Buser1.Quotation Q " & _
                                        "WHERE CompanyID = " & CompanyID & " " & _
                                        ") As Quotation " & _
                                        "WHERE ROW BETWEEN 1 And 50"

        da.Fill(ds, "Quotation")

        ' With AddEmptyRow True, a row whose QTNo is an empty string and whose RECNO and ROW are
        ' DBNull goes in at index 0, ahead of the query rows. Fill creates the table's columns
        ' even when nothing matched, so this also works on an empty result. AcceptChanges then
        ' marks the inserted row as unchanged.
        If AddEmptyRow = True Then
            Dim dr As DataRow = ds.Tables("Quotation").NewRow
            dr("QTNo") = String.Empty
            ds.Tables("Quotation").Rows.InsertAt(dr, 0)
            ds.Tables("Quotation").AcceptChanges()
        End If
        da.Dispose()
        Return ds

    End Function
    ''' <summary>
    ''' Lists the company's distinct QTStatus values. DENSE_RANK gives equal statuses the same ROW,
    ''' so DISTINCT folds them into one row each, ranked in ascending order. For example, statuses
    ''' Open, Closed, Open rank Closed as 1 and Open as 2, and ROW 1 to 50 keeps at most the first
    ''' 50 distinct statuses.
    ''' </summary>
    Public Shared Function LookupQuotationStatus(ByRef DBSet As DBsetting, _
                                         ByRef CompanyID As Integer, _
                                         ByVal AddEmptyRow As Boolean) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM ( " & _
                                       "SELECT DISTINCT QTStatus, QTStatus As RECNO, DENSE_RANK() OVER (ORDER BY QTStatus) As ROW " & _
                                        "FROM Buser1.Quotation Q " & _
                                        "WHERE CompanyID = " & CompanyID & " " & _
                                        ") As Quotation " & _
                                        "WHERE ROW BETWEEN 1 And 50"
        da.Fill(ds, "Quotation")

        If AddEmptyRow = True Then
            Dim dr As DataRow = ds.Tables("Quotation").NewRow
            dr("QTStatus") = String.Empty
            ds.Tables("Quotation").Rows.InsertAt(dr, 0)
            ds.Tables("Quotation").AcceptChanges()
        End If
        da.Dispose()
        Return ds

    End Function

    ''' <summary>
    ''' Same shape as LookupQuotationNo over Buser1.SalesOrder: up to 50 rows in descending SONo
    ''' order, with RECNO repeating SONo, in a table named SalesOrder.
    ''' </summary>
    Public Shared Function LookupSONo(ByRef DBSet As DBsetting, _
                                    ByRef CompanyID As Integer, _
                                     ByVal AddEmptyRow As Boolean) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM ( " & _
                                        "SELECT DISTINCT S.SONo, S.SONo AS RECNO, ROW_NUMBER() OVER (ORDER BY SONo DESC) As ROW " & _
                                        "FROM Buser1.SalesOrder S " & _
                                        "WHERE CompanyID = " & CompanyID & " " & _
                                        ") As SalesOrder " & _
                                        "WHERE ROW BETWEEN 1 And 50"

        da.Fill(ds, "SalesOrder")

        ' The blank first row sets only SONo; RECNO and ROW stay DBNull.
        If AddEmptyRow = True Then
            Dim dr As DataRow = ds.Tables("SalesOrder").NewRow
            dr("SONo") = String.Empty
            ds.Tables("SalesOrder").Rows.InsertAt(dr, 0)
            ds.Tables("SalesOrder").AcceptChanges()
        End If
        da.Dispose()
        Return ds

    End Function
    ''' <summary>
    ''' Returns the company's distinct SOStatus values in the SalesOrder table, one row each, ranked
    ''' ascending by DENSE_RANK and capped at 50 distinct values.
    ''' </summary>
    Public Shared Function LookupSOStatus(ByRef DBSet As DBsetting, _
                                         ByRef CompanyID As Integer, _
                                         ByVal AddEmptyRow As Boolean) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM ( " & _
                                       "SELECT DISTINCT SOStatus, SOStatus As RECNO, DENSE_RANK() OVER (ORDER BY SOStatus) As ROW " & _
                                        "FROM Buser1.SalesOrder S " & _
                                        "WHERE CompanyID = " & CompanyID & " " & _
                                        ") As SalesOrder " & _
                                        "WHERE ROW BETWEEN 1 And 50"
        da.Fill(ds, "SalesOrder")

        If AddEmptyRow = True Then
            Dim dr As DataRow = ds.Tables("SalesOrder").NewRow
            dr("SOStatus") = String.Empty
            ds.Tables("SalesOrder").Rows.InsertAt(dr, 0)
            ds.Tables("SalesOrder").AcceptChanges()
        End If
        da.Dispose()
        Return ds

    End Function
    ''' <summary>
    ''' Returns up to 50 PLNo values of the company from Buser1.Picking in descending PLNo order,
    ''' with RECNO repeating PLNo, in a table named Picking. Like the other document lookups it
    ''' leaves opening and closing the connection to Fill.
    ''' </summary>
    Public Shared Function LookupPickingNo(ByRef DBSet As DBsetting, _
                                          ByRef CompanyID As Integer, _
                                          ByVal AddEmptyRow As Boolean) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM ( " & _
                                        "SELECT DISTINCT P.PLNo, P.PLNo As RECNO, ROW_NUMBER() OVER (ORDER BY PLNo DESC) As ROW " & _
                                        "FROM Buser1.Picking P " & _
                                        "WHERE CompanyID = " & CompanyID & " " & _
                                        ") As Picking " & _
                                        "WHERE ROW BETWEEN 1 And 50"

        da.Fill(ds, "Picking")

        If AddEmptyRow = True Then
            Dim dr As DataRow = ds.Tables("Picking").NewRow
            dr("PLNo") = String.Empty
            ds.Tables("Picking").Rows.InsertAt(dr, 0)
            ds.Tables("Picking").AcceptChanges()
        End If
        da.Dispose()
        Return ds

    End Function

    ''' <summary>
    ''' Returns the distinct PLStatus values of the company, ranked ascending and at most 50;
    ''' AddEmptyRow puts a blank PLStatus row first.
    ''' </summary>
    Public Shared Function LookupPickingStatus(ByRef DBSet As DBsetting, _
                                           ByRef CompanyID As Integer, _
                                           ByVal AddEmptyRow As Boolean) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM ( " & _
                                       "SELECT DISTINCT PLStatus, PLStatus As RECNO, DENSE_RANK() OVER (ORDER BY PLStatus) As ROW " & _
                                        "FROM Buser1.Picking P " & _
                                        "WHERE CompanyID = " & CompanyID & " " & _
                                        ") As Picking " & _
                                        "WHERE ROW BETWEEN 1 And 50"

        da.Fill(ds, "Picking")

        If AddEmptyRow = True Then
            Dim dr As DataRow = ds.Tables("Picking").NewRow
            dr("PLStatus") = String.Empty
            ds.Tables("Picking").Rows.InsertAt(dr, 0)
            ds.Tables("Picking").AcceptChanges()
        End If
        da.Dispose()
        Return ds

    End Function

    ''' <summary>
    ''' Returns up to 50 PackingNo values of the company from Buser1.Packing in descending order, in
    ''' a table named Packing, with an optional blank PackingNo row at index 0.
    ''' </summary>
    Public Shared Function LookupPackingNo(ByRef DBSet As DBsetting, _
                                    ByRef CompanyID As Integer, _
                                    ByVal AddEmptyRow As Boolean) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM ( " & _
                                       "SELECT DISTINCT P.PackingNo, P.PackingNo  As RECNO, ROW_NUMBER() OVER (ORDER BY PackingNo DESC) As ROW " & _
                                        "FROM Buser1.Packing P " & _
                                        "WHERE CompanyID = " & CompanyID & " " & _
                                        ") As Packing " & _
                                        "WHERE ROW BETWEEN 1 And 50"
        da.Fill(ds, "Packing")

        If AddEmptyRow = True Then
            Dim dr As DataRow = ds.Tables("Packing").NewRow
            dr("PackingNo") = String.Empty
            ds.Tables("Packing").Rows.InsertAt(dr, 0)
            ds.Tables("Packing").AcceptChanges()
        End If
        da.Dispose()
        Return ds

    End Function
    ''' <summary>
    ''' Returns the distinct PackingStatus values ranked ascending, at most 50, in the Packing
    ''' table; the blank row, when asked for, sets only PackingStatus.
    ''' </summary>
    Public Shared Function LookupPackingStatus(ByRef DBSet As DBsetting, _
                                     ByRef CompanyID As Integer, _
                                     ByVal AddEmptyRow As Boolean) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM ( " & _
                                       "SELECT DISTINCT PackingStatus, PackingStatus As RECNO, DENSE_RANK() OVER (ORDER BY PackingStatus) As ROW " & _
                                        "FROM Buser1.Packing P " & _
                                        "WHERE CompanyID = " & CompanyID & " " & _
                                        ") As Packing " & _
                                        "WHERE ROW BETWEEN 1 And 50"
        da.Fill(ds, "Packing")

        If AddEmptyRow = True Then
            Dim dr As DataRow = ds.Tables("Packing").NewRow
            dr("PackingStatus") = String.Empty
            ds.Tables("Packing").Rows.InsertAt(dr, 0)
            ds.Tables("Packing").AcceptChanges()
        End If
        da.Dispose()
        Return ds

    End Function

    ''' <summary>
    ''' Returns up to 50 SNo values of the company from Buser1.Shipping in descending SNo order, in
    ''' a table named Shipping, with the same optional blank first row.
    ''' </summary>
    Public Shared Function LookupShippingNo(ByRef DBSet As DBsetting, _
                                   ByRef CompanyID As Integer, _
                                   ByVal AddEmptyRow As Boolean) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM ( " & _
                                       "SELECT DISTINCT S.SNo, S.SNo As RECNO, ROW_NUMBER() OVER (ORDER BY SNo DESC) As ROW " & _
                                        "FROM Buser1.Shipping S " & _
                                        "WHERE CompanyID = " & CompanyID & " " & _
                                        ") As Shipping " & _
                                        "WHERE ROW BETWEEN 1 And 50"
        da.Fill(ds, "Shipping")

        If AddEmptyRow = True Then
            Dim dr As DataRow = ds.Tables("Shipping").NewRow
            dr("SNo") = String.Empty
            ds.Tables("Shipping").Rows.InsertAt(dr, 0)
            ds.Tables("Shipping").AcceptChanges()
        End If
        da.Dispose()
        Return ds

    End Function

End Class
