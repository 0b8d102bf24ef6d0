' Shared functions check whether records exist in the database for one company, and one of them
' validates a transaction's line items through a dialog. Each existence check opens the connection
' held by the given DBsetting and runs one query. On every normal return path it closes the
' reader, the command and the connection, so the caller gets the connection back closed. Code
' values are trimmed and upper-cased before they are compared with Upper() of the column, which
' makes those matches case-insensitive. A last helper writes a DataTable out as comma-separated
' text.
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors


Partial Public Class clsDataChecking

#Region "Checking"

    ''' <summary>
    ''' Returns True when at least one tbInventory row carries this CompanyID. TOP 1 is enough
    ''' because only the presence of a row is tested.
    ''' </summary>
    Public Shared Function IsCompanyIDInInventory(ByRef DBset As DBsetting, ByVal CompanyID As Integer) As Boolean
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader
        DBset.OpenDB()

        cmd.CommandType = CommandType.Text
        cmd.Connection = DBset.DBConnection
        cmd.CommandText = "SELECT TOP 1 CompanyID FROM tbInventory WHERE CompanyID = " & CompanyID & " "
        reader = cmd.ExecuteReader()

        ' HasRows is read without calling Read, so no column data is fetched. The reader is closed
        ' before the connection on both paths.
        If reader.HasRows = True Then
            reader.Close()
            cmd.Dispose()
            DBset.CloseDB()
            Return True
        End If

        reader.Close()
        DBset.CloseDB()
        cmd.Dispose()

        Return False

    End Function

