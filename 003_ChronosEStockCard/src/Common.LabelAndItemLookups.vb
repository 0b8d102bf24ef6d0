' Shared lookup helpers on the Common class read label layouts, PDA operations and print items,
' custom field definitions, item details, picture IDs, sequence numbers and the server clock from
' SQL Server. Most methods call DBSetting.OpenDB, build one SqlCommand, fill a DataSet or read a
' single value, then call CloseDB before returning, so the DBSetting connection is open only for
' the length of one call. Each filled DataSet names its table ("LabelActive", "Operation",
' "PrintItem" and so on), and callers find the table by that name. The overloads that take a raw
' SqlConnection leave opening and closing to the caller, or to an OpenConnection flag.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data
Imports System.math
Imports System.Collections.Generic
Imports System.Security.Cryptography

Partial Public Class Common

    ''' <summary>
    ''' Returns the company's IN_REPLABEL rows, sorted by LabelID, in a table named "LabelActive".
    ''' </summary>
    Public Overloads Shared Function LookupLabelActive(ByVal dbset As DBSetting, ByVal CompanyID As Integer) As DataSet
        dbset.OpenDB()

        Dim sqlda As New SqlDataAdapter
        Dim dsData As New DataSet

        sqlda.SelectCommand = New SqlCommand
        sqlda.SelectCommand.Connection = dbset.DBConnection
        sqlda.SelectCommand.CommandType = CommandType.Text
        ' Both halves of the WHERE test the same CompanyID value, so the result holds only that
        ' company's labels; CompanyID is an Integer, so it is pasted in as plain digits.
        sqlda.SelectCommand.CommandText = "SELECT * FROM IN_REPLABEL WHERE CompanyID = " & CompanyID & " OR (CompanyID = " & CompanyID & ") ORDER BY LabelID "


        sqlda.Fill(dsData, "LabelActive")

        dbset.CloseDB()
        dsData.Dispose()
        sqlda.Dispose()

        Return dsData
    End Function

    ''' <summary>
    ''' Counts the IN_REPLABEL rows that have a display name. Any exception is shown in a message
    ''' box and 0 is returned, so a result of 0 means either no such rows or a failed query.
    ''' </summary>
    Public Overloads Shared Function GetLabelDesignCount(ByVal dbset As DBSetting, ByVal CompanyID As Integer) As Integer


        Dim count As Integer = 0
        Try
            dbset.OpenDB()
            Using sqlcmd As New SqlCommand

                sqlcmd.Connection = dbset.DBConnection
                sqlcmd.CommandText = "SELECT COUNT(dispname) from IN_REPLABEL WHERE dispname IS NOT NULL"

                ' ExecuteScalar returns the single COUNT value, and CInt turns that Object into
                ' the Integer result.
                count = CInt(sqlcmd.ExecuteScalar)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs whether or not OpenDB or the query threw, so the connection is closed on both
            ' paths.
            dbset.CloseDB()
        End Try

        Return count
    End Function

    ''' <summary>
    ''' Returns every PDA_OPERATION row in a table named "Operation", sorted by orderseq and then by
    ''' Operation name when orderseq ties.
    ''' </summary>
    Public Overloads Shared Function LookupLabelOperation(ByVal dbset As DBSetting, ByVal CompanyID As Integer) As DataSet
        dbset.OpenDB()

        Dim sqlda As New SqlDataAdapter
        Dim dsData As New DataSet

        sqlda.SelectCommand = New SqlCommand
        sqlda.SelectCommand.Connection = dbset.DBConnection
        sqlda.SelectCommand.CommandType = CommandType.Text
        sqlda.SelectCommand.CommandText = "SELECT * FROM PDA_OPERATION ORDER BY orderseq,Operation"


        sqlda.Fill(dsData, "Operation")

        dbset.CloseDB()
        dsData.Dispose()
        sqlda.Dispose()

        Return dsData
    End Function

    ''' <summary>
    ''' Returns the PDA_PRINT rows for one operation in a table named "PrintItem". A Nothing
    ''' Operation throws on Trim.
    ''' </summary>
    Public Overloads Shared Function LookupLabelPrintItemByOperation(ByVal dbset As DBSetting, ByVal CompanyID As Integer, ByVal Operation As String) As DataSet
        dbset.OpenDB()

        Dim sqlda As New SqlDataAdapter
        Dim dsData As New DataSet

        sqlda.SelectCommand = New SqlCommand
        sqlda.SelectCommand.Connection = dbset.DBConnection
        sqlda.SelectCommand.CommandType = CommandType.Text
        ' A blank or whitespace-only operation returns a DataSet with no tables, not an empty
        ' "PrintItem" table, so callers must check Tables.Count. OpenDB has already run, so the
        ' connection is closed before this early return.
        If Operation.Trim = String.Empty Then
            dbset.CloseDB()
            Return dsData
        End If

        sqlda.SelectCommand.CommandText = "SELECT * FROM PDA_PRINT WHERE Operation = @Operation ORDER BY orderseq,ItemCode"
        sqlda.SelectCommand.Parameters.Add("@Operation", SqlDbType.NVarChar).Value = Operation


        sqlda.Fill(dsData, "PrintItem")

        dbset.CloseDB()
        dsData.Dispose()
        sqlda.Dispose()

        Return dsData
    End Function

    ''' <summary>
    ''' Returns the company's IN_REPLABEL rows whose dispname matches labelName, in a table named
    ''' "LabelReportFormatName". A Nothing labelName throws on Trim.
    ''' </summary>
    Public Overloads Shared Function LookupLabelFormatByLabelName(ByVal dbset As DBSetting, ByVal CompanyID As Integer, ByVal labelName As String) As DataSet
        dbset.OpenDB()

        Dim sqlda As New SqlDataAdapter
        Dim dsData As New DataSet

        sqlda.SelectCommand = New SqlCommand
        sqlda.SelectCommand.Connection = dbset.DBConnection
        sqlda.SelectCommand.CommandType = CommandType.Text
        ' As in LookupLabelPrintItemByOperation, a blank name returns a DataSet with no tables.
        If labelName.Trim = String.Empty Then
            dbset.CloseDB()
            Return dsData
        End If

        sqlda.SelectCommand.CommandText = "SELECT * FROM IN_REPLABEL WHERE dispname = @LabelName" & _
            " AND CompanyID = " & CompanyID & " ORDER BY labelid "
        ' The name is upper-cased and trimmed before the match, e.g. " box label " is sent as "BOX
        ' LABEL", so stored dispname values are expected in that form.
        sqlda.SelectCommand.Parameters.Add("@LabelName", SqlDbType.NVarChar).Value = labelName.ToUpper.Trim

        sqlda.Fill(dsData, "LabelReportFormatName")

        dbset.CloseDB()
        dsData.Dispose()
        sqlda.Dispose()

        Return dsData
    End Function

    ''' <summary>
    ''' Picks one of five queries for the Screen value and returns IN_CUSTOMFIELD rows, sorted by
    ''' Parameter, in a table named "CustomizeFieldLookup". Only these five values set a query; any
    ''' other enum value reaches Fill with no command text.
    ''' </summary>
    Public Overloads Shared Function LookupCustomizeFieldByName(ByVal dbset As DBSetting, ByVal Screen As CustomizeTable) As DataSet
        dbset.OpenDB()

        Dim sqlda As New SqlDataAdapter
        Dim dsData As New DataSet

        sqlda.SelectCommand = New SqlCommand
        sqlda.SelectCommand.Connection = dbset.DBConnection
        sqlda.SelectCommand.CommandType = CommandType.Text
        If Screen = CustomizeTable.IN_MAIN Then
            ' The IN_MAIN, OUT_R and OUT_L branches select the fields whose TableID belongs to the
            ' IN_CUSTOMTABLENAME row with that name.
            sqlda.SelectCommand.CommandText = "SELECT IN_CUSTOMFIELD.* FROM IN_CUSTOMFIELD INNER JOIN " & _
                                    "IN_CUSTOMTABLENAME ON IN_CUSTOMFIELD.TableID = IN_CUSTOMTABLENAME.TableID WHERE IN_CUSTOMTABLENAME.TableName = 'IN_MAIN' order by Parameter"
        ElseIf Screen = CustomizeTable.OUT_R Then
            sqlda.SelectCommand.CommandText = "SELECT IN_CUSTOMFIELD.* FROM IN_CUSTOMFIELD INNER JOIN " & _
                                    "IN_CUSTOMTABLENAME ON IN_CUSTOMFIELD.TableID = IN_CUSTOMTABLENAME.TableID WHERE IN_CUSTOMTABLENAME.TableName = 'OUT_R' order by Parameter"
        ElseIf Screen = CustomizeTable.OUT_L Then
            sqlda.SelectCommand.CommandText = "SELECT IN_CUSTOMFIELD.* FROM IN_CUSTOMFIELD INNER JOIN " & _
                                    "IN_CUSTOMTABLENAME ON IN_CUSTOMFIELD.TableID = IN_CUSTOMTABLENAME.TableID WHERE IN_CUSTOMTABLENAME.TableName = 'OUT_L' order by Parameter"
        ElseIf Screen = CustomizeTable.OUT_L_EXCLUDELIST Then
            ' The two exclude-list branches skip the table-name join and select every field whose
            ' matching flag column is 1, whatever table the field belongs to.
            sqlda.SelectCommand.CommandText = "SELECT IN_CUSTOMFIELD.* FROM IN_CUSTOMFIELD WHERE IN_CUSTOMFIELD.OUT_L_EXCLUDELIST = 1 order by Parameter"
        ElseIf Screen = CustomizeTable.OUT_R_EXCLUDELIST Then
            sqlda.SelectCommand.CommandText = "SELECT IN_CUSTOMFIELD.* FROM IN_CUSTOMFIELD WHERE IN_CUSTOMFIELD.OUT_R_EXCLUDELIST = 1 order by Parameter"
        End If

        sqlda.Fill(dsData, "CustomizeFieldLookup")

        dbset.CloseDB()
        dsData.Dispose()
        sqlda.Dispose()

        Return dsData
    End Function

    '******************************************************************************************************************
    '** 	LookupIN 
    '** Get Specific IN_ICTRN Fields
    '** list of result Fields 
    '** ****************************************************************************************************************
    Public Overloads Shared Function LookupINField(ByRef sqlconn As SqlConnection, ByVal CompanyID As Integer, Optional ByVal FrmSetup As Boolean = False, _
                                                   Optional ByVal FilterOnlyForAdvancedSearch As Boolean = False, _
                                                   Optional ByVal OpenConnection As Boolean = True) As DataSet
        ' sqlconn is passed ByRef. With OpenConnection True, it is opened only if not already
        ' open, but it is closed afterwards either way, so a caller that passes an open connection
        ' gets it back closed. With OpenConnection False, the caller must pass an open connection
        ' and keeps ownership of it.
        Dim sqlda As SqlDataAdapter
        Dim dsData As DataSet
        If OpenConnection Then
            If sqlconn.State <> ConnectionState.Open Then
                sqlconn.Open()
            End If
        End If


        sqlda = New SqlDataAdapter
        dsData = New DataSet

        sqlda.SelectCommand = New SqlCommand
        sqlda.SelectCommand.Connection = sqlconn
        sqlda.SelectCommand.CommandType = CommandType.Text
        ' The advanced-search filter is added only when FrmSetup is False and
        ' FilterOnlyForAdvancedSearch is True. For example, CompanyID 3 gives "...WHERE CompanyID
        ' = 3 AND FIELDDB = 1 AND (AdvanceSearch=1) ORDER BY PARAMETER ". With FrmSetup True the
        ' flag is ignored.
        Dim CustomizeFilterOnlyForAdvancedSearch As String = "(AdvanceSearch=1)"
        If FrmSetup = False Then
            sqlda.SelectCommand.CommandText = "SELECT * FROM vewCustomField WHERE CompanyID = " & CompanyID & _
                                               " AND FIELDDB = 1"
            If FilterOnlyForAdvancedSearch Then
                sqlda.SelectCommand.CommandText += " AND " & CustomizeFilterOnlyForAdvancedSearch
            End If
            sqlda.SelectCommand.CommandText += " ORDER BY PARAMETER "
        Else
            sqlda.SelectCommand.CommandText = "SELECT * FROM vewCustomField WHERE CompanyID = " & CompanyID & _
                                                 " AND FIELDDB = 1 "
            sqlda.SelectCommand.CommandText += " ORDER BY PARAMETER "
        End If
        ' Callers read the result through the "CustomizeInTable" table name.
        sqlda.Fill(dsData, "CustomizeInTable")
        If OpenConnection Then
            sqlconn.Close()
        End If
        dsData.Dispose()
        sqlda.Dispose()

        Return dsData
    End Function

    '******************************************************************************************************************
    '** 	LookupOUT
    '** Get Specific IN_ICTRN OutField
    '** list of result Fields 
    '** ****************************************************************************************************************
    Public Overloads Shared Function LookupOUTField(ByRef sqlconn As SqlConnection, ByVal CompanyID As Integer, Optional ByVal FrmSetup As Boolean = False, Optional ByVal OpenConnection As Boolean = True) As DataSet

        ' Unlike LookupINField, Open is called without checking State, so with OpenConnection True
        ' the connection must be closed on entry; SqlConnection.Open throws if it is already open.
        If OpenConnection Then
            sqlconn.Open()
        End If

        Dim sqlcmd As SqlCommand
        Dim sqlda As New SqlDataAdapter
        Dim dsData As New DataSet

        sqlcmd = New SqlCommand
        ' CompanyID goes in as a typed parameter, and both query texts below use it.
        sqlcmd.Parameters.Add("CompanyID", SqlDbType.Int).Value = CompanyID
        sqlcmd.Connection = sqlconn
        sqlcmd.CommandType = CommandType.Text


        ' Outside setup, only fields marked fieldforreport=1 are returned; in setup, every custom
        ' OUT field of the company is returned.
        If FrmSetup = False Then
            sqlcmd.CommandText = "SELECT * FROM vewCustomOUTField WHERE CompanyID = @CompanyID AND fieldforreport=1 ORDER BY parameter"
        Else
            sqlcmd.CommandText = "SELECT * FROM vewCustomOUTField WHERE CompanyID = @CompanyID  ORDER BY parameter"
        End If
        sqlda.SelectCommand = sqlcmd

        ' Callers read the result through the "CustomizeOutTable" table name.
        sqlda.Fill(dsData, "CustomizeOutTable")
        If OpenConnection Then
            sqlconn.Close()
        End If
        dsData.Dispose()
        sqlda.Dispose()
        Return dsData

    End Function


    '******************************************************************************************************************
    '** 	GetSeqByName
    '** Get Seq from IN_SEQUENCE
    '** Seq
    '** ****************************************************************************************************************
    Public Overloads Shared Function GetSeqByName(ByVal dbset As DBSetting, ByVal SeqName As String, ByVal CompanyID As Integer, Optional ByVal MatchSeqName As String = Nothing) As String
        ' Gets the next number of a named sequence, by one of three paths. Any SeqName other than
        ' "N/A" calls sp_GetNextSequence. "N/A" with no MatchSeqName returns the text "N/A" with
        ' no database call. "N/A" with a MatchSeqName calls sp_GetNextConnectionSequence. The
        ' connection is opened on every path, even the one that makes no call.
        dbset.OpenDB()

        Dim sqlcmd As SqlCommand = Nothing
        Dim RetVal As String = String.Empty

        If SeqName <> "N/A" Then
            sqlcmd = New SqlCommand("sp_GetNextSequence", dbset.DBConnection)
            sqlcmd.CommandType = Data.CommandType.StoredProcedure
            sqlcmd.Parameters.Add("@SeqName", SqlDbType.VarChar, 100)
            sqlcmd.Parameters("@SeqName").Value = SeqName
            sqlcmd.Parameters.Add("@CompanyID", SqlDbType.Int)
            sqlcmd.Parameters("@CompanyID").Value = CompanyID
            sqlcmd.Parameters.Add("@Seq", SqlDbType.Int)
            sqlcmd.Parameters("@Seq").Direction = ParameterDirection.Output

            sqlcmd.ExecuteNonQuery()
            ' The Integer output comes back as an Object. Option Strict Off lets it convert to the
            ' String result implicitly, e.g. 42 becomes "42".
            RetVal = sqlcmd.Parameters("@seq").Value
        Else
            ' Nothing and whitespace-only values both count as no match name, so both return
            ' "N/A".
            If MatchSeqName Is Nothing OrElse MatchSeqName.Trim = String.Empty Then
                RetVal = "N/A"
            Else
                sqlcmd = New SqlCommand("sp_GetNextConnectionSequence", dbset.DBConnection)
                sqlcmd.CommandType = Data.CommandType.StoredProcedure
                sqlcmd.Parameters.Add("@MatchSeqName", SqlDbType.VarChar, 100)
                sqlcmd.Parameters("@MatchSeqName").Value = MatchSeqName
                sqlcmd.Parameters.Add("@CompanyID", SqlDbType.Int)
                sqlcmd.Parameters("@CompanyID").Value = CompanyID
                sqlcmd.Parameters.Add("@ConnectionSeqName", SqlDbType.VarChar, 100)
                sqlcmd.Parameters("@ConnectionSeqName").Direction = ParameterDirection.Output
                sqlcmd.Parameters.Add("@Seq", SqlDbType.Int)
                sqlcmd.Parameters("@Seq").Direction = ParameterDirection.Output

                sqlcmd.ExecuteNonQuery()
                ' Of the two output parameters, only @Seq is read into the result.
                RetVal = sqlcmd.Parameters("@Seq").Value
            End If
        End If


        dbset.CloseDB()
        ' sqlcmd is still Nothing on the plain "N/A" path, because no command was built there.
        If sqlcmd IsNot Nothing Then
            sqlcmd.Dispose()
        End If
        Return RetVal
    End Function

    '** Get Seq from IN_SEQUENCE
    '** Seq
    '** ****************************************************************************************************************
    Public Overloads Shared Function GetSeqByName(ByVal dbset As SqlConnection, ByVal SeqName As String, ByVal CompanyID As Integer, Optional ByVal MatchSeqName As String = Nothing) As String
        ' Same three paths as the DBSetting overload, but the connection is never opened or closed
        ' here. The caller must pass an open connection and close it afterwards, which lets
        ' several sequence calls share one connection.
        Dim sqlcmd As SqlCommand = Nothing
        Dim RetVal As String = String.Empty

        If SeqName <> "N/A" Then
            sqlcmd = New SqlCommand("sp_GetNextSequence", dbset)
            sqlcmd.CommandType = Data.CommandType.StoredProcedure
            sqlcmd.Parameters.Add("@SeqName", SqlDbType.VarChar, 100)
            sqlcmd.Parameters("@SeqName").Value = SeqName
            sqlcmd.Parameters.Add("@CompanyID", SqlDbType.Int)
            sqlcmd.Parameters("@CompanyID").Value = CompanyID
            sqlcmd.Parameters.Add("@Seq", SqlDbType.Int)
            sqlcmd.Parameters("@Seq").Direction = ParameterDirection.Output

            sqlcmd.ExecuteNonQuery()
            RetVal = sqlcmd.Parameters("@seq").Value
        Else
            If MatchSeqName Is Nothing OrElse MatchSeqName.Trim = String.Empty Then
                RetVal = "N/A"
            Else
                sqlcmd = New SqlCommand("sp_GetNextConnectionSequence", dbset)
                sqlcmd.CommandType = Data.CommandType.StoredProcedure
                sqlcmd.Parameters.Add("@MatchSeqName", SqlDbType.VarChar, 100)
                sqlcmd.Parameters("@MatchSeqName").Value = MatchSeqName
                sqlcmd.Parameters.Add("@CompanyID", SqlDbType.Int)
                sqlcmd.Parameters("@CompanyID").Value = CompanyID
                sqlcmd.Parameters.Add("@ConnectionSeqName", SqlDbType.VarChar, 100)
                sqlcmd.Parameters("@ConnectionSeqName").Direction = ParameterDirection.Output
                sqlcmd.Parameters.Add("@Seq", SqlDbType.Int)
                sqlcmd.Parameters("@Seq").Direction = ParameterDirection.Output

                sqlcmd.ExecuteNonQuery()
                RetVal = sqlcmd.Parameters("@Seq").Value
            End If
        End If

        If sqlcmd IsNot Nothing Then
            sqlcmd.Dispose()
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Returns the item's detail rows from vewitemsst with a UNION of its SOP custom fields. The
    ''' custom fields are read from in_ictrn_c and named through in_soptemp, with 0 for the three
    ''' flag columns. UNION needs both SELECTs to have the same number of columns, takes the
    ''' result's column names from the view, and drops duplicate rows. ORDER BY Parameter sorts the
    ''' combined result.
    ''' </summary>
    Public Shared Function LookupItemDetail(ByRef dbset As DBSetting, ByVal ItemID As Integer) As DataSet
        dbset.OpenDB()
        Dim sqlda As SqlDataAdapter = New SqlDataAdapter
        Dim dsData As DataSet = New DataSet

        sqlda.SelectCommand = New SqlCommand
        sqlda.SelectCommand.Connection = dbset.DBConnection
        sqlda.SelectCommand.CommandType = CommandType.Text

        sqlda.SelectCommand.CommandText = "SELECT * FROM vewitemsst WHERE itemid=" & CStr(ItemID) & _
                                           " UNION SELECT f.custfield AS 'fields', e.data AS 'data',0 AS 'showindetail' " & _
                                           " ,0 AS 'tabledb',0 AS 'showinAttribute' FROM in_ictrn_c AS e RIGHT JOIN in_soptemp AS f ON e.sopcustfield = f.custfieldid  WHERE sopcustfield > 0 " & _
                                           " AND e.itemid=" & ItemID & " ORDER BY Parameter"

        ' Fill is given no table name, so the single result table is named "Table".
        sqlda.Fill(dsData)
        sqlda.Dispose()
        dbset.CloseDB()

        Return dsData
    End Function


    ''' <summary>
    ''' Returns the picture ID of the item with this code in the company, or -1 when no item matches
    ''' or its Pictureid is NULL. Only the first row in ITEMCODE order is read. GetInt64 needs a
    ''' bigint column, and any other column type throws.
    ''' </summary>
    Public Shared Function LookupItemPictureID(ByRef dbset As DBSetting, ByVal ItemCode As String, ByVal CompanyID As Integer) As Int64
        Dim value As Int64 = -1
        Dim dr As SqlDataReader = Nothing
        Dim sqlcmd As New SqlCommand

        dbset.OpenDB()
        sqlcmd.CommandType = CommandType.Text
        sqlcmd.Connection = dbset.DBConnection
        sqlcmd.CommandText = "SELECT Pictureid FROM IN_ITEM WHERE IN_ITEM.companyid = " & CompanyID & _
                           " AND (ItemCode = @ItemCode" & _
                           " ) ORDER BY IN_ITEM.ITEMCODE "
        ' A Nothing ItemCode is sent as an empty string, so it matches no item instead of failing.
        sqlcmd.Parameters.Add("@ItemCode", SqlDbType.NVarChar).Value = If(ItemCode, String.Empty)

        dr = sqlcmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            If Not dr.IsDBNull(0) Then
                value = dr.GetInt64(0)
            End If
        End If
        dbset.CloseDB()
        dr = Nothing
        sqlcmd.Dispose()

        Return value
    End Function

    ''' <summary>
    ''' Finds the item through IN_SERIALNO by joining on ITEMCODE, then applies the same first-row,
    ''' NULL and -1 rules as LookupItemPictureID.
    ''' </summary>
    Public Shared Function LookupSerialNoItemPictureID(ByRef dbset As DBSetting, ByVal SerialNo As String, ByVal CompanyID As Integer) As Int64
        Dim value As Int64 = -1
        Dim dr As SqlDataReader = Nothing
        Dim sqlcmd As New SqlCommand

        dbset.OpenDB()
        sqlcmd.CommandType = CommandType.Text
        sqlcmd.Connection = dbset.DBConnection
        sqlcmd.CommandText = "SELECT IN_item.Pictureid FROM IN_SERIALNO INNER JOIN IN_ITEM ON IN_SERIALNO.ITEMCODE = IN_ITEM.ITEMCODE WHERE IN_ITEM.companyid = " & CompanyID & _
                           " AND IN_SERIALNO.SERIALNO = @SerialNo ORDER BY IN_ITEM.ITEMCODE "
        sqlcmd.Parameters.Add("@SerialNo", SqlDbType.NVarChar).Value = If(SerialNo, String.Empty)

        dr = sqlcmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            If Not dr.IsDBNull(0) Then
                value = dr.GetInt64(0)
            End If
        End If
        dbset.CloseDB()
        dr = Nothing
        sqlcmd.Dispose()

        Return value
    End Function

    ''' <summary>
    ''' Returns the vewItemSST rows for one item code in the company, in a table named "Table".
    ''' </summary>
    Public Shared Function LookupItemDetailByItemCode(ByRef dbset As DBSetting, ByVal ItemCode As String, ByVal CompanyID As Integer) As DataSet
        dbset.OpenDB()
        Dim sqlda As SqlDataAdapter = New SqlDataAdapter
        Dim dsData As DataSet = New DataSet

        sqlda.SelectCommand = New SqlCommand
        sqlda.SelectCommand.Connection = dbset.DBConnection
        sqlda.SelectCommand.CommandType = CommandType.Text

        sqlda.SelectCommand.CommandText = "SELECT * FROM vewItemSST WHERE companyid = " & CompanyID & _
                                           " AND (ItemCode = @ItemCode" & _
                                          " ) ORDER BY " & usercontext.CurrentContext.ItemSortOrder
        sqlda.SelectCommand.Parameters.Add("@ItemCode", SqlDbType.NVarChar).Value = If(ItemCode, String.Empty)

        sqlda.Fill(dsData)
        sqlda.Dispose()
        dbset.CloseDB()

        Return dsData
    End Function

    ''' <summary>
    ''' Finds in-stock serialized items: a row matches when SerialNo equals any of its four serial
    ''' columns and that same slot's balance is at least 1. For example, a row with serialno3 = "S1"
    ''' and balance3 = 1 matches "S1", but with balance3 = 0 it does not, even if balance is 5.
    ''' </summary>
    Public Shared Function LookupItemBySerialNo(ByRef dbset As DBSetting, ByVal SerialNo As String, ByVal CompanyID As Integer) As DataSet
        dbset.OpenDB()
        Dim sqlda As SqlDataAdapter = New SqlDataAdapter
        Dim dsData As DataSet = New DataSet

        sqlda.SelectCommand = New SqlCommand
        sqlda.SelectCommand.Connection = dbset.DBConnection
        sqlda.SelectCommand.CommandType = CommandType.Text

        sqlda.SelectCommand.CommandText = "SELECT * FROM vewItemSerialNoSST WHERE ( " & _
                                                "(@SerialNo = serialno and balance>=1) " & _
                                                "OR (@SerialNo = serialno2 and balance2>=1) " & _
                                                "OR (@SerialNo = serialno3 and balance3>=1) " & _
                                                "OR (@SerialNo = serialno4 and balance4>=1) " & _
                                                ") AND companyid = " & CompanyID & _
                                          " ORDER BY CODE"
        sqlda.SelectCommand.Parameters.Add("@SerialNo", SqlDbType.NVarChar).Value = If(SerialNo, String.Empty)
        sqlda.Fill(dsData)
        sqlda.Dispose()
        dbset.CloseDB()

        Return dsData
    End Function


    ''' <summary>
    ''' Returns the database server's current GETDATE() value, so callers get the server's clock and
    ''' not the client's. If no row or a NULL comes back, it falls back to the client's Today, which
    ''' has no time part.
    ''' </summary>
    Public Overloads Shared Function GetServerDate(ByRef dbSet As DBSetting) As Date
        Dim sqlcmd As New SqlCommand
        dbSet.OpenDB()
        sqlcmd.CommandType = CommandType.Text
        sqlcmd.Connection = dbSet.DBConnection
        sqlcmd.CommandText = "SELECT GETDATE()"
        Dim dr As SqlDataReader = sqlcmd.ExecuteReader
        ' Read runs before HasRows is checked. GETDATE() always returns one row, so the fallback
        ' branch covers only an unexpected empty or NULL result.
        dr.Read()
        If dr.HasRows AndAlso Not dr.IsDBNull(0) Then
            GetServerDate = dr.GetDateTime(0)
        Else
            GetServerDate = Today
        End If
        dr.Close()
        dbSet.CloseDB()
        sqlcmd.Dispose()
    End Function
End Class
