' Stages a stock edit in memory, saves it, and supplies lookup lists of edit numbers, serial
' basics and locations. The edit-number and location lookups each build a query, fill a DataSet
' and close the connection; on an exception they close it, show the message in a box and return
' whatever was filled. The Add methods stage rows into three lists and keep a hashtable of
' distinct serial numbers. SaveTxn reads the first staged audit row as the header of a new
' transaction and then calls UpdateMaster. ClearAllRow empties all of this staged state, so rows
' from one edit are not carried into the next save.
Partial Public Class clsStockEdit
    Dim ls_data As DataSet
    Dim adpt As New SqlClient.SqlDataAdapter
    Dim sqlstr As System.Text.StringBuilder
    ''' <summary>
    ''' Staging lists that are filled by the Add methods and emptied only by ClearAllRow; SaveTxn
    ''' takes the header of a new transaction from the first entry in the audit list.
    ''' </summary>
    Dim arledit_audit As New ArrayList
    Dim arledit_stock As New ArrayList
    Dim arledit_movrecord As New ArrayList
    Public hsEditStock As New Hashtable
    Public Function Get_StockEditNo(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal rowLimit As Integer = 0, Optional ByVal TxnNO As String = "") As DataSet
        Dim AdptEditStock As SqlClient.SqlDataAdapter
        Dim DsEditStock As New DataSet
        Try
            AdptEditStock = New SqlClient.SqlDataAdapter
            DsEditStock = New DataSet
            Dim sql_get_editno As System.Text.StringBuilder
            sql_get_editno = New System.Text.StringBuilder
            sql_get_editno.Append("select distinct ")
            ' A rowLimit of zero or below adds no TOP clause, so every matching edit number comes
            ' back.
            If rowLimit > 0 Then
                sql_get_editno.Append(" top " & rowLimit)
            End If
            sql_get_editno.Append(" she_editno from c_stock_edit_head where delete_flag = 0 ")
            sql_get_editno.Append(" and company_id = " & company_id)
            ' The same non-blank test guards the parameter below, so the @TxnNO placeholder and
            ' its value are always added together.
            If TxnNO.Trim <> "" Then
                sql_get_editno.Append(" and she_editno = @TxnNO")
            End If
            sql_get_editno.Append("  order by she_editno ")
            dbconn.OpenDB()
            AdptEditStock.SelectCommand = New SqlClient.SqlCommand
            AdptEditStock.SelectCommand.Connection = dbconn.DBConnection
            AdptEditStock.SelectCommand.CommandText = sql_get_editno.ToString
            If TxnNO.Trim <> "" Then
                AdptEditStock.SelectCommand.Parameters.AddWithValue("@TxnNO", TxnNO.Trim)
            End If
            ' On an exception the method still returns DsEditStock, which is the empty DataSet
            ' created above or one partly filled.
            AdptEditStock.Fill(DsEditStock, "EditStock")
            AdptEditStock.Dispose()
            dbconn.CloseDB()
        Catch ex As Exception
            dbconn.CloseDB()
            MsgBox(ex.Message)
        End Try
        Return DsEditStock
    End Function

    Public Function Get_SerialNo_Basic(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal RowLimit As Integer) As DataSet
        Dim dr As DataRow
        Dim ds_SerialBasic As DataSet
        ds_SerialBasic = New DataSet
        ds_SerialBasic = Common.LookupSerialNoBasic(dbconn, company_id, RowLimit, True)
        ' The new row is inserted at index 0, so an empty STM_THR_CODE comes before the looked-up
        ' rows. For example, three serial rows become four, with the blank one first.
        dr = ds_SerialBasic.Tables(0).NewRow
        dr.Item("STM_THR_CODE") = ""
        ds_SerialBasic.Tables(0).Rows.InsertAt(dr, 0)
        Return ds_SerialBasic
    End Function

    Public Function Get_Location(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal rowlimit As Integer = 500, Optional ByVal LctCode As String = "") As DataSet
        Try
            ' Reuses the class-level adpt, ls_data and sqlstr, so each call replaces the objects
            ' left by the previous call.
            adpt = New SqlClient.SqlDataAdapter
            ls_data = New DataSet
            sqlstr = New System.Text.StringBuilder
            sqlstr.Append("select top ")
            ' A negative rowlimit becomes 500, so -1 gives "top 500". Any other value, zero
            ' included, is written into the query as given.
            sqlstr.Append(IIf(rowlimit < 0, 500, rowlimit))
            sqlstr.Append(" LTR_LTP_CODE from c_lookup_tran where ltr_enable_flag = 1 ")
            If LctCode.Trim <> "" Then
                sqlstr.Append(" and LTR_LTP_CODE = @LctCode ")
            End If
            sqlstr.Append(" order by LTR_LTP_CODE ")
            dbconn.OpenDB()
            adpt.SelectCommand = New SqlClient.SqlCommand
            adpt.SelectCommand.Connection = dbconn.DBConnection
            adpt.SelectCommand.CommandText = sqlstr.ToString
            If LctCode.Trim <> "" Then
                adpt.SelectCommand.Parameters.AddWithValue("@LctCode", LctCode.Trim)
            End If
            adpt.Fill(ls_data, "Location")
            adpt.Dispose()
            dbconn.CloseDB()
        Catch ex As Exception
            dbconn.CloseDB()
            MsgBox(ex.Message)
            Return ls_data
        End Try
        Return ls_data
    End Function
    Public Sub AddEidtAuditRow(ByVal DataRow As EditAuditTable)
        arledit_audit.Add(DataRow)
    End Sub

    Public Sub AddEditStockRow(ByVal DataRow As EditStockTable)
        ' The hashtable keeps each serial number once, while the list keeps every row. Two rows
        ' for the same serial give one hashtable entry and two list entries.
        If Not hsEditStock.ContainsKey(DataRow.SerialNo) Then
            hsEditStock.Add(DataRow.SerialNo, DataRow.SerialNo)
        End If
        arledit_stock.Add(DataRow)
    End Sub

    Public Sub AddEditSRMovementRow(ByVal DataRow As EditSRMovementTable)
        arledit_movrecord.Add(DataRow)
    End Sub

    ''' <summary>
    ''' Also clears the public hsEditStock, so the set of distinct serials is rebuilt from rows
    ''' added after this call.
    ''' </summary>
    Public Sub ClearAllRow()
        arledit_audit.Clear()
        arledit_stock.Clear()
        arledit_movrecord.Clear()
        hsEditStock.Clear()
    End Sub


    ''' <summary>States of a stock edit (the screen compares its upper-case status text with these names).</summary>
    Public Enum enStockEditStatus
        ''' <summary>
        ''' SaveTxn stores these numbers as StatusID, and a new transaction always starts as ACTIVE
        ''' (1).
        ''' </summary>
        ACTIVE = 1
        CONFIRMED = 2
        VOID = 3
    End Enum

    ''' <summary>
    ''' Saves the staged edit. A new edit first gets its cpEditAudit row (TxnNo, creator, company,
    ''' status Active); then UpdateMaster writes the header values and the staged stock and
    ''' movement rows in one transaction. False when nothing is staged or the batch fails.
    ''' </summary>
    Public Function SaveTxn(ByRef dbconn As DBsetting, ByVal bNewTxn As Boolean) As Boolean
        ' With no audit row staged, nothing is written, not even the stock or movement rows.
        If arledit_audit.Count = 0 Then Return False
        If bNewTxn Then
            Dim hdr As EditAuditTable = CType(arledit_audit(0), EditAuditTable)
            Dim cmd As New SqlClient.SqlCommand("INSERT INTO cpEditAudit (TxnNo, TxnDatetime, CreatorUserID, StatusID, CompanyID) VALUES (@TxnNo, GETDATE(), @User, @Status, @CompanyID)")
            cmd.Parameters.AddWithValue("@TxnNo", hdr.TxnNo)
            cmd.Parameters.AddWithValue("@User", If(hdr.CreatorUserID, String.Empty))
            cmd.Parameters.AddWithValue("@Status", CInt(enStockEditStatus.ACTIVE))
            cmd.Parameters.AddWithValue("@CompanyID", hdr.CompanyID)
            dbconn.OpenDB()
            cmd.Connection = dbconn.DBConnection
            Dim n As Integer = cmd.ExecuteNonQuery()
            dbconn.CloseDB()
            ' Any insert count other than one stops the save before UpdateMaster runs. The
            ' connection has already been closed by this point.
            If n <> 1 Then Return False
        End If
        Return UpdateMaster(dbconn)
    End Function

#Region "Members the update builders use"
    ''' <summary>The rows added with AddEidtAuditRow, AddEditStockRow and AddEditSRMovementRow.</summary>
    Private ReadOnly Property lsEditAuditTable As ArrayList
        Get
            Return arledit_audit
        End Get
    End Property
    ''' <summary>The audit rows Void writes: the ones added with AddEidtAuditRow.</summary>
    Private ReadOnly Property al_Sale As ArrayList
        Get
            Return arledit_audit
        End Get
    End Property
    Private ReadOnly Property lsEditStockTable As ArrayList
        Get
            Return arledit_stock
        End Get
    End Property
    Private ReadOnly Property lsEditSRMovementTable As ArrayList
        Get
            Return arledit_movrecord
        End Get
    End Property

    ''' <summary>The class's adapter, whose insert command runs the edit-audit batch.</summary>

    ''' <summary>Formats of the dates written into the SQL text.</summary>
    Private Const _DATETIME_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
    Private Const gc_DateFormat As String = "yyyy-MM-dd"
#End Region

End Class
