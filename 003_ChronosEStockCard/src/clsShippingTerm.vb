' Queues shipping-term rows in memory and writes them to tbShippingTerm as hand-built SQL batches.
' Callers add rows with AddInsertRow or AddModifiedRow, then call Save or Update. Each of those
' joins every queued row into one batch and sends it inside an explicit transaction. It then
' returns "TR_OK" or an error message. Void is separate: it flags a single row by ID with one
' immediate UPDATE. The shared DBsetting supplies the connection; each write method calls OpenDB
' first and CloseDB on every return path shown.
Imports System.Text
Public Class clsShippingTerm


  ''' <summary>
  ''' Shared by Save, Update and Void, which each open and close its connection per call rather than
  ''' holding it open between calls.
  ''' </summary>
  Private objDBSetting As DBsetting
  ''' <summary>
  ''' Holds boxed ShippingTermTable values until Save consumes them; ModifiedList plays the same
  ''' role for Update.
  ''' </summary>
  Private InsertList As ArrayList
  Private ModifiedList As ArrayList
  Private DeleteList As ArrayList

  Public Sub New(ByRef dbSetting As DBsetting)
    objDBSetting = dbSetting
    InsertList = New ArrayList
    ModifiedList = New ArrayList
    DeleteList = New ArrayList
  End Sub

  ''' <summary>
  ''' One row of tbShippingTerm as the caller fills it. Save writes every field except
  ''' strOriginalCode and intShippingTermID, and Update uses intShippingTermID only as its WHERE
  ''' key.
  ''' </summary>
  Public Structure ShippingTermTable
    Public strCode As String
    Public strDesc As String
    Public intStatusID As Integer
    Public strOriginalCode As String
    Public intShippingTermID As Integer

    Public StrReserveCol1 As String
    Public StrReserveCol2 As String
    Public StrReserveCol3 As String
    Public StrReserveCol4 As String
    Public StrReserveCol5 As String
    Public StrReserveCol6 As String
    Public StrReserveCol7 As String
    Public StrReserveCol8 As String
    Public bReserveCol9 As Boolean
    Public bReserveCol10 As Boolean
    ''' <summary>
    ''' Dates are carried as strings. Nothing, blank, or anything parsing to 01/01/1900 is written
    ''' as SQL NULL instead of a quoted value.
    ''' </summary>
    Public dtReserveCol11 As String
    Public dtReserveCol12 As String
    ''' <summary>
    ''' Despite the Str prefix, ReserveCol13 and ReserveCol14 are Doubles and are written unquoted
    ''' as numbers.
    ''' </summary>
    Public StrReserveCol13 As Double
    Public StrReserveCol14 As Double
    Public StrReserveCol15 As String
    Public IntCompany As Integer
  End Structure

  Public Sub AddInsertRow(ByVal InsertRow As ShippingTermTable)
    InsertList.Add(InsertRow)
  End Sub

  Public Sub AddModifiedRow(ByVal ModifedRow As ShippingTermTable)
    ModifiedList.Add(ModifedRow)
  End Sub

  Public Sub AddDeleteRow(ByVal AddDeleteRow As ShippingTermTable)
    DeleteList.Add(AddDeleteRow)
  End Sub

  ''' <summary>
  ''' Sends all queued inserts as one transaction. It returns "TR_OK" when nothing is queued or the
  ''' batch succeeds, and the error message when ExecuteNonQuery reports -1.
  ''' </summary>
  Public Function Save() As String
    Dim objCommand As SqlClient.SqlDataAdapter
    Dim strBuilder As StringBuilder = New StringBuilder
    Dim I As Integer
    Dim rowInsert As ShippingTermTable
    Dim RecordsAffected As Int32


    objDBSetting.OpenDB()

    ' With an empty queue, no transaction is begun and the method just closes the connection and
    ' reports success.
    If InsertList.Count > 0 Then

      ' The data adapter only serves as a holder for a SqlCommand. The BEGIN, the batch and the
      ' COMMIT or ROLLBACK all reuse that one command on the same connection, so the server-side
      ' transaction spans the whole batch.
      objCommand = New SqlClient.SqlDataAdapter
      objCommand.InsertCommand = New SqlClient.SqlCommand
      objCommand.InsertCommand.Connection = objDBSetting.DBConnection
      objCommand.InsertCommand.CommandType = CommandType.Text
      objCommand.InsertCommand.CommandText = "BEGIN TRANSACTION"
      objCommand.InsertCommand.ExecuteNonQuery()


      ' Each row adds one complete statement ending in ";". For example, two queued rows give
      ' "INSERT ... VALUES (...);INSERT ... VALUES (...);", sent as a single CommandText.
      For I = 0 To InsertList.Count - 1
        rowInsert = CType(InsertList.Item(I), ShippingTermTable)

        strBuilder.Append("INSERT INTO tbShippingTerm (ShippingTermCode, ShippingTermDescription, StatusID, ")
        strBuilder.Append("ReserveCol1, ReserveCol2, ReserveCol3, ReserveCol4, ReserveCol5, ReserveCol6, ReserveCol7, ReserveCol8, ")
        strBuilder.Append("ReserveCol9, ReserveCol10, ReserveCol11, ReserveCol12, ReserveCol13, ReserveCol14, ReserveCol15,IntCompany")
        strBuilder.Append(") VALUES (")

        strBuilder.Append(p(rowInsert.strCode))
        strBuilder.Append(",")
        strBuilder.Append(p(rowInsert.strDesc))
        strBuilder.Append(",")
        strBuilder.Append(rowInsert.intStatusID)
        strBuilder.Append(",")

        strBuilder.Append(p(rowInsert.StrReserveCol1))
        strBuilder.Append(",")
        strBuilder.Append(p(rowInsert.StrReserveCol2))
        strBuilder.Append(",")
        strBuilder.Append(p(rowInsert.StrReserveCol3))
        strBuilder.Append(",")
        strBuilder.Append(p(rowInsert.StrReserveCol4))
        strBuilder.Append(",")
        strBuilder.Append(p(rowInsert.StrReserveCol5))
        strBuilder.Append(",")
        strBuilder.Append(p(rowInsert.StrReserveCol6))
        strBuilder.Append(",")
        strBuilder.Append(p(rowInsert.StrReserveCol7))
        strBuilder.Append(",")
        strBuilder.Append(p(rowInsert.StrReserveCol8))
        strBuilder.Append(",")
        ' Booleans are written as the literals 0 and 1.
        If rowInsert.bReserveCol9 = False Then
          strBuilder.Append(0)
        Else
          strBuilder.Append(1)
        End If
        strBuilder.Append(",")
        If rowInsert.bReserveCol10 = False Then
          strBuilder.Append(0)
        Else
          strBuilder.Append(1)
        End If
        ' No comma was appended after ReserveCol10, so both branches below supply the leading
        ' separator themselves.
        If rowInsert.dtReserveCol11 Is Nothing OrElse _
        rowInsert.dtReserveCol11.Trim = String.Empty OrElse _
          (IsDate(rowInsert.dtReserveCol11) AndAlso CDate(rowInsert.dtReserveCol11) = CDate("01/01/1900")) Then
          strBuilder.Append(",Null")
        Else
          strBuilder.Append(",")
          strBuilder.Append(p(rowInsert.dtReserveCol11))
        End If
        If rowInsert.dtReserveCol12 Is Nothing OrElse _
        rowInsert.dtReserveCol12.Trim = String.Empty OrElse _
          (IsDate(rowInsert.dtReserveCol12) AndAlso CDate(rowInsert.dtReserveCol12) = CDate("01/01/1900")) Then
          strBuilder.Append(",Null")
        Else
          strBuilder.Append(",")
          strBuilder.Append(p(rowInsert.dtReserveCol12))
        End If
        strBuilder.Append(",")
        ' Invariant culture keeps "." as the decimal mark. Under a comma-decimal culture, 2.5
        ' would otherwise render as "2,5" and add an extra value to the VALUES list.
        strBuilder.Append(rowInsert.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
        strBuilder.Append(",")
        strBuilder.Append(rowInsert.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
        strBuilder.Append(",")
        strBuilder.Append(p(rowInsert.StrReserveCol15))
        strBuilder.Append(",")
        ' IntCompany is the last column in both the column list and the values.
        strBuilder.Append(rowInsert.IntCompany)
        strBuilder.Append(");")
      Next
      ' The queue is emptied before the batch runs. Rows are therefore gone from this object
      ' whichever outcome follows and are not resent by a later Save.
      InsertList.Clear()
      objCommand.InsertCommand.CommandText = strBuilder.ToString
      strBuilder = Nothing
      ' For a batch of INSERTs, ExecuteNonQuery returns the total rows affected across all
      ' statements. Only -1 is treated as failure here.
      RecordsAffected = objCommand.InsertCommand.ExecuteNonQuery()
      If RecordsAffected = -1 Then
        objCommand.InsertCommand.CommandText = "ROLLBACK"
        objCommand.InsertCommand.ExecuteNonQuery()
        objCommand.Dispose()
        objDBSetting.CloseDB()
        Return "Problems writing to Database, Please contact your Administrator."
      Else
        objCommand.InsertCommand.CommandText = "COMMIT"
        objCommand.InsertCommand.ExecuteNonQuery()
        objCommand.Dispose()
        objDBSetting.CloseDB()
        Return "TR_OK"
      End If
    End If

    ' Reached only when nothing was queued.
    objDBSetting.CloseDB()
    Return "TR_OK"
  End Function

  ''' <summary>
  ''' Mirrors Save for modified rows. Each row becomes an UPDATE keyed on intShippingTermID, and the
  ''' same "TR_OK" or error-message result is returned.
  ''' </summary>
  Public Function Update() As String
    Dim objCommand As SqlClient.SqlDataAdapter
    Dim strBuilder As StringBuilder = New StringBuilder
    Dim I As Integer
    Dim rowModified As ShippingTermTable
    Dim RecordsAffected As Int32


    objDBSetting.OpenDB()


    If ModifiedList.Count > 0 Then

      objCommand = New SqlClient.SqlDataAdapter
      objCommand.InsertCommand = New SqlClient.SqlCommand
      objCommand.InsertCommand.Connection = objDBSetting.DBConnection
      objCommand.InsertCommand.CommandType = CommandType.Text
      objCommand.InsertCommand.CommandText = "BEGIN TRANSACTION"
      objCommand.InsertCommand.ExecuteNonQuery()

      For I = 0 To ModifiedList.Count - 1
        rowModified = CType(ModifiedList.Item(I), ShippingTermTable)
        ' The SET list covers code, description, status and ReserveCol1 to ReserveCol15.
        ' IntCompany is not included, so an update never changes a row's company.
        strBuilder.Append("UPDATE tbShippingTerm SET  ShippingTermCode=")
        strBuilder.Append(p(rowModified.strCode))
        strBuilder.Append(",ShippingTermDescription=")
        strBuilder.Append(p(rowModified.strDesc))
        strBuilder.Append(",StatusID=")
        strBuilder.Append(rowModified.intStatusID)

        strBuilder.Append(",ReserveCol1=")
        strBuilder.Append(p(rowModified.StrReserveCol1))
        strBuilder.Append(",ReserveCol2=")
        strBuilder.Append(p(rowModified.StrReserveCol2))
        strBuilder.Append(",ReserveCol3=")
        strBuilder.Append(p(rowModified.StrReserveCol3))
        strBuilder.Append(",ReserveCol4=")
        strBuilder.Append(p(rowModified.StrReserveCol4))
        strBuilder.Append(",ReserveCol5=")
        strBuilder.Append(p(rowModified.StrReserveCol5))
        strBuilder.Append(",ReserveCol6=")
        strBuilder.Append(p(rowModified.StrReserveCol6))
        strBuilder.Append(",ReserveCol7=")
        strBuilder.Append(p(rowModified.StrReserveCol7))
        strBuilder.Append(",ReserveCol8=")
        strBuilder.Append(p(rowModified.StrReserveCol8))
        strBuilder.Append(",ReserveCol9=")
        If rowModified.bReserveCol9 = False Then
          strBuilder.Append(0)
        Else
          strBuilder.Append(1)
        End If
        strBuilder.Append(",ReserveCol10=")
        If rowModified.bReserveCol10 = False Then
          strBuilder.Append(0)
        Else
          strBuilder.Append(1)
        End If
        If rowModified.dtReserveCol11 Is Nothing OrElse _
        rowModified.dtReserveCol11.Trim = String.Empty OrElse _
          (IsDate(rowModified.dtReserveCol11) AndAlso CDate(rowModified.dtReserveCol11) = CDate("01/01/1900")) Then
          strBuilder.Append(",ReserveCol11=NULL")
        Else
          strBuilder.Append(",ReserveCol11=")
          strBuilder.Append(p(rowModified.dtReserveCol11))
        End If
        If rowModified.dtReserveCol12 Is Nothing OrElse _
        rowModified.dtReserveCol12.Trim = String.Empty OrElse _
          (IsDate(rowModified.dtReserveCol12) AndAlso CDate(rowModified.dtReserveCol12) = CDate("01/01/1900")) Then
          strBuilder.Append(",ReserveCol12=NULL")
        Else
          strBuilder.Append(",ReserveCol12=")
          strBuilder.Append(p(rowModified.dtReserveCol12))
        End If
        strBuilder.Append(",ReserveCol13=")
        strBuilder.Append(rowModified.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
        strBuilder.Append(",ReserveCol14=")
        strBuilder.Append(rowModified.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
        strBuilder.Append(",ReserveCol15=")
        strBuilder.Append(p(rowModified.StrReserveCol15))

        ' An ID matching no row makes that statement affect 0 rows. The batch total is then not
        ' -1, so it still commits and reports "TR_OK".
        strBuilder.Append(" WHERE ShippingTermID=" & rowModified.intShippingTermID & ";")
      Next
      ' As in Save, the queue is cleared before execution regardless of the outcome.
      ModifiedList.Clear()
      objCommand.InsertCommand.CommandText = strBuilder.ToString
      strBuilder = Nothing
      RecordsAffected = objCommand.InsertCommand.ExecuteNonQuery()
      If RecordsAffected = -1 Then
        objCommand.InsertCommand.CommandText = "ROLLBACK"
        objCommand.InsertCommand.ExecuteNonQuery()
        objCommand.Dispose()
        objDBSetting.CloseDB()
        Return "Problems writing to Database, Please contact your Administrator."
      Else
        objCommand.InsertCommand.CommandText = "COMMIT"
        objCommand.InsertCommand.ExecuteNonQuery()
        objCommand.Dispose()
        objDBSetting.CloseDB()
        Return "TR_OK"
      End If

    End If
    objDBSetting.CloseDB()
    Return "TR_OK"
  End Function

  ''' <summary>
  ''' Marks one row as void by setting ShippingTermVoid to 1 rather than deleting it. The statement
  ''' runs alone, with no explicit transaction.
  ''' </summary>
  Public Function Void(ByVal ShippingTermID As Integer) As String
    Dim objCommand As SqlClient.SqlDataAdapter


    objCommand = New SqlClient.SqlDataAdapter
    objDBSetting.OpenDB()
    objCommand.InsertCommand = New SqlClient.SqlCommand
    objCommand.InsertCommand.Connection = objDBSetting.DBConnection
    objCommand.InsertCommand.CommandType = CommandType.Text
    ' The integer ID is concatenated directly into the WHERE clause. ShippingTermID 42 gives
    ' "UPDATE tbShippingTerm SET ShippingTermVoid = 1 WHERE ShippingTermID=42;".
    objCommand.InsertCommand.CommandText = "UPDATE tbShippingTerm SET ShippingTermVoid = 1 " & _
                                           "WHERE ShippingTermID=" & ShippingTermID & ";"

    Dim RecordsAffected As Int32
    RecordsAffected = objCommand.InsertCommand.ExecuteNonQuery()
    ' Any count other than -1 counts as success, including 0 when no row has that ID. Failure
    ' returns "TR_ERROR" rather than the message Save and Update use.
    If RecordsAffected <> -1 Then
      objCommand.Dispose()
      objDBSetting.CloseDB()
      Return "TR_OK"
    End If
    objCommand.Dispose()
    objDBSetting.CloseDB()
    Return "TR_ERROR"

  End Function


    ''' <summary>The value as an SQL string literal, quotes included.</summary>
    Private Shared Function p(ByVal value As Object) As String
        ' Used for every string field in Save and Update, so each such value reaches the SQL text
        ' in whatever form QuotedStr produces.
        Return QuotedStr(value)
    End Function

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        ''' <summary>
        ''' The constant only names the column. Void itself takes the integer ID value, not this
        ''' name.
        ''' </summary>
        Public Const RUN_NO As String = "shipping_term_id"
    End Class
End Class