#Region "Fixed Loc"
    ''' <summary>
    ''' Counts tbItemFixedLoc rows for the item and company and returns True for a count above zero,
    ''' so 3 gives True and 0 gives False. Unlike the storage checks below, the item code is
    ''' compared exactly as passed, without Trim or ToUpper.
    ''' </summary>
    Public Shared Function IsItemInFixedLocation(ByVal dbset As DBsetting, ByVal ItemCode As String, ByVal CompanyID As Integer) As Boolean
        Dim cmd As New SqlCommand
        Dim res As Object = Nothing
        dbset.OpenDB()

        cmd.CommandType = CommandType.Text
        cmd.Connection = dbset.DBConnection
        cmd.CommandText = "SELECT COUNT(*) FROM tbItemFixedLoc WHERE ItemCode = N'" & Common.FixQuote(ItemCode) & "' AND CompanyID = " & CompanyID & ""
        res = cmd.ExecuteScalar()

        ' COUNT(*) always yields one row, so in practice the inner test decides the result. The
        ' outer fallback returns False if the scalar ever comes back as Nothing.
        If res IsNot Nothing Then
            If CInt(res) > 0 Then
                dbset.CloseDB()
                cmd.Dispose()
                Return True
            Else
                dbset.CloseDB()
                cmd.Dispose()
                Return False
            End If
        End If

        dbset.CloseDB()
        cmd.Dispose()
        Return False
    End Function

    ''' <summary>
    ''' Deletes every fixed-location row for the item and company, passing both values as typed
    ''' parameters rather than building them into the text.
    ''' </summary>
    Public Shared Function RemoveItemFromFixedLoc(ByVal dbset As DBsetting, ByVal itemcode As String, ByVal CompanyID As Integer) As Boolean
        Dim cmd As New SqlCommand
        dbset.OpenDB()

        cmd.CommandType = CommandType.Text
        cmd.Connection = dbset.DBConnection

        cmd.CommandText = "DELETE FROM tbItemFixedLoc WHERE ItemCode = @ItemCode AND CompanyID=@CompanyID"
        cmd.Parameters.Add("@ItemCode", SqlDbType.NVarChar).Value = itemcode
        cmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = CompanyID

        Dim Result As Integer = cmd.ExecuteNonQuery()

        ' A DELETE that matches nothing returns 0, and that still counts as success here. Only a
        ' result of -1 makes the function return False.
        If Result = -1 Then
            dbset.CloseDB()
            cmd.Dispose()
            Return False
        Else
            dbset.CloseDB()
            cmd.Dispose()
            Return True
        End If
    End Function
#End Region

    ''' <summary>
    ''' Case-insensitive lookup in tbItem. For example, " abc " becomes "ABC" and matches a stored
    ''' ItemCode of "Abc", because the column is wrapped in Upper() too.
    ''' </summary>
    Public Shared Function IsItemInStorage(ByRef DBset As DBsetting, ByVal ItemCode As String, ByVal CompanyID As Integer) As Boolean
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader
        DBset.OpenDB()

        cmd.CommandType = CommandType.Text
        cmd.Connection = DBset.DBConnection
        cmd.CommandText = "SELECT TOP 1 ItemCode FROM tbItem WHERE Upper(ItemCode)=N'" & Common.FixQuote(ItemCode.Trim.ToUpper) _
          & "' AND CompanyID=" & CompanyID & " "
        reader = cmd.ExecuteReader()

        If reader.HasRows = True Then
            reader.Close()
            cmd.Dispose()
            DBset.CloseDB()
            Return True
        End If

        reader.Close()
        DBset.CloseDB()
        cmd.Dispose()

        Return False

    End Function

    ''' <summary>
    ''' Same trimmed, case-insensitive existence test as the item check, applied to UOM_Code in
    ''' tbUOM.
    ''' </summary>
    Public Shared Function IsUOMInStorage(ByRef DBset As DBsetting, ByVal UOM_Code As String, ByVal CompanyID As Integer) As Boolean
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader
        DBset.OpenDB()

        cmd.CommandType = CommandType.Text
        cmd.Connection = DBset.DBConnection
        cmd.CommandText = "SELECT TOP 1 UOM_Code FROM tbUOM WHERE Upper(UOM_Code)=N'" & Common.FixQuote(UOM_Code.Trim.ToUpper) _
         & "' AND CompanyID=" & CompanyID & " "
        reader = cmd.ExecuteReader()

        If reader.HasRows = True Then
            reader.Close()
            cmd.Dispose()
            DBset.CloseDB()
            Return True
        End If

        reader.Close()
        DBset.CloseDB()
        cmd.Dispose()
        Return False

    End Function

    ''' <summary>
    ''' With ItemCode omitted (Nothing), True means any tbPrice row for the company uses this UOM.
    ''' When ItemCode is given, even as an empty string, the row must also have that item.
    ''' </summary>
    Public Shared Function IsUOMInPriceTable(ByRef DBset As DBsetting, ByVal UOM_Code As String, ByVal CompanyID As Integer, Optional ByVal ItemCode As String = Nothing) As Boolean
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader
        DBset.OpenDB()

        cmd.CommandType = CommandType.Text
        cmd.Connection = DBset.DBConnection
        If ItemCode Is Nothing Then
            cmd.CommandText = "SELECT TOP 1 UOM_Code FROM tbPrice WHERE Upper(UOM_Code)=N'" & Common.FixQuote(UOM_Code.ToUpper.Trim) _
         & "' AND CompanyID=" & CompanyID & " "
        ElseIf ItemCode IsNot Nothing Then
            ' The item code is trimmed and upper-cased on the client but compared with the column
            ' as stored, not through Upper(). A stored lower-case code therefore does not match
            ' here.
            cmd.CommandText = "SELECT TOP 1 UOM_Code FROM tbPrice WHERE Upper(UOM_Code)=N'" & Common.FixQuote(UOM_Code.ToUpper.Trim) _
                              & "' AND CompanyID=" & CompanyID & " AND ItemCode='" & Common.FixQuote(ItemCode.ToUpper.Trim) & "'"
        End If
        reader = cmd.ExecuteReader()

        If reader.HasRows = True Then
            reader.Close()
            cmd.Dispose()
            DBset.CloseDB()
            Return True
        End If

        reader.Close()
        DBset.CloseDB()
        cmd.Dispose()

        Return False

    End Function

    ''' <summary>
    ''' Same trimmed, case-insensitive existence test, applied to PCKCode in tbPackageCode.
    ''' </summary>
    Public Shared Function IsPackingInStorage(ByRef DBset As DBsetting, ByVal PackingCode As String, ByVal CompanyID As Integer) As Boolean
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader
        DBset.OpenDB()

        cmd.CommandType = CommandType.Text
        cmd.Connection = DBset.DBConnection
        cmd.CommandText = "SELECT TOP 1 PCKCode FROM tbPackageCode WHERE Upper(PCKCode)=N'" & Common.FixQuote(PackingCode.Trim.ToUpper) _
         & "' AND CompanyID=" & CompanyID & " "
        reader = cmd.ExecuteReader()

        If reader.HasRows = True Then
            reader.Close()
            cmd.Dispose()
            DBset.CloseDB()
            Return True
        End If

        reader.Close()
        DBset.CloseDB()
        cmd.Dispose()

        Return False

    End Function

    ''' <summary>
    ''' Same trimmed, case-insensitive existence test, applied to the Supplier column of tbSupplier.
    ''' </summary>
    Public Shared Function IsSupplierInStorage(ByRef DBset As DBsetting, ByVal Supplier As String, ByVal CompanyID As Integer) As Boolean
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader
        DBset.OpenDB()

        cmd.CommandType = CommandType.Text
        cmd.Connection = DBset.DBConnection
        cmd.CommandText = "SELECT TOP 1 Supplier FROM tbSupplier WHERE Upper(Supplier)=N'" & Common.FixQuote(Supplier.Trim.ToUpper) _
         & "' AND CompanyID=" & CompanyID & " "
        reader = cmd.ExecuteReader()

        If reader.HasRows = True Then
            reader.Close()
            cmd.Dispose()
            DBset.CloseDB()
            Return True
        End If

        reader.Close()
        DBset.CloseDB()
        cmd.Dispose()

        Return False

    End Function

    ''' <summary>
    ''' Same trimmed, case-insensitive existence test, applied to the Customer column of tbCustomer.
    ''' </summary>
    Public Shared Function IsCustomerInStorage(ByRef DBset As DBsetting, ByVal Customer As String, ByVal CompanyID As Integer) As Boolean
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader
        DBset.OpenDB()

        cmd.CommandType = CommandType.Text
        cmd.Connection = DBset.DBConnection
        cmd.CommandText = "SELECT TOP 1 Customer FROM tbCustomer WHERE Upper(Customer)=N'" & Common.FixQuote(Customer.Trim.ToUpper) _
         & "' AND CompanyID=" & CompanyID & " "
        reader = cmd.ExecuteReader()

        If reader.HasRows = True Then
            reader.Close()
            cmd.Dispose()
            DBset.CloseDB()
            Return True
        End If

        reader.Close()
        DBset.CloseDB()
        cmd.Dispose()

        Return False

    End Function

    ''' <summary>
    ''' Check Txn Data is correct in all ways
    ''' </summary>
    ''' <param name="txnType">1 - 6(see AuditTrailConstant.vb)</param>
    ''' <param name="dsTxnDetails">Returned Object Dataset</param>
    Public Shared Function IsTxnDataIsCorrect(ByRef dbset As DBsetting, ByVal txnType As String, ByVal dsTxnDetails As DataSet, ByVal CompanyID As Integer, ByRef hasChanges As Boolean) As DataSet
        ' Returns Nothing in several cases: no dbset, a blank txnType, no dataset, an empty first
        ' table, or any exception. Otherwise it returns the dataset handed back by the validation
        ' form with all changes accepted. hasChanges is written only when the form is used.
        Dim dsReturn As DataSet = Nothing
        Dim PrintCaption As String = String.Empty

        Try
            If dbset Is Nothing Then
                Return Nothing
            End If

            If txnType.Trim = String.Empty Or dsTxnDetails Is Nothing Then
                Return Nothing
            End If

            Dim strTemp As New StringBuilder
            strTemp.Append("SELECT DISTINCT ItemCode,Desc1 FROM tbInventory WHERE ItemCode in (")
            ' Deleted rows are skipped because reading a field of a deleted row's current version
            ' throws.
            For Each dr As DataRow In dsTxnDetails.Tables(0).Rows
                If dr.RowState <> DataRowState.Deleted Then
                    strTemp.Append(" N'" & Common.FixQuote(dr("ItemCode").ToString) & "'")
                    strTemp.Append(",")
                End If
            Next
            ' Drops the comma after the last code, so " N'A', N'B'," becomes " N'A', N'B'" before
            ' the closing bracket.
            ' With no code at all, NULL keeps the list valid and matches nothing.
            If strTemp(strTemp.Length - 1) = ","c Then
                strTemp.Length = strTemp.Length - 1
            Else
                strTemp.Append("NULL")
            End If
            strTemp.Append(")")
            Dim dsItem As DataSet = Common.SelectCommand(dbset, strTemp.ToString, True)

            Dim StrMessage As New StringBuilder
            ' Only stock-in, stock-out and purchase get a print caption. Sales, PosTxnCMS and any
            ' other value leave it empty.
            Select Case txnType
                Case AuditTrailConstant.Txn_StockIn : PrintCaption = GCON_PCaption_StockIn
                Case AuditTrailConstant.Txn_StockOut : PrintCaption = GCON_PCaption_StockOut
                Case AuditTrailConstant.Txn_Purchase : PrintCaption = GCON_PCaption_Purchase
                Case AuditTrailConstant.Txn_Sales
                Case AuditTrailConstant.Txn_PosTxnCMS
            End Select

            ' Rows.Count includes rows marked Deleted, so a table whose rows are all deleted still
            ' opens the form, with an inventory query that matches nothing.
            If dsTxnDetails.Tables(0).Rows.Count > 0 Then
                Dim Form As New XtraFrmValidateStock()
                With Form
                    .PrintCaption = PrintCaption
                    If .dsTransaction IsNot Nothing Then
                        .dsTransaction.Clear()
                    Else
                        .dsTransaction = New DataSet
                    End If
                    ' The table is copied because a DataTable can belong to only one DataSet at a
                    ' time. The form edits the copy, and the caller's dsTxnDetails stays as it
                    ' was.
                    .dsTransaction.Tables.Add(dsTxnDetails.Tables(0).Copy())
                    .dsStockStorage = dsItem
                    .txnType = txnType
                    ' The dialog appears only when ValidateDataset reports a problem. Otherwise
                    ' the copied rows come straight back without any user interaction.
                    If .ValidateDataset() = False Then
                        .ShowDialog()
                    End If

                    dsReturn = .dsTransaction
                    hasChanges = .hasChanges
                End With
            End If

            ' AcceptChanges marks every row Unchanged and drops deleted rows. The caller cannot
            ' tell edits from the row states and must read hasChanges instead.
            If dsReturn IsNot Nothing Then
                dsReturn.AcceptChanges()
            End If
        Catch ex As Exception
            ' Any failure is reported with a message box and turns into a Nothing result.
            ' hasChanges keeps whatever value it had before.
            XtraMessageBox.Show("validate txn's line item(s) error! (# lbtn clsdatachecking)")
            dsReturn = Nothing
        End Try

        Return dsReturn
    End Function

#End Region

#Region "CreateCaption for each file"
    ''' <summary>
    ''' Writes a header of column names, then one line per non-deleted row, each value followed by a
    ''' comma and the row ends with the row state's name. Columns A and B with an added row 1, 2
    ''' give "A,B," and "1,2,Added". A Nothing table or one with no columns gives an empty string.
    ''' </summary>
    Public Shared Function DataTableToString(ByVal dt As DataTable) As String
        Dim s As New StringBuilder

        If Not dt Is Nothing AndAlso dt.Columns.Count > 0 Then
            For Each col As DataColumn In dt.Columns
                s.Append(col.ColumnName)
                s.Append(",")
            Next
            s.AppendLine()

            For Each row As DataRow In dt.Rows
                If row.RowState <> DataRowState.Deleted Then

                    For Each col As DataColumn In dt.Columns
                        ' Values are written as their ToString text without quoting, so a value
                        ' that contains a comma adds an extra field to its line.
                        s.Append(row(col).ToString)
                        s.Append(",")
                    Next

                    s.Append(row.RowState.ToString)
                    s.AppendLine()
                End If
            Next
        End If

        Return s.ToString
    End Function
#End Region

End Class
