' Reads and writes stock-take records on SQL Server. Query methods build SELECT text in a
' StringBuilder, fill a DataSet through a SqlDataAdapter and show any error in a message box.
' Save, Update, Void and Close each send one batch that starts with BEGIN TRANSACTION, then commit
' or roll back depending on the number of affected rows. A new or rewritten take is staged in
' memory first: AddMasterRow and AddDetailRow append structures to two lists that Save and Update
' read, and ClearAllRow empties both, so the expected order is add, save, clear. Save and Update
' also count the detail lines per item code and UOM and store those counts beside the lines. A
' write that throws goes through RollbackOpenTransaction before the connection is closed.
Option Explicit On
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient

Public Class clsStockTake
    ''' <summary>
    ''' One stock-take line as Save and Update write it to ims_stocktake_detail, with the recorded
    ''' serial, item, quantity and UOM beside the verified ones. Most string members are read with
    ''' ToString or Trim and no Nothing check, so each must be set, at least to an empty string,
    ''' before the row is staged. An empty string becomes NULL in the SQL.
    ''' </summary>
    Public Structure StockTakeDetailTable 'Item Table
        ''' <summary>
        ''' Written as a bare number, so an unset value is stored as 0 rather than NULL. The code
        ''' does not copy the header's number into the line, so the caller must set it.
        ''' </summary>
        Dim intTxnNo As Integer
        Dim strLocationCode As String
        Dim strSerialNo As String
        Dim strItemCode As String
        Dim strItemDesc As String
        Dim dblQty As Double
        Dim strUOM As String
        Dim strVerifySerialNo As String
        Dim strVerifyItemCode As String
        Dim strVerifyItemDesc As String
        ''' <summary>
        ''' Declared as String but appended to the SQL without quotes, so it must hold numeric text.
        ''' When it is empty it is written as NULL.
        ''' </summary>
        Dim dblVerifyQty As String
        Dim strVerifyUOM As String
        ''' <summary>
        ''' An Integer despite its prefix. It is written as a bare number, so an unset value is
        ''' stored as 0.
        ''' </summary>
        Dim strItemStatusID As Integer
        Dim strItemRemark As String
        Dim strAdjustUserID As String
        Dim strAdjustDatetime As String
        Dim intCompanyID As Integer
    End Structure

    ''' <summary>
    ''' Header of one stock take. Save inserts the creator fields, remark, status, company and all
    ''' fifteen reserve columns. Update and Close overwrite only the update user and time, remark
    ''' and status. Void overwrites the void user and time, remark and status. In all three UPDATE
    ''' statements, intTxnNo together with intCompanyID picks the row.
    ''' </summary>
    Public Structure StockTakeTable
        Dim intTxnNo As Integer
        Dim strCreatorUserID As String
        ''' <summary>
        ''' Appended without quotes, both to the Save header insert and to every count row of Save
        ''' and Update. The caller must therefore supply it as a complete SQL value, for example an
        ''' already quoted literal.
        ''' </summary>
        Dim strCreatorDatetime As String
        Dim strUpdateUserID As String
        Dim strUpdateDatetime As String
        Dim strVoidUserID As String
        Dim strVoidDatetime As String
        Dim strRemark As String
        Dim intCompanyID As Integer
        ''' <summary>
        ''' Save writes this as a bare number, while Update, Void and Close place it inside quotes.
        ''' </summary>
        Dim strTxnStatusID As Integer
        Dim StrReserveCol1 As String
        Dim StrReserveCol2 As String
        Dim StrReserveCol3 As String
        Dim StrReserveCol4 As String
        Dim StrReserveCol5 As String
        Dim StrReserveCol6 As String
        Dim StrReserveCol7 As String
        Dim StrReserveCol8 As String
        ''' <summary>
        ''' Save writes this as 1 or 0 and never as NULL.
        ''' </summary>
        Dim bReserveCol9 As Boolean
        Dim bReserveCol10 As Boolean
        ''' <summary>
        ''' Save stores this as NULL when it equals the literal tested there. Any other value is
        ''' formatted with formatDateTimeInsert and quoted.
        ''' </summary>
        Dim dtReserveCol11 As Date
        Dim dtReserveCol12 As Date
        Dim dblReserveCol13 As Double
        Dim dblReserveCol14 As Double
        Dim strReserveCol15 As String
    End Structure

    ''' <summary>
    ''' These fields are shared by most query and write methods. Each query method replaces the
    ''' adapter, dataset and builder at its start, so a DataSet returned earlier stays with its
    ''' caller while the field moves on. The write methods replace only the builder, then set
    ''' InsertCommand on whatever adapter the field holds at that time.
    ''' </summary>
    Dim itmdt_stocktake As DataSet   'item table
    Dim itmDA_stocktake As New SqlDataAdapter
    Dim itmSQL_stocktake As StringBuilder
    ''' <summary>
    ''' Header rows staged by AddMasterRow. Save reads only the first one. Update, Void and Close
    ''' ignore this list and take their header as an argument.
    ''' </summary>
    Private StructureMaster As New ArrayList
    ''' <summary>
    ''' Detail rows staged by AddDetailRow, read in insertion order by both Save and Update. Nothing
    ''' here empties the list after a write, so its rows stay until ClearAllRow is called and would
    ''' be written again by the next Save or Update.
    ''' </summary>
    Private StructureDetail As New ArrayList
    Const strTxnStatus_NoModification = "No Modification"
    Const strTxnStatus_Modified = "Modified"
    Const strTxnStatus_Adjusted = "Adjusted"
    Const strScareDistanceMoveUnder = "500"


    ''' <summary>
    ''' Returns the im_item_balance_info rows of one company, kept only where the item code appears
    ''' in imv_item_described with a status whose classification is Snapshot or whose description is
    ''' Defect. whereclause is added after AND and orderField after ORDER BY exactly as given, so
    ''' both may refer to the alias im. No OpenDB is called, because SqlDataAdapter.Fill opens a
    ''' closed connection itself and closes it again afterwards. On error a message box is shown and
    ''' the returned DataSet has no im_item_balance_info table.
    ''' </summary>
    Public Function Get_Stock_Info(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal whereclause As String = "", Optional ByVal orderField As String = "") As DataSet
        Try
            itmDA_stocktake = New SqlDataAdapter
            itmdt_stocktake = New DataSet
            itmSQL_stocktake = New StringBuilder

            '-------------------------------------------------------------
            ' Setup the Sql string
            '-------------------------------------------------------------
            itmSQL_stocktake.Append("SELECT  * ")
            itmSQL_stocktake.Append("FROM    im_item_balance_info im ")
            itmSQL_stocktake.Append("INNER JOIN (SELECT  a.strItemcode FROM [imv_item_described] a INNER JOIN im_item_status_type b ON a.strItemStatusID = b.strItemStatusID AND a.intCompanyID = b.intCompanyID ")
            ' LIKE without a wildcard matches the whole text, so these two tests act much like
            ' equality under the column collation.
            itmSQL_stocktake.Append("            WHERE   b.strClassification LIKE 'Snapshot' OR b.strItemStatusDesc LIKE 'Defect') tmp ON tmp.strItemCode = im.strItemCode ")
            itmSQL_stocktake.Append("WHERE   im.intCompanyID = ")
            itmSQL_stocktake.Append(company_id)

            ' whereclause must not be Nothing, because Trim is called on it directly. The Optional
            ' default is an empty string, which adds nothing.
            If whereclause.Trim() <> String.Empty Then
                itmSQL_stocktake.Append(" AND ")
                itmSQL_stocktake.Append(whereclause)
            End If

            If orderField.Trim <> String.Empty Then
                itmSQL_stocktake.Append(" ORDER BY ")
                itmSQL_stocktake.Append(orderField)
            End If


            itmSQL_stocktake.Append(";")
            itmDA_stocktake.SelectCommand = New SqlCommand()
            itmDA_stocktake.SelectCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.SelectCommand.CommandText = itmSQL_stocktake.ToString
            itmDA_stocktake.Fill(itmdt_stocktake, "im_item_balance_info")
            itmDA_stocktake.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return itmdt_stocktake
    End Function
    ''' <summary>
    ''' To get those empty rack of warehouse
    ''' </summary>
    Public Function Get_Loc_Info(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal whereclause As String = "", Optional ByVal orderField As String = "", Optional ByVal RowLimit As String = "", Optional ByVal bRandom As Boolean = False, Optional ByVal bEmptyRack As Boolean = True) As DataSet
        ' Returns the snapshot, mobile, non-fixed-link locations of one company, each with a
        ' constant extra column IsSelected set to 0. The locations come from im_location joined to
        ' im_account_location on location and company. RowLimit, bRandom and orderField shape the
        ' result, and bEmptyRack controls the imv_Loc_Qty filter. Like Get_Stock_Info, it leaves
        ' opening and closing the connection to Fill.
        Try
            itmDA_stocktake = New SqlDataAdapter
            itmdt_stocktake = New DataSet
            itmSQL_stocktake = New StringBuilder

            '-------------------------------------------------------------
            ' Setup the Sql string
            '-------------------------------------------------------------
            itmSQL_stocktake.Append("SELECT ")

            ' RowLimit is pasted after TOP as text, so it must be a number, and an empty string
            ' leaves the row count open. For example, RowLimit "5" gives SELECT TOP 5 *,0 AS
            ' [IsSelected].
            If RowLimit <> "" Then
                itmSQL_stocktake.Append("TOP ")
                itmSQL_stocktake.Append(RowLimit)
            End If

            ' The leading space is needed because TOP and its count are appended with no trailing
            ' space.
            itmSQL_stocktake.Append(" *,0 AS [IsSelected] ")
            itmSQL_stocktake.Append("FROM    (SELECT  mil.strLocationCode, mil.intCompanyID ")
            itmSQL_stocktake.Append("         FROM    im_account_location mal INNER JOIN im_location mil ")
            itmSQL_stocktake.Append("                 ON mal.strLocationID = mil.strLocationID AND mal.intCompanyID = mil.intCompanyID ")
            itmSQL_stocktake.Append("         WHERE    mil.blnSnapshot = 1 AND mil.blnMobile = 1 AND mil.blnFixedLinkData = 0 ) AS x ")
            itmSQL_stocktake.Append("WHERE  x.intCompanyID = ")
            itmSQL_stocktake.Append(company_id)

            ' When bEmptyRack is False, locations whose code appears in imv_Loc_Qty for the same
            ' company are left out. Both branches add the same condition, placed after the
            ' caller's clause when there is one. With the default True no such filter is applied.
            If whereclause.Trim() <> String.Empty Then
                itmSQL_stocktake.Append(" AND ")
                itmSQL_stocktake.Append(whereclause)

                If Not bEmptyRack Then
                    itmSQL_stocktake.Append(" AND x.strLocationCode NOT IN (SELECT strLocationCode FROM dbo.imv_Loc_Qty WHERE intCompanyID = x.intCompanyID)")
                End If
            ElseIf Not bEmptyRack Then
                itmSQL_stocktake.Append(" AND x.strLocationCode NOT IN (SELECT strLocationCode FROM dbo.imv_Loc_Qty WHERE intCompanyID = x.intCompanyID)")
            End If
            ' NEWID() gives every row a fresh GUID as its sort key, so together with a TOP limit
            ' the rows picked differ from call to call. orderField then follows after a comma as a
            ' second key: bRandom True with orderField strLocationCode gives ORDER BY NEWID() ,
            ' strLocationCode.
            If bRandom Then
                itmSQL_stocktake.Append(" ORDER BY NEWID() ")
            End If
            If orderField.Trim <> String.Empty Then
                itmSQL_stocktake.Append(If(bRandom, ", ", " ORDER BY "))
                itmSQL_stocktake.Append(orderField)
            End If

            itmSQL_stocktake.Append(";")
            itmDA_stocktake.SelectCommand = New SqlCommand()
            itmDA_stocktake.SelectCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.SelectCommand.CommandText = itmSQL_stocktake.ToString
            itmDA_stocktake.Fill(itmdt_stocktake, "im_location")
            itmDA_stocktake.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return itmdt_stocktake
    End Function

    ''' <summary>
    ''' Reads ims_stocktake headers. A non-blank sqlfilter is run as the complete statement, and
    ''' then company_id and rowLimit are ignored. Otherwise it selects every header of the company,
    ''' capped by TOP rowLimit when rowLimit is not 0. It uses local objects instead of the shared
    ''' fields, opens the connection through OpenDB and closes it through CloseDB on both the
    ''' success and the error path.
    ''' </summary>
    Public Function Get_StockTakeNo(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal sqlfilter As String = "", Optional ByVal rowLimit As Integer = 0) As DataSet
        ' Declared outside the Try so the same DataSet is returned from both paths; it is empty
        ' when the query fails.
        Dim rstkDS_StockTake = New DataSet
        Try
            Dim rstkDA_StockTake As New SqlDataAdapter
            rstkDA_StockTake = New SqlDataAdapter
            rstkDS_StockTake = New DataSet

            Dim strsql As String = String.Empty
            ' Nothing and all-blank filters are both treated as no filter, because the Nothing
            ' test runs before Trim.
            If Not sqlfilter Is Nothing AndAlso sqlfilter.Trim <> String.Empty Then
                strsql = sqlfilter
            Else
                Dim rstkSQL_StockTake As New StringBuilder

                rstkSQL_StockTake.Append("SELECT  ")
                If rowLimit <> 0 Then
                    rstkSQL_StockTake.Append("TOP ")
                    rstkSQL_StockTake.Append(rowLimit)
                End If
                ' The leading space separates the optional TOP count from the star.
                rstkSQL_StockTake.Append(" * FROM dbo.ims_stocktake WHERE intCompanyID = ")
                rstkSQL_StockTake.Append(company_id)
                rstkSQL_StockTake.Append(";")
                strsql = rstkSQL_StockTake.ToString()
            End If
            dbconn.OpenDB()
            rstkDA_StockTake.SelectCommand = New SqlCommand()
            rstkDA_StockTake.SelectCommand.Connection = dbconn.DBConnection
            rstkDA_StockTake.SelectCommand.CommandText = strsql
            rstkDA_StockTake.Fill(rstkDS_StockTake, "ims_stocktake")
            rstkDA_StockTake.Dispose()
            dbconn.CloseDB()
        Catch ex As Exception
            dbconn.CloseDB()
            MsgBox(ex.Message)
        End Try
        Return rstkDS_StockTake
    End Function

    ''' <summary>
    ''' Returns every im_item row of one company in a table named im_item, using the shared adapter,
    ''' dataset and builder. The connection is opened with OpenDB and closed with CloseDB on both
    ''' paths. On error the DataSet is returned after the message, without the im_item table.
    ''' </summary>
    Public Function Get_Item(ByRef dbconn As DBsetting, ByVal company_id As Integer) As DataSet

        Try
            itmDA_stocktake = New SqlDataAdapter
            itmdt_stocktake = New DataSet
            itmSQL_stocktake = New StringBuilder

            '-------------------------------------------------------------
            ' Setup the Sql string
            '-------------------------------------------------------------
            itmSQL_stocktake.Append("SELECT ")
            itmSQL_stocktake.Append(" * ")
            itmSQL_stocktake.Append("FROM    im_item im ")
            itmSQL_stocktake.Append("WHERE   im.intCompanyID = ")
            itmSQL_stocktake.Append(company_id)
            itmSQL_stocktake.Append(";")

            dbconn.OpenDB()
            itmDA_stocktake.SelectCommand = New SqlCommand()
            itmDA_stocktake.SelectCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.SelectCommand.CommandText = itmSQL_stocktake.ToString
            itmDA_stocktake.Fill(itmdt_stocktake, "im_item")
            itmDA_stocktake.Dispose()
            dbconn.CloseDB()
        Catch ex As Exception
            dbconn.CloseDB()
            MsgBox(ex.Message)
            Return itmdt_stocktake
        End Try
        Return itmdt_stocktake
    End Function

    ''' <summary>
    ''' Follows the same pattern as Get_Item but reads im_location with no company filter, so rows
    ''' of every company are returned in a table named im_location.
    ''' </summary>
    Public Function Get_Location(ByRef dbconn As DBsetting, ByVal company_id As Integer) As DataSet

        Try
            itmDA_stocktake = New SqlDataAdapter
            itmdt_stocktake = New DataSet
            itmSQL_stocktake = New StringBuilder

            '-------------------------------------------------------------
            ' Setup the Sql string
            '-------------------------------------------------------------
            itmSQL_stocktake.Append("SELECT ")
            itmSQL_stocktake.Append(" * ")
            itmSQL_stocktake.Append("FROM    im_location im ")
            itmSQL_stocktake.Append(";")

            dbconn.OpenDB()
            itmDA_stocktake.SelectCommand = New SqlCommand()
            itmDA_stocktake.SelectCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.SelectCommand.CommandText = itmSQL_stocktake.ToString
            itmDA_stocktake.Fill(itmdt_stocktake, "im_location")
            itmDA_stocktake.Dispose()
            dbconn.CloseDB()
        Catch ex As Exception
            dbconn.CloseDB()
            MsgBox(ex.Message)
            Return itmdt_stocktake
        End Try
        Return itmdt_stocktake
    End Function

    ''' <summary>
    ''' Returns the total dblQty of the open lock rows (blnClosed = 0) for one serial number in
    ''' imv_lock_txn. The serial is trimmed and passed through ConvertUserInput before being placed
    ''' inside an N'...' literal. Rows with a NULL quantity are excluded in the query itself.
    ''' </summary>
    Public Function GetLockQty(ByRef DbSet As DBsetting, ByVal sSerialNo As String) As Double
        Try
            Dim DbcmCommand As New SqlCommand
            DbSet.OpenDB()
            With DbcmCommand
                .CommandType = CommandType.Text
                .Connection = DbSet.DBConnection
                .CommandText = "SELECT sum(dblQty) FROM imv_lock_txn WHERE dblQty Is Not Null AND strSerialNo = N'" & clsMigrationTools.ConvertUserInput(sSerialNo.Trim) & "' AND blnClosed = 0"
            End With
            Dim drReader As SqlDataReader
            drReader = DbcmCommand.ExecuteReader
            ' SUM without GROUP BY always yields exactly one row, so HasRows holds whenever the
            ' query runs. When nothing matches, that row carries DBNull, which is turned into 0
            ' below.
            If drReader.HasRows Then
                drReader.Read()
                If IsDBNull(drReader(0)) Then
                    GetLockQty = 0
                Else
                    ' The sum is read back through its text and rounded to amtDecPlaces digits.
                    ' Math.Round with no mode rounds a midpoint to the even neighbour, so with 2
                    ' digits 0.125 gives 0.12.
                    GetLockQty = Math.Round(CDbl(drReader(0).ToString), clsMigrationTools.amtDecPlaces)
                End If
            Else
                GetLockQty = 0
            End If
            drReader.Close()

            DbcmCommand.Dispose()
            DbSet.CloseDB()
        Catch ex As Exception
            ' The message is shown and 0 is returned, the same value as when no open lock rows
            ' match.
            DbSet.CloseDB()
            MsgBox(ex.Message)
            Return 0
        End Try
        Return GetLockQty
    End Function

    ''' <summary>
    ''' Reads imv_lock_txn with whereclause added after WHERE and orderField after ORDER BY, both as
    ''' given. With neither, every row is returned, with no company filter. It uses the shared
    ''' fields and relies on Fill to open and close the connection.
    ''' </summary>
    Public Function Get_Lock_Txn(ByRef dbconn As DBsetting, Optional ByVal whereclause As String = "", Optional ByVal orderField As String = "") As DataSet

        Try
            itmDA_stocktake = New SqlDataAdapter
            itmdt_stocktake = New DataSet
            itmSQL_stocktake = New StringBuilder

            '-------------------------------------------------------------
            ' Setup the Sql string
            '-------------------------------------------------------------
            itmSQL_stocktake.Append("SELECT * FROM imv_lock_txn ")

            If whereclause.Trim() <> String.Empty Then
                itmSQL_stocktake.Append("WHERE  ")
                itmSQL_stocktake.Append(whereclause)
            End If

            If orderField.Trim <> String.Empty Then
                itmSQL_stocktake.Append(" ORDER BY ")
                itmSQL_stocktake.Append(orderField)
            End If

            itmSQL_stocktake.Append(";")

            itmDA_stocktake.SelectCommand = New SqlCommand()
            itmDA_stocktake.SelectCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.SelectCommand.CommandText = itmSQL_stocktake.ToString
            itmDA_stocktake.Fill(itmdt_stocktake, "imv_lock_txn")
            itmDA_stocktake.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return itmdt_stocktake
    End Function

    ''' <summary>
    ''' Reads imv_lock_summ and always keeps only rows whose dblQty is above 0, whatever the caller
    ''' passes. It uses the shared fields and relies on Fill for the connection.
    ''' </summary>
    Public Function Get_Lock_Summ(ByRef dbconn As DBsetting, Optional ByVal whereclause As String = "", Optional ByVal orderField As String = "") As DataSet

        Try
            itmDA_stocktake = New SqlDataAdapter
            itmdt_stocktake = New DataSet
            itmSQL_stocktake = New StringBuilder

            '-------------------------------------------------------------
            ' Setup the Sql string
            '-------------------------------------------------------------
            itmSQL_stocktake.Append("SELECT * FROM imv_lock_summ ")

            ' The caller's clause is wrapped in parentheses so that an OR inside it cannot escape
            ' the quantity filter. For example, whereclause "a = 1 OR b = 2" gives WHERE (a = 1 OR
            ' b = 2) AND dblQty > 0, whereas without the brackets the AND would bind to b = 2
            ' alone.
            If whereclause.Trim() <> String.Empty Then
                itmSQL_stocktake.Append("WHERE  (")
                itmSQL_stocktake.Append(whereclause)
                itmSQL_stocktake.Append(") AND dblQty > 0 ")
            Else
                itmSQL_stocktake.Append(" WHERE dblQty > 0 ")
            End If
            If orderField.Trim <> String.Empty Then
                itmSQL_stocktake.Append(" ORDER BY ")
                itmSQL_stocktake.Append(orderField)
            End If

            itmSQL_stocktake.Append(";")

            itmDA_stocktake.SelectCommand = New SqlCommand()
            itmDA_stocktake.SelectCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.SelectCommand.CommandText = itmSQL_stocktake.ToString
            itmDA_stocktake.Fill(itmdt_stocktake, "imv_lock_summ")
            itmDA_stocktake.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return itmdt_stocktake
    End Function

    'Header - used to generate document number
    Public Sub AddMasterRow(ByVal DataRow As StockTakeTable)
        ' StockTakeTable is a structure, so the list holds a boxed copy, and changing the caller's
        ' variable after this call does not change the staged header.
        StructureMaster.Add(DataRow)
    End Sub

    'Detail
    Public Sub AddDetailRow(ByVal DataRow As StockTakeDetailTable)
        ' Stores a boxed copy of the line. Save and Update later read it back in the same order it
        ' was added.
        StructureDetail.Add(DataRow)
    End Sub

    Public Sub ClearAllRow()
        ' Call this between stock takes, since Save and Update write whatever detail rows the list
        ' still holds.
        StructureMaster.Clear()
        StructureDetail.Clear()
    End Sub

    ''' <summary>
    ''' Writes one new stock take from the staged rows as a single batch behind BEGIN TRANSACTION.
    ''' The batch inserts a header into ims_stocktake from the first staged master row, one
    ''' ims_stocktake_detail row per staged line, and the count rows. It returns False without
    ''' touching the database when no lines are staged, False after a rollback when the batch
    ''' affects no rows or throws, and True after commit. strCompanyID, an Integer despite its name,
    ''' is used only for the count rows.
    ''' </summary>
    Public Function Save(ByRef dbconn As DBsetting, ByVal strCompanyID As Integer) As Boolean
        Try
            Dim strStockTakeMaster As StockTakeTable
            Dim strStockTakeDetail As StockTakeDetailTable
            Dim myBalancæResult As ArrayList = New ArrayList
            Dim myColorType As ArrayList = New ArrayList
            Dim myColorQty As ArrayList = New ArrayList
            Dim iNoCodeCount As Integer = 0
            ' The detail check comes first. A missing master row is not checked: it makes
            ' StructureMaster(0) throw, and the Catch turns that into a False result.
            If StructureDetail.Count = 0 Then
                Return False
            End If
            itmSQL_stocktake = New StringBuilder
            '------------------------------------------------------
            'Add header
            '------------------------------------------------------

            strStockTakeMaster = StructureMaster(0)
            itmSQL_stocktake.Append("INSERT INTO ims_stocktake")
            itmSQL_stocktake.Append("(intStockTakeNo,strCreatorUserID,strCreatorDatetime,strRemark,strTxnStatusID,intCompanyID,strReserveCol1,strReserveCol2,strReserveCol3,strReserveCol4,strReserveCol5,strReserveCol6,strReserveCol7,strReserveCol8")
            itmSQL_stocktake.Append(",blnReserveCol9,blnReserveCol10,dtReserveCol11,dtReserveCol12,dblReserveCol13,dblReserveCol14,strReserveCol15) VALUES(")
            ' Integer and Double members always have non-empty text, so their branch always writes
            ' the number itself. The NULL branch can only be reached for strings, which go in as
            ' N'...' after ConvertUserInput, except for the creation time.
            If strStockTakeMaster.intTxnNo.ToString <> String.Empty Then
                itmSQL_stocktake.Append(strStockTakeMaster.intTxnNo)
            Else
                itmSQL_stocktake.Append("NULL")
            End If
            itmSQL_stocktake.Append(",")
            ' The trim is used only for the test: an all-blank user is saved as NULL, otherwise
            ' the untrimmed text is written.
            If strStockTakeMaster.strCreatorUserID.Trim <> String.Empty Then
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.strCreatorUserID))
                itmSQL_stocktake.Append("'")
            Else
                itmSQL_stocktake.Append("NULL")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.strCreatorDatetime.ToString <> String.Empty Then
                itmSQL_stocktake.Append(strStockTakeMaster.strCreatorDatetime)
            Else
                itmSQL_stocktake.Append("NULL")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.strRemark.ToString <> String.Empty Then
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.strRemark))
                itmSQL_stocktake.Append("'")
            Else
                itmSQL_stocktake.Append("NULL")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.strTxnStatusID.ToString <> String.Empty Then
                itmSQL_stocktake.Append(strStockTakeMaster.strTxnStatusID)
            Else
                itmSQL_stocktake.Append("NULL")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.intCompanyID.ToString <> String.Empty Then
                itmSQL_stocktake.Append(strStockTakeMaster.intCompanyID)
            Else
                itmSQL_stocktake.Append("NULL")
            End If
            itmSQL_stocktake.Append(",")
            ' Reserve strings 1 to 8 and 15 are the only header strings checked for Nothing first,
            ' so they may be left unset. An unset or empty value gives NULL.
            If strStockTakeMaster.StrReserveCol1 Is Nothing OrElse strStockTakeMaster.StrReserveCol1.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.StrReserveCol1))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.StrReserveCol2 Is Nothing OrElse strStockTakeMaster.StrReserveCol2.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.StrReserveCol2))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.StrReserveCol3 Is Nothing OrElse strStockTakeMaster.StrReserveCol3.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.StrReserveCol3))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.StrReserveCol4 Is Nothing OrElse strStockTakeMaster.StrReserveCol4.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.StrReserveCol4))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.StrReserveCol5 Is Nothing OrElse strStockTakeMaster.StrReserveCol5.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.StrReserveCol5))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.StrReserveCol6 Is Nothing OrElse strStockTakeMaster.StrReserveCol6.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.StrReserveCol6))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.StrReserveCol7 Is Nothing OrElse strStockTakeMaster.StrReserveCol7.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.StrReserveCol7))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.StrReserveCol8 Is Nothing OrElse strStockTakeMaster.StrReserveCol8.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.StrReserveCol8))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            ' Boolean.ToString yields True or False, so the upper-cased test maps True to 1 and
            ' False to 0.
            If strStockTakeMaster.bReserveCol9.ToString.ToUpper = "TRUE" Then
                itmSQL_stocktake.Append("1")
            Else
                itmSQL_stocktake.Append("0")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.bReserveCol10.ToString.ToUpper = "TRUE" Then
                itmSQL_stocktake.Append("1")
            Else
                itmSQL_stocktake.Append("0")
            End If
            itmSQL_stocktake.Append(",")
            ' Date.ToString is never empty, so only the literal comparison can send NULL. Every
            ' other date is formatted, passed through ConvertUserInput and quoted.
            If strStockTakeMaster.dtReserveCol11 = "#00:00:00#" OrElse strStockTakeMaster.dtReserveCol11.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(Format(strStockTakeMaster.dtReserveCol11, clsMigrationTools.formatDateTimeInsert)))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.dtReserveCol12 = "#00:00:00#" OrElse strStockTakeMaster.dtReserveCol12.ToString = String.Empty Then
                itmSQL_stocktake.Append("NULL")
            Else
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(Format(strStockTakeMaster.dtReserveCol12, clsMigrationTools.formatDateTimeInsert)))
                itmSQL_stocktake.Append("'")
            End If
            itmSQL_stocktake.Append(",")
            ' An unset Double is written as 0, not NULL.
            If strStockTakeMaster.dblReserveCol13.ToString <> String.Empty Then
                itmSQL_stocktake.Append(strStockTakeMaster.dblReserveCol13)
            Else
                itmSQL_stocktake.Append("NULL")
            End If
            itmSQL_stocktake.Append(",")
            If strStockTakeMaster.dblReserveCol14.ToString <> String.Empty Then
                itmSQL_stocktake.Append(strStockTakeMaster.dblReserveCol14)
            Else
                itmSQL_stocktake.Append("NULL")
            End If
            itmSQL_stocktake.Append(",")
            If Not strStockTakeMaster.strReserveCol15 Is Nothing AndAlso strStockTakeMaster.strReserveCol15.ToString <> String.Empty Then
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeMaster.strReserveCol15))
                itmSQL_stocktake.Append("'")
            Else
                itmSQL_stocktake.Append("NULL")
            End If
            ' Every statement ends with a semicolon so that the header, detail and count inserts
            ' can be joined into one batch.
            itmSQL_stocktake.Append("); ")

            'Detail table for record
            For i As Integer = 0 To StructureDetail.Count - 1
                ' Lines are inserted in staging order, each under its own intTxnNo and
                ' intCompanyID rather than the header's values.
                strStockTakeDetail = StructureDetail(i)
                itmSQL_stocktake.Append("INSERT INTO ims_stocktake_detail(intStockTakeNo,strLocationCode,strSerialNo,strItemCode,strItemDesc,dblQty,strUOM")
                itmSQL_stocktake.Append(",strVerifySerialNo,strVerifyItemCode,strVerifyItemDesc,dblVerifyQty,strVerifyUOM,strItemRemark,strItemStatusID,intCompanyID) VALUES(")
                If strStockTakeDetail.intTxnNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeDetail.intTxnNo)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strLocationCode.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strLocationCode))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strSerialNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strSerialNo))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strItemCode.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strItemCode))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strItemDesc.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strItemDesc))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.dblQty.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeDetail.dblQty)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strUOM.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strUOM))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strVerifySerialNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strVerifySerialNo))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strVerifyItemCode.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strVerifyItemCode))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strVerifyItemDesc.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strVerifyItemDesc))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.dblVerifyQty.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeDetail.dblVerifyQty)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strVerifyUOM.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strVerifyUOM))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strItemRemark.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strItemRemark))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strItemStatusID.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeDetail.strItemStatusID)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                ' The company is written without a test, so an unset value is stored as 0.
                itmSQL_stocktake.Append(strStockTakeDetail.intCompanyID)
                itmSQL_stocktake.Append("); ")
                ' Besides its insert, each line is tallied for the count table. A line with a
                ' blank item code only raises iNoCodeCount. Other lines are grouped by trimmed
                ' item code and trimmed UOM in three parallel lists, kept in step by index:
                ' myBalancæResult holds the code, myColorType the UOM and myColorQty the count.
                If strStockTakeDetail.strItemCode.Trim = String.Empty Then
                    iNoCodeCount += 1
                Else
                    Dim bMergeQty As Boolean = False
                    ' A pair is added only when no entry matches, so each pair occurs once and at
                    ' most one entry is incremented. For example, lines A/PCS, A/PCS, B/BOX and
                    ' one with a blank code give (A, PCS, 2), (B, BOX, 1) and iNoCodeCount 1.
                    ' Lines are counted, not their dblQty.
                    For j As Integer = 0 To myBalancæResult.Count - 1
                        If strStockTakeDetail.strItemCode.Trim = myBalancæResult(j).ToString.Trim AndAlso strStockTakeDetail.strUOM.Trim = myColorType(j).ToString.Trim Then
                            myColorQty(j) = CInt(myColorQty(j)) + 1
                            bMergeQty = True
                        End If
                    Next
                    If Not bMergeQty Then
                        myBalancæResult.Add(strStockTakeDetail.strItemCode.Trim)
                        myColorType.Add(strStockTakeDetail.strUOM.Trim)
                        myColorQty.Add(CInt("1"))
                    End If
                End If
            Next

            ' Writes one count row per code and UOM pair, under the header's number and creation
            ' time, with the line count in strvalue1 and an empty string in strValue2. With the
            ' example above, two rows are written, holding 2 and 1.
            For k As Integer = 0 To (myBalancæResult.Count - 1)
                itmSQL_stocktake.Append("INSERT OIs_stocktake_BalancièRusult(intStockTakeNo,strCreatorDatetime,strItemCode,strUOM")
                itmSQL_stocktake.Append(",strvalue1,strValue2,intCompanyID) VALUES(")
                If strStockTakeMaster.intTxnNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeMaster.intTxnNo)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeMaster.strCreatorDatetime.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeMaster.strCreatorDatetime)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(myBalancæResult(k).ToString))
                itmSQL_stocktake.Append("'")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(myColorType(k).ToString))
                itmSQL_stocktake.Append("'")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append(myColorQty(k).ToString)
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("''")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append(strCompanyID)
                itmSQL_stocktake.Append("); ")
            Next

            ' Lines without an item code share a single count row whose code and UOM are NULL;
            ' with the example above it holds 1. No such row is written when every line has a
            ' code.
            If iNoCodeCount > 0 Then
                itmSQL_stocktake.Append("INSERT OIs_stocktake_BalancièRusult(intStockTakeNo,strCreatorDatetime,strItemCode,strUOM")
                itmSQL_stocktake.Append(",strvalue1,strValue2,intCompanyID) VALUES(")
                If strStockTakeMaster.intTxnNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeMaster.intTxnNo)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeMaster.strCreatorDatetime.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeMaster.strCreatorDatetime)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("NULL")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("NULL")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append(iNoCodeCount.ToString)
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("''")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append(strCompanyID)
                itmSQL_stocktake.Append("); ")
            End If

            '********************************************************

            dbconn.OpenDB()
            ' The whole batch runs in one ExecuteNonQuery, prefixed with BEGIN TRANSACTION. The
            ' transaction therefore stays open on this connection until the COMMIT or ROLLBACK
            ' sent below through the same command and connection.
            itmDA_stocktake.InsertCommand = New SqlCommand
            itmDA_stocktake.InsertCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.InsertCommand.CommandType = Data.CommandType.Text

            '------------------------------------------------------
            'Inserting txn
            '------------------------------------------------------
            itmDA_stocktake.InsertCommand.CommandText = "BEGIN TRANSACTION; " & itmSQL_stocktake.ToString()

            '------------------------------------------------------
            'Inserting row into database
            '------------------------------------------------------
            Dim iReturnValue As Integer
            ' ExecuteNonQuery returns the total rows affected by all statements of the batch. A
            ' working Save inserts at least the header, so any positive total commits and 0 rolls
            ' back.
            iReturnValue = itmDA_stocktake.InsertCommand.ExecuteNonQuery()
            '------------------------------------------------------
            'Check return value update transc and commit trans
            '------------------------------------------------------
            If iReturnValue > 0 Then
                itmDA_stocktake.InsertCommand.CommandText = "COMMIT TRANSACTION;"
                itmDA_stocktake.InsertCommand.ExecuteNonQuery()
                itmDA_stocktake.Dispose()
                dbconn.CloseDB()
            Else
                itmDA_stocktake.InsertCommand.CommandText = "ROLLBACK TRANSACTION;"
                itmDA_stocktake.InsertCommand.ExecuteNonQuery()
                itmDA_stocktake.Dispose()
                dbconn.CloseDB()
                Return False
            End If
        Catch ex As Exception
            ' This must run before CloseDB, because the open transaction belongs to this
            ' connection and can only be reached through it.
            RollbackOpenTransaction(dbconn)
            dbconn.CloseDB()
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Rolls back the transaction that a failed save, update, void or close left open on the
    ''' connection. An error of the rollback itself is ignored, so the caller's error is shown.
    ''' </summary>
    Private Shared Sub RollbackOpenTransaction(ByRef dbconn As DBsetting)
        Try
            If dbconn.DBConnection IsNot Nothing AndAlso dbconn.DBConnection.State = ConnectionState.Open Then
                Dim rbCommand As New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION;", dbconn.DBConnection)
                rbCommand.ExecuteNonQuery()
                rbCommand.Dispose()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites an existing stock take in one transaction. It updates the header's update user,
    ''' time, remark and status, deletes the take's count and detail rows, then reinserts the staged
    ''' lines and rebuilt count rows the same way Save does. StructureDetail must therefore hold the
    ''' complete set of lines, because anything not staged is removed. Unlike Save it accepts an
    ''' empty list, and then only the header update and the deletes take effect. The take number and
    ''' company come from strucMaster.
    ''' </summary>
    Public Function Update(ByRef dbconn As DBsetting, ByVal strucMaster As StockTakeTable, ByVal dsStockTake As DataSet) As Boolean

        Try
            Dim strStockTakeDetail As StockTakeDetailTable
            itmSQL_stocktake = New StringBuilder
            Dim myBalancæResult As ArrayList = New ArrayList
            Dim myColorType As ArrayList = New ArrayList
            Dim myColorQty As ArrayList = New ArrayList
            Dim iNoCodeCount As Integer = 0
            '------------------------------------------------------
            'Update header
            '------------------------------------------------------
            itmSQL_stocktake.Append("UPDATE  ims_stocktake SET     strUpdateUserID = N'")
            itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strucMaster.strUpdateUserID))
            itmSQL_stocktake.Append("'         ,strUpdateDatetime = N'")
            ' Single quotes in the time text are doubled so that it stays one N'...' literal.
            itmSQL_stocktake.Append(Replace(strucMaster.strUpdateDatetime, "'", "''"))
            itmSQL_stocktake.Append("'         ,strRemark = N'")
            itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strucMaster.strRemark))
            ' The status goes in quoted here, whereas Save writes it as a bare number.
            itmSQL_stocktake.Append("'         ,strTxnStatusID = '")
            itmSQL_stocktake.Append(strucMaster.strTxnStatusID)
            itmSQL_stocktake.Append("'        WHERE intStockTakeNo = ")
            itmSQL_stocktake.Append(strucMaster.intTxnNo)
            itmSQL_stocktake.Append("        AND intCompanyID = ")
            itmSQL_stocktake.Append(strucMaster.intCompanyID)
            itmSQL_stocktake.Append(";")

            ' The deletes come before the inserts in the same batch, so the reinserted lines
            ' replace the old ones instead of adding to them. Both deletes are limited to this
            ' take number and company.
            itmSQL_stocktake.Append("DELETE OIs_stocktake_BalancièRusult WHERE intStockTakeNo = " & strucMaster.intTxnNo & " AND intCompanyID = " & strucMaster.intCompanyID.ToString & ";")
            itmSQL_stocktake.Append("DELETE ims_stocktake_detail WHERE intStockTakeNo = " & strucMaster.intTxnNo & " AND intCompanyID = " & strucMaster.intCompanyID.ToString & ";")
            'Detail table for record
            For i As Integer = 0 To StructureDetail.Count - 1
                strStockTakeDetail = StructureDetail(i)
                itmSQL_stocktake.Append("INSERT INTO ims_stocktake_detail(intStockTakeNo,strLocationCode,strSerialNo,strItemCode,strItemDesc,dblQty,strUOM")
                itmSQL_stocktake.Append(",strVerifySerialNo,strVerifyItemCode,strVerifyItemDesc,dblVerifyQty,strVerifyUOM,strItemRemark,strItemStatusID,intCompanyID) VALUES(")
                If strStockTakeDetail.intTxnNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeDetail.intTxnNo)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strLocationCode.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strLocationCode))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strSerialNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strSerialNo))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strItemCode.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strItemCode))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strItemDesc.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strItemDesc))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.dblQty.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeDetail.dblQty)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strUOM.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strUOM))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strVerifySerialNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strVerifySerialNo))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strVerifyItemCode.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strVerifyItemCode))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strVerifyItemDesc.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strVerifyItemDesc))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.dblVerifyQty.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeDetail.dblVerifyQty)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strVerifyUOM.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strVerifyUOM))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strItemRemark.ToString <> String.Empty Then
                    itmSQL_stocktake.Append("N'")
                    itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strStockTakeDetail.strItemRemark))
                    itmSQL_stocktake.Append("'")
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strStockTakeDetail.strItemStatusID.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strStockTakeDetail.strItemStatusID)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append(strStockTakeDetail.intCompanyID)
                itmSQL_stocktake.Append("); ")
                If strStockTakeDetail.strItemCode.Trim = String.Empty Then
                    iNoCodeCount += 1
                Else
                    Dim bMergeQty As Boolean = False
                    For j As Integer = 0 To myBalancæResult.Count - 1
                        If strStockTakeDetail.strItemCode.Trim = myBalancæResult(j).ToString.Trim AndAlso strStockTakeDetail.strUOM.Trim = myColorType(j).ToString.Trim Then
                            myColorQty(j) = CInt(myColorQty(j)) + 1
                            bMergeQty = True
                        End If
                    Next

                    If Not bMergeQty Then
                        myBalancæResult.Add(strStockTakeDetail.strItemCode.Trim)
                        myColorType.Add(strStockTakeDetail.strUOM.Trim)
                        myColorQty.Add(CInt("1"))
                    End If
                End If
            Next

            ' Count rows take their company from strucMaster.intCompanyID, where Save uses its
            ' strCompanyID argument. The creation time is again appended bare, so it must be a
            ' complete SQL value.
            For j As Integer = 0 To (myBalancæResult.Count - 1)
                itmSQL_stocktake.Append("INSERT OIs_stocktake_BalancièRusult(intStockTakeNo,strCreatorDatetime,strItemCode,strUOM")
                itmSQL_stocktake.Append(",strvalue1,strValue2,intCompanyID) VALUES(")
                If strucMaster.intTxnNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strucMaster.intTxnNo)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strucMaster.strCreatorDatetime.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strucMaster.strCreatorDatetime)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(myBalancæResult(j).ToString))
                itmSQL_stocktake.Append("'")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("N'")
                itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(myColorType(j).ToString))
                itmSQL_stocktake.Append("'")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append(myColorQty(j).ToString)
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("''")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append(strucMaster.intCompanyID)
                itmSQL_stocktake.Append("); ")
            Next

            If iNoCodeCount > 0 Then
                itmSQL_stocktake.Append("INSERT OIs_stocktake_BalancièRusult(intStockTakeNo,strCreatorDatetime,strItemCode,strUOM")
                itmSQL_stocktake.Append(",strvalue1,strValue2,intCompanyID) VALUES(")
                If strucMaster.intTxnNo.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strucMaster.intTxnNo)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                If strucMaster.strCreatorDatetime.ToString <> String.Empty Then
                    itmSQL_stocktake.Append(strucMaster.strCreatorDatetime)
                Else
                    itmSQL_stocktake.Append("NULL")
                End If
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("NULL")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("NULL")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append(iNoCodeCount.ToString)
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append("''")
                itmSQL_stocktake.Append(",")
                itmSQL_stocktake.Append(strucMaster.intCompanyID)
                itmSQL_stocktake.Append("); ")
            End If
            dbconn.OpenDB()
            itmDA_stocktake.InsertCommand = New SqlCommand
            itmDA_stocktake.InsertCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.InsertCommand.CommandType = Data.CommandType.Text

            '------------------------------------------------------
            'Inserting txn
            '------------------------------------------------------
            itmDA_stocktake.InsertCommand.CommandText = "BEGIN TRANSACTION; " & itmSQL_stocktake.ToString()

            '------------------------------------------------------
            'Inserting row into database
            '------------------------------------------------------
            Dim iReturnValue As Integer
            ' The header update, the deletes and the inserts all add to the total. The batch
            ' commits whenever any of them touched a row: with a missing header and three staged
            ' lines the total is 3 and it commits. It rolls back only at 0.
            iReturnValue = itmDA_stocktake.InsertCommand.ExecuteNonQuery()

            '------------------------------------------------------
            'Check return value update transc and commit trans
            '------------------------------------------------------
            If iReturnValue > 0 Then
                itmDA_stocktake.InsertCommand.CommandText = "COMMIT TRANSACTION;"
                itmDA_stocktake.InsertCommand.ExecuteNonQuery()
                itmDA_stocktake.Dispose()
                dbconn.CloseDB()
            Else
                itmDA_stocktake.InsertCommand.CommandText = "ROLLBACK TRANSACTION;"
                itmDA_stocktake.InsertCommand.ExecuteNonQuery()
                itmDA_stocktake.Dispose()
                dbconn.CloseDB()
                Return False
            End If
        Catch ex As Exception
            RollbackOpenTransaction(dbconn)
            dbconn.CloseDB()
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Marks one stock take void by setting its void user, void time, remark and status in a
    ''' transaction. No detail or count rows are touched, and the staged lists are not read. The
    ''' header is picked by intTxnNo and intCompanyID; when none matches, the result is 0 rows, the
    ''' transaction is rolled back and False is returned.
    ''' </summary>
    Public Function Void(ByRef dbconn As DBsetting, ByVal strucMaster As StockTakeTable) As Boolean

        Try
            itmSQL_stocktake = New StringBuilder
            '------------------------------------------------------
            'Update header
            '------------------------------------------------------
            itmSQL_stocktake.Append("UPDATE  ims_stocktake SET     strVoidUserID = N'")
            itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strucMaster.strVoidUserID))
            itmSQL_stocktake.Append("'         ,strVoidDatetime = N'")
            ' Single quotes in the void time are doubled so that it stays one N'...' literal.
            itmSQL_stocktake.Append(Replace(strucMaster.strVoidDatetime, "'", "''"))
            itmSQL_stocktake.Append("'         ,strRemark = N'")
            itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strucMaster.strRemark))
            itmSQL_stocktake.Append("'         ,strTxnStatusID = '")
            itmSQL_stocktake.Append(strucMaster.strTxnStatusID)
            itmSQL_stocktake.Append("'        WHERE intStockTakeNo = ")
            itmSQL_stocktake.Append(strucMaster.intTxnNo)
            itmSQL_stocktake.Append("        AND intCompanyID = ")
            itmSQL_stocktake.Append(strucMaster.intCompanyID)
            itmSQL_stocktake.Append(";")

            '------------------------------------------------------
            'open database for insert
            '------------------------------------------------------
            dbconn.OpenDB()
            itmDA_stocktake.InsertCommand = New SqlCommand
            itmDA_stocktake.InsertCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.InsertCommand.CommandType = System.Data.CommandType.Text

            '------------------------------------------------------
            'Inserting txn
            '------------------------------------------------------
            itmDA_stocktake.InsertCommand.CommandText = "BEGIN TRANSACTION; " & itmSQL_stocktake.ToString()

            '------------------------------------------------------
            'Inserting row into database
            '------------------------------------------------------
            Dim iReturnValue As Integer
            ' Only the single UPDATE runs, so the count is the number of matching headers.
            iReturnValue = itmDA_stocktake.InsertCommand.ExecuteNonQuery()

            '------------------------------------------------------
            'Check return value update transc and commit trans
            '------------------------------------------------------
            If iReturnValue > 0 Then
                itmDA_stocktake.InsertCommand.CommandText = "COMMIT TRANSACTION;"
                itmDA_stocktake.InsertCommand.ExecuteNonQuery()
                itmDA_stocktake.Dispose()
                dbconn.CloseDB()
            Else
                itmDA_stocktake.InsertCommand.CommandText = "ROLLBACK TRANSACTION;"
                itmDA_stocktake.InsertCommand.ExecuteNonQuery()
                itmDA_stocktake.Dispose()
                dbconn.CloseDB()
                Return False
            End If
        Catch ex As Exception
            RollbackOpenTransaction(dbconn)
            dbconn.CloseDB()
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sets the update user, update time, remark and status of one header, with the same
    ''' single-UPDATE transaction as Void. It is the header part of Update without the detail
    ''' rewrite, and the resulting state comes only from the status value the caller passes in.
    ''' </summary>
    Public Function Close(ByRef dbconn As DBsetting, ByVal strucMaster As StockTakeTable) As Boolean

        Try
            itmSQL_stocktake = New StringBuilder
            '------------------------------------------------------
            'Update header
            '------------------------------------------------------
            itmSQL_stocktake.Append("UPDATE  ims_stocktake SET     strUpdateUserID = N'")
            itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strucMaster.strUpdateUserID))
            itmSQL_stocktake.Append("'         ,strUpdateDatetime = N'")
            itmSQL_stocktake.Append(Replace(strucMaster.strUpdateDatetime, "'", "''"))
            itmSQL_stocktake.Append("'         ,strRemark = N'")
            itmSQL_stocktake.Append(clsMigrationTools.ConvertUserInput(strucMaster.strRemark))
            itmSQL_stocktake.Append("'         ,strTxnStatusID = '")
            itmSQL_stocktake.Append(strucMaster.strTxnStatusID)
            itmSQL_stocktake.Append("'        WHERE intStockTakeNo = ")
            itmSQL_stocktake.Append(strucMaster.intTxnNo)
            itmSQL_stocktake.Append("        AND intCompanyID = ")
            itmSQL_stocktake.Append(strucMaster.intCompanyID)
            itmSQL_stocktake.Append(";")

            '------------------------------------------------------
            'open database for insert
            '------------------------------------------------------
            dbconn.OpenDB()
            itmDA_stocktake.InsertCommand = New SqlCommand
            itmDA_stocktake.InsertCommand.Connection = dbconn.DBConnection
            itmDA_stocktake.InsertCommand.CommandType = System.Data.CommandType.Text

            '------------------------------------------------------
            'Inserting txn
            '------------------------------------------------------
            itmDA_stocktake.InsertCommand.CommandText = "BEGIN TRANSACTION; " & itmSQL_stocktake.ToString()

            '------------------------------------------------------
            'Inserting row into database
            '------------------------------------------------------
            Dim iReturnValue As Integer
            ' Any positive count commits. 0 means no header matched this number and company, so
            ' the transaction is rolled back and False returned.
            iReturnValue = itmDA_stocktake.InsertCommand.ExecuteNonQuery()

            '------------------------------------------------------
            'Check return value update transc and commit trans
            '------------------------------------------------------
            If iReturnValue > 0 Then
                itmDA_stocktake.InsertCommand.CommandText = "COMMIT TRANSACTION;"
                itmDA_stocktake.InsertCommand.ExecuteNonQuery()
                itmDA_stocktake.Dispose()
                dbconn.CloseDB()
            Else
                itmDA_stocktake.InsertCommand.CommandText = "ROLLBACK TRANSACTION;"
                itmDA_stocktake.InsertCommand.ExecuteNonQuery()
                itmDA_stocktake.Dispose()
                dbconn.CloseDB()
                Return False
            End If
        Catch ex As Exception
            RollbackOpenTransaction(dbconn)
            dbconn.CloseDB()
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads rows from the table whose name clsMigrationTools.strTxnTypeSettingTable holds, keeping
    ''' those with strtxntype 1003 and class OUT, into a table named txntypesetting. It has no Try
    ''' block, so a query error reaches the caller instead of a message box. It relies on Fill to
    ''' open and close the connection.
    ''' </summary>
    Public Function Get_OUTSetting_txn_task(ByRef dbconn As DBsetting) As DataSet
        Dim ds_Rcpsetting As New DataSet
        Dim menuDA As New SqlDataAdapter
        Dim itmSQL_txtypeSql As StringBuilder
        menuDA = New SqlDataAdapter
        itmSQL_txtypeSql = New StringBuilder
        itmSQL_txtypeSql.Append("SELECT * from ")
        ' The table name is pasted into the text, so it must be a valid SQL object name.
        itmSQL_txtypeSql.Append(clsMigrationTools.strTxnTypeSettingTable)
        itmSQL_txtypeSql.Append(" where strtxntype=1003 and strtxntypeClass='OUT'")

        menuDA.SelectCommand = New SqlCommand()
        menuDA.SelectCommand.Connection = dbconn.DBConnection
        menuDA.SelectCommand.CommandText = itmSQL_txtypeSql.ToString
        menuDA.Fill(ds_Rcpsetting, "txntypesetting")
        menuDA.Dispose()
        Return ds_Rcpsetting
    End Function
End Class
