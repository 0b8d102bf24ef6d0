' Queues item-master edits, with their packing, unit-of-measure, unit-conversion and
' alternate-item rows, in memory and writes them to SQL Server as text batches inside one
' server-side transaction. Callers queue rows with the Add methods and then call Save, which
' matches master rows by company and item code, or Update, which matches them by intItemId. Both
' run the same stages in a fixed order: master, packing, UOM, UOM matrix, alternate. The master
' rows go first because every child INSERT…SELECT reads intItemId and strItemCode back from
' ITEM_MASTER_INFO. Two separate helpers zero or convert per-item inventory quantities on a
' connection the caller supplies, and Void flags one item by ID.
Imports System.Data.SqlClient
Imports System.Text
''' <summary>
''' Rows stay queued in an instance until a Save or Update call with a non-empty master queue
''' flushes them. One instance therefore carries pending child rows from one call to the next.
''' </summary>
Public Class clsItemMaster
    ''' <summary>
    ''' Save, Update and Void call OpenDB at the start and CloseDB before each return, and Save and
    ''' Update also call it after an exception. The two inventory methods never use this field and
    ''' work on the DBsetting passed to them instead.
    ''' </summary>
    Private m_DBSetting As DBsetting
    ''' <summary>
    ''' Column values for one ITEM_MASTER_INFO row. Save finds the row by intCompanyID plus
    ''' strItemCode, so it cannot rename an item. Update finds the row by intItemID, so it can
    ''' overwrite strItemCode. Update leaves intCompanyID as stored, while Save writes it back with
    ''' the same value it matched on.
    ''' </summary>
    Public Structure ItemMasterTable
        Public intItemID As Integer
        Public strItemCode As String
        Public strItemUOM As String
        Public strItemDesc As String
        Public strItemSpec As String
        Public strItemGroup As String
        Public strItemCategory As String
        ''' <summary>
        ''' Nothing, or text that trims to "N", makes both Save and Update write intShelfLife as
        ''' NULL. Any other value writes intShelfLife as the number it holds.
        ''' </summary>
        Public strItemRetrieveType As String
        Public SuppItemCode As String
        ''' <summary>
        ''' Written into the SQL as a bare number, without quotes.
        ''' </summary>
        Public btImag As Long
        Public intStatus As Integer
        Public intShelfLife As Integer
        Public strEPC As String
        Public intCompanyID As Integer
        ''' <summary>
        ''' A value of exactly 0 in SIItemReorder, dblItemReorderQty, SIItemMinLevel or
        ''' SIItemMaxLevel is written as NULL, so 0 here means "not set". For example, a min level
        ''' of 0 with a max level of 50 produces SIItemMinLevel=NULL and SIItemMaxLevel=50.
        ''' </summary>
        Public SIItemReorder As Double
        Public dblItemReorderQty As Double
        Public SIItemMinLevel As Double
        Public SIItemMaxLevel As Double
        ''' <summary>
        ''' Unlike the four fields above, a lead time of 0 is written as 0, not as NULL.
        ''' </summary>
        Public intLeadTime As Integer
        Public imgPicture As Image
        Public strItemdimension As String
        Public strItemManufacturer As String
        Public StrReserveCol1 As String
        Public StrReserveCol2 As String
        Public StrReserveCol3 As String
        Public StrReserveCol4 As String
        Public StrReserveCol5 As String
        Public StrReserveCol6 As String
        Public StrReserveCol7 As String
        Public StrReserveCol8 As String
        ''' <summary>
        ''' Both flags are written as the number 1 for True and 0 for False.
        ''' </summary>
        Public bReserveCol9 As Boolean
        Public bReserveCol10 As Boolean
        ''' <summary>
        ''' Held as text, not as a Date. Nothing, blank text, or text that parses to the same day as
        ''' CDate("01/01/2000") is written as NULL. Any other text, including text IsDate cannot
        ''' parse, is sent as a quoted literal with its single quotes doubled.
        ''' </summary>
        Public dtReserveCol11 As String
        Public dtReserveCol12 As String
        ''' <summary>
        ''' These two are Doubles despite the Str prefix and are written unquoted as numbers.
        ''' </summary>
        Public StrReserveCol13 As Double
        Public StrReserveCol14 As Double
        Public StrReserveCol15 As String

        Public StrItemType As String
        Public IntItemWarranty As Integer
        Public StrDefOUTUOM As String
    End Structure
    ''' <summary>
    ''' One packing link for an item. The INSERT…SELECT fills the new row's intItemPackingId from
    ''' ITEM_MASTER_INFO.intItemId, found by intCompanyID plus the trimmed, upper-cased strItemCode.
    ''' intPackID goes into intPackId.
    ''' </summary>
    Public Structure ItemPackingTable
        Public intItemID As Integer
        Public strItemCode As String
        Public intPackID As Integer
        Public intCompanyID As Integer
        ''' <summary>
        ''' Compared with the literal "Delete", and only for the first queued packing row.
        ''' </summary>
        Public strType As String
    End Structure
    ''' <summary>
    ''' One alternate-item link. intAltItemID goes into intalternateItemID, while the new row's
    ''' intItemID and strItemCode come from the matching ITEM_MASTER_INFO row.
    ''' </summary>
    Public Structure ItemAlternateTable
        Public intItemID As Integer
        Public strItemCode As String
        Public intAltItemID As Integer
        Public intCompanyID As Integer
        Public strType As String
    End Structure

    ''' <summary>
    ''' strType here is a DataSetOperation value, unlike the string strType of the packing and
    ''' alternate rows. Only DataSetOperation.Delete is tested, and only for the first queued row.
    ''' </summary>
    Public Structure ItemUOMTable
        Public StrItemCode As String
        Public StrItemUOM As String
        Public intCompanyID As Integer
        Public strType As DataSetOperation
    End Structure

    ''' <summary>
    ''' One conversion between two units of an item. StrRatio is a Double written unquoted, and
    ''' IsDefaultUOM is written as 1 or 0.
    ''' </summary>
    Public Structure ItemUOMMatrixTable
        Public StrItemCode As String
        Public StrUOMX As String
        Public StrUOMY As String
        Public StrRatio As Double
        Public IsDefaultUOM As Boolean
        Public intCompanyID As Integer
        Public strType As DataSetOperation
    End Structure
    ''' <summary>
    ''' Pending rows. alMasterUpdate feeds Save and alItemUpdate feeds Update, while the other four
    ''' are read by whichever of the two runs next with a non-empty master queue. Each list is
    ''' cleared as soon as its batch text is built, before that batch executes. ArrayList holds
    ''' boxed copies of these structures, so changing a structure variable after adding it does not
    ''' change the queued row.
    ''' </summary>
    Private alMasterUpdate, alItemUpdate, alPackingUpdate, alItemUom, alItemUOMMatrix, alItemAlternateUpdate As ArrayList

    ''' <summary>
    ''' Keeps the DBsetting for Save, Update and Void, and starts all six queues empty.
    ''' </summary>
    Public Sub New(ByRef dbSetting As DBsetting)
        m_DBSetting = dbSetting
        alMasterUpdate = New ArrayList
        alItemUpdate = New ArrayList
        alPackingUpdate = New ArrayList
        alItemUom = New ArrayList
        alItemUOMMatrix = New ArrayList
        alItemAlternateUpdate = New ArrayList
    End Sub
    ''' <summary>
    ''' Queues a master row for Save; nothing reaches the database until Save runs.
    ''' </summary>
    Public Sub AddRow(ByVal AddRow As ItemMasterTable)

        alMasterUpdate.Add(AddRow)

    End Sub
    ''' <summary>
    ''' Queues a master row for Update, which locates the row to change by intItemID.
    ''' </summary>
    Public Sub AddUpdateRow(ByVal AddUpdateRow As ItemMasterTable)

        alItemUpdate.Add(AddUpdateRow)

    End Sub

    ''' <summary>
    ''' The first packing row queued before a flush decides which item's existing packing rows are
    ''' deleted, so queue all rows for one item together.
    ''' </summary>
    Public Sub AddItemPackRow(ByVal addRow As ItemPackingTable)
        alPackingUpdate.Add(addRow)
    End Sub

    ''' <summary>
    ''' Follows the same first-row rule as packing: the first queued row clears the alternates of
    ''' its item before the inserts.
    ''' </summary>
    Public Sub AddItemAltRow(ByVal Addrow As ItemAlternateTable)

        alItemAlternateUpdate.Add(Addrow)

    End Sub

    ''' <summary>
    ''' The first queued UOM row also decides which item's current ITEM_UOM_INFO rows are
    ''' snapshotted and deleted during the flush.
    ''' </summary>
    Public Sub AddItemUOMRow(ByVal AddRow As ItemUOMTable)
        alItemUom.Add(AddRow)
    End Sub

    ''' <summary>
    ''' The first queued matrix row decides which item's ITEM_UOM_MATRIX rows are deleted before the
    ''' inserts.
    ''' </summary>
    Public Sub AddItemUOMMatrixRow(ByVal AddRow As ItemUOMMatrixTable)

        alItemUOMMatrix.Add(AddRow)

    End Sub

    ''' <summary>
    ''' Purpose: Flat the inventory detail before update to give realtime value
    ''' </summary>
    Function FlattheInventoryBeforeProceedUpdate(ByVal StrItemCode As String, ByVal intCompanyID As Integer, ByVal dbset As DBsetting) As Integer
        ' Sets dblQty to 0 on every INVENTORY_DETAIL_INFO row for the item and company in one
        ' statement and leaves other columns untouched. It runs on the caller's connection as
        ' passed and never opens it, so the caller must open it first because ExecuteNonQuery
        ' needs an open connection.
        Dim sqlCmd As SqlCommand = New SqlCommand
        sqlCmd.Connection = dbset.DBConnection
        sqlCmd.CommandType = CommandType.Text
        sqlCmd.CommandText = "UPDATE INVENTORY_DETAIL_INFO SET dblQty=0 where strItemCode=" & FilterString(StrItemCode) & " AND intCompanyID=" & intCompanyID & " "
        sqlCmd.ExecuteNonQuery()

        ' The result is 0 on every completed run; a database error surfaces as an exception
        ' instead of a return code.
        Return 0
    End Function

    ''' <summary>
    ''' Purpose - Update the ebs_inventory based on ebs_inventory_detail based on given UOM
    ''' </summary>
    ''' <param name="strItemCode">String - Item Code</param>
    ''' <param name="strUOMY">String - UOMY which retrieve from ebs_inventory_detail</param>
    ''' <param name="intCompanyID">Integer - Company ID</param>
    ''' <param name="dbset">DBsetting - Database Setting</param>
    ''' <returns>Integer - 0 when done, -1 when the update failed</returns>
    Function ConvertCurrentInventoryDetailIntoInventory(ByVal StrItemCode As String, ByVal strUOMY As String, ByVal intCompanyID As Integer, ByVal dbset As DBsetting) As Integer
        Dim sqlCmd As SqlCommand 'Command
        Dim Reader As SqlDataReader 'Reader
        ' dblNewQty and dblFromInvTotalQty hold the total and reserved quantity for the current
        ' target unit, and dblForCalculation holds the available quantity clamped at 0.
        ' dblFromInvQty and dblFromInvRsvQty keep the source-unit quantities read once before the
        ' loop.
        Dim dblForCalculation, dblNewQty, dblFromInvQty, dblFromInvRsvQty, dblFromInvTotalQty As Double
        ' Collects every UPDATE, INSERT and DELETE so that they run as one batch only after all
        ' reads have finished and every reader is closed.
        Dim StrBuilderinventory As StringBuilder
        Dim daInventory As SqlDataAdapter
        Dim dsInventory As DataSet
        Dim dr As DataRow
        Dim Result As Integer

        StrBuilderinventory = New StringBuilder
        daInventory = New SqlDataAdapter
        dsInventory = New DataSet
        sqlCmd = New SqlCommand

        sqlCmd.Connection = dbset.DBConnection
        sqlCmd.CommandType = CommandType.Text
        ' These parameters stay on sqlCmd for every query below, and each later SELECT reuses them
        ' with new CommandText. A Nothing item code or unit is sent as DBNull.
        sqlCmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = intCompanyID
        sqlCmd.Parameters.Add("@strItemCode", SqlDbType.NVarChar).Value = If(CObj(StrItemCode), DBNull.Value)
        sqlCmd.Parameters.Add("@strUOMY", SqlDbType.NVarChar).Value = If(CObj(strUOMY), DBNull.Value)

        ' Lists the detail rows recorded under the source unit strUOMY for the item. Each row
        ' names a target unit STRUOMX and a STRRATIO, and the loop below multiplies source
        ' quantities by that ratio to express them in STRUOMX.
        sqlCmd.CommandText = "SELECT TAB.DblQty ,TAB.dblRsvQty,TAB.dblQty-TAB.dblRsvQty as dblQtyAvailable,TAB.STRUOMX,TAB.STRRATIO,TAB.STRITEMCODE,TAB.STRUOMY " & _
                                "FROM " & _
                                "( " & _
                                "SELECT DblQty,dblRsvQty,STRUOMX,STRRATIO,STRITEMCODE,STRUOMY " & _
                                "FROM EBS_INVENTORY_DETAIL_VIEW WHERE INTCOMPANYID=@intCompanyID AND STRITEMCODE=@strItemCode AND STRUOM=@strUOMY " & _
                                ") TAB"
        daInventory.SelectCommand = sqlCmd
        ' Fill opens and closes the connection itself only if it was closed, and leaves an open
        ' connection open.
        daInventory.Fill(dsInventory, "TAB")

        'If dsInventory have table and row
        If dsInventory.Tables.Count > 0 AndAlso dsInventory.Tables(0).Rows.Count > 0 Then
            ' When the detail query returns no rows, this whole block is skipped, the batch stays
            ' empty and the method returns 0.
            Try

            'Get Qty, RsvQty Based on UOMY in EBS_INVENTORY
            sqlCmd.CommandText = "SELECT dblQty,dblRsvQty FROM EBS_INVENTORY_VIEW WHERE STRITEMCODE=@strItemCode AND STRUOM=@strUOMY AND INTCOMPANYID=@intCompanyID"

            ' Reads the item's stock held in the source unit. Only the first row is used, and
            ' GetDouble requires both columns to be SQL float because it performs no conversion.
            Reader = sqlCmd.ExecuteReader
            Reader.Read()

            'If reader have row inside, only proceed. Else ignored
            If Reader.HasRows Then
                ' These two source-unit figures are scaled by each detail row's ratio in the loop
                ' below.
                dblFromInvQty = Reader.GetDouble(0)
                dblFromInvRsvQty = Reader.GetDouble(1)
                ' The reader is closed before the next ExecuteReader because a connection allows
                ' only one open reader unless MARS is enabled.
                Reader.Close()
                ' @strUOMX is added once, here, and rebound for each detail row inside the loop.
                sqlCmd.Parameters.Add("@strUOMX", SqlDbType.NVarChar)

                ' Read by row from ebs_inventory_details
                For Each dr In dsInventory.Tables(0).Rows

                    ' For each target unit, the loop either adds the scaled source quantities to
                    ' an existing stock row in that unit or queues a new stock row for it.
                    sqlCmd.Parameters("@strUOMX").Value = dr("STRUOMX").ToString
                    sqlCmd.CommandText = "SELECT dblQty,dblRsvQty FROM EBS_INVENTORY_VIEW " & _
                                             "WHERE STRITEMCODE=@strItemCode AND STRUOM= @strUOMX AND INTCOMPANYID=@intCompanyID"

                    ' Looks for an existing stock row for the same item and company in the target
                    ' unit.
                    Reader = sqlCmd.ExecuteReader
                    Reader.Read()

                    'If exist, add the converted qty to the current qty
                    If Reader.HasRows Then

                        'Dblqty = The total
                        dblNewQty = Reader.GetDouble(0) + ((dblFromInvQty) * CDbl(dr("StrRatio")))

                        'DblrsvQty = The Reserve Qty
                        dblFromInvTotalQty = Reader.GetDouble(1) + ((dblFromInvRsvQty) * CDbl(dr("strRatio")))

                        'The qty Available = totalQty - Rsvqty
                        If (dblNewQty - dblFromInvTotalQty > 0) Then
                            ' Worked example with source qty 5, reserved 1, ratio 12, and an
                            ' existing target row with qty 10 and reserved 2: the new qty is 10 +
                            ' 5×12 = 70, the new reserved is 2 + 1×12 = 14, and the available
                            ' quantity is 70 − 14 = 56.
                            dblForCalculation = dblNewQty - dblFromInvTotalQty
                        Else
                            ' Available is never negative: if reserved reaches or exceeds the
                            ' total, for example 20 reserved against 15, the value written is 0.
                            dblForCalculation = 0
                        End If


                        'Update realtime value into ebs_inventory
                        StrBuilderinventory.Append("UPDATE INVENTORY_INFO SET dblQty= " & dblNewQty & ",dblRsvQty= " & dblFromInvTotalQty & ",dblQtyAvailable=" & dblForCalculation)
                        StrBuilderinventory.Append(" WHERE strItemCode=" & FilterString(dr("STRITEMCODE").ToString) & " AND strUOMY=" & FilterString(dr("STRUOMY").ToString) & " AND INTcompanyID=" & intCompanyID & ";")
                    Else
                        'Read Current Qty UOMy and conver to THB
                        dblNewQty = dblFromInvQty * CDbl(dr("STRRATIO"))

                        'Rsv qty and convert to THB
                        dblFromInvTotalQty = dblFromInvRsvQty * CDbl(dr("STRRATIO"))

                        'if dblqtyAvail > 0 
                        If (dblNewQty - dblFromInvTotalQty > 0) Then
                            'then dblqtyAvail = dblQty - dblRsvQty
                            dblForCalculation = dblNewQty - dblFromInvTotalQty
                        Else
                            'dblqtyAvail = 0
                            dblForCalculation = 0
                        End If

                        'Insert new record into ebs_inventory with the converted qty
                        StrBuilderinventory.Append("INSERT INTO INVENTORY_INFO(strItemCode,strUOMX,dblQty,dblRsvQty,dblQtyAvailable,intCompanyID) ")
                        ' With no stock row in the target unit, the scaled figures become a new
                        ' row. For example, source qty 5, reserved 1 and ratio 12 insert qty 60,
                        ' reserved 12 and available 48. A DELETE of every INVENTORY_DETAIL_INFO
                        ' row for the item in the company follows, appended once for each target
                        ' unit that takes this branch.
                        StrBuilderinventory.Append("VALUES (" & FilterString(StrItemCode) & "," & FilterString(dr("STRUOMX").ToString) & "," & dblNewQty)
                        StrBuilderinventory.Append("," & dblFromInvTotalQty & "," & dblForCalculation & "," & intCompanyID & ");")

                        'delete from ebs_inventory_detail for that item
                        StrBuilderinventory.Append("DELETE FROM INVENTORY_DETAIL_INFO WHERE INTCOMPANYID=" & intCompanyID & " and STRITEMCODE =" & FilterString(dr("STRITEMCODE").ToString) & ";")
                    End If
                    ' Closed before the next iteration's ExecuteReader, for the same
                    ' one-reader-per-connection reason.
                    Reader.Close()
                Next dr
            Else
                ' No source-unit stock row exists, so there is nothing to convert: no statements
                ' are built and the method still returns 0.
                Reader.Close()
            End If
            Finally
                ' Closes a reader left open if GetDouble or a later step throws; the exception
                ' then continues to the caller.
                If Reader IsNot Nothing AndAlso Not Reader.IsClosed Then Reader.Close()
            End Try
        End If

        'Close all object
        dsInventory.Dispose()
        ' The detail rows are no longer needed once their statements are in the builder, so the
        ' data set and adapter are released before the batch runs.
        daInventory.Dispose()

        'If string builder not empty, execute it. 
        If StrBuilderinventory.ToString.Trim <> String.Empty Then
            ' The whole batch runs on the same command in one call. The parameters are still
            ' attached but the batch text does not reference them.
            sqlCmd.CommandText = StrBuilderinventory.ToString
            Result = sqlCmd.ExecuteNonQuery()
            ' Only a result of exactly -1 from ExecuteNonQuery gives -1; any row count, including
            ' 0, gives 0.
            If Result = -1 Then
                Return -1
            End If
        End If

        Return 0
    End Function

    'Main update
    Function Update() As String
        ' Flushes alItemUpdate and the child queues. Every batch runs on one command and
        ' connection, so all of them fall inside the single transaction opened below. It returns a
        ' status string, and an exception is rethrown after rollback.
        Dim Str As StringBuilder
        Dim intAff, iterate, iterate2, iterate3 As Integer
        Dim SqlAdapter, UOMAdapter As SqlDataAdapter
        Dim m_dsuom As DataSet
        Dim drv As DataRow
        Dim dc As System.Data.DataColumn
        Dim strSQLQuery As String

        Str = New StringBuilder
        Dim MUpdate As ItemMasterTable
        Dim PackUpdate As ItemPackingTable
        Dim UOMUpdate As ItemUOMTable
        Dim ItemAlternateUpdate As ItemAlternateTable
        Dim ItemUOMMatrixUpdate As ItemUOMMatrixTable
        ' OpenDB sits outside the Try, so a failure to open is thrown before any transaction
        ' starts and the Catch below does not run for it.
        m_DBSetting.OpenDB()
        Try
        ' With no Update row queued, all stages are skipped, including the child queues. Child
        ' rows then stay queued for a later Save or Update.
        If alItemUpdate.Count > 0 Then
            SqlAdapter = New SqlDataAdapter
            SqlAdapter.InsertCommand = New SqlCommand
            SqlAdapter.InsertCommand.Connection = m_DBSetting.DBConnection
            SqlAdapter.InsertCommand.CommandType = CommandType.Text
            ' The transaction is started with plain T-SQL rather than a SqlTransaction object.
            ' Later commands on this connection therefore need no Transaction property to join it,
            ' and it ends only through the COMMIT or ROLLBACK text sent below.
            SqlAdapter.InsertCommand.CommandText = "BEGIN TRANSACTION"
            SqlAdapter.InsertCommand.ExecuteNonQuery()

            ' One UPDATE per queued row is appended, each ending in a semicolon, so all master
            ' rows run as a single batch.
            For iterate = 0 To alItemUpdate.Count - 1
                MUpdate = alItemUpdate(iterate)
                Str.Append("update ITEM_MASTER_INFO set ")
                Str.Append("strItemCode=" & FilterString(MUpdate.strItemCode) & ",")
                Str.Append("strItemDesc=" & FilterString(MUpdate.strItemDesc) & ",")
                Str.Append("strItemSpec=" & FilterString(MUpdate.strItemSpec) & ",")
                Str.Append("strItemGroup=" & FilterString(MUpdate.strItemGroup) & ",")
                Str.Append("strItemCategory=" & FilterString(MUpdate.strItemCategory) & ",")
                Str.Append("strItemRetrieveType=" & FilterString(MUpdate.strItemRetrieveType) & ",")
                Str.Append("intStatus=" & MUpdate.intStatus & ",")
                ' For example, a retrieve type of "N " trims to "N" and writes intShelfLife=NULL,
                ' while any other value writes the stored number, such as intShelfLife=30.
                If Not MUpdate.strItemRetrieveType Is Nothing AndAlso Not MUpdate.strItemRetrieveType.Trim.Equals("N") Then
                    Str.Append("intShelfLife=" & MUpdate.intShelfLife & ",")
                Else
                    Str.Append("intShelfLife=NULL,")
                End If
                Str.Append("strEPC=" & FilterString(MUpdate.strEPC) & ",")
                Str.Append("strItemUOM=" & FilterString(MUpdate.strItemUOM) & ",")
                Str.Append("StrItemType=" & FilterString(MUpdate.StrItemType) & ",")
                Str.Append("IntItemWarranty=" & MUpdate.IntItemWarranty & ",")
                Str.Append("Suppitemcode=" & FilterString(MUpdate.SuppItemCode) & ",")
                Str.Append("strDefOUTUOM=" & FilterString(MUpdate.StrDefOUTUOM) & ",")
                If MUpdate.SIItemReorder <> 0 Then
                    Str.Append("SIItemReorder=" & MUpdate.SIItemReorder & ",")
                Else
                    Str.Append("SIItemReorder=NULL,")
                End If
                If MUpdate.dblItemReorderQty <> 0 Then
                    Str.Append("dblItemReorderQty=" & MUpdate.dblItemReorderQty & ",")
                Else
                    Str.Append("dblItemReorderQty=NULL,")
                End If
                If MUpdate.SIItemMinLevel <> 0 Then
                    Str.Append("SIItemMinLevel=" & MUpdate.SIItemMinLevel & ",")
                Else
                    Str.Append("SIItemMinLevel=NULL,")
                End If
                If MUpdate.SIItemMaxLevel <> 0 Then
                    Str.Append("SIItemMaxLevel=" & MUpdate.SIItemMaxLevel & ",")
                Else
                    Str.Append("SIItemMaxLevel=NULL,")
                End If
                Str.Append("intLeadTime=" & MUpdate.intLeadTime & ",")
                Str.Append("strmanufacturer=" & FilterString(MUpdate.strItemManufacturer) & ",")
                Str.Append("strdimension=" & FilterString(MUpdate.strItemdimension) & ",")
                Str.Append("btImag=" & MUpdate.btImag & ",")
                Str.Append("strreservecol1= " & FilterString(MUpdate.StrReserveCol1) & ",")
                Str.Append("strreservecol2= " & FilterString(MUpdate.StrReserveCol2) & ",")
                Str.Append("strreservecol3= " & FilterString(MUpdate.StrReserveCol3) & ",")
                Str.Append("strreservecol4= " & FilterString(MUpdate.StrReserveCol4) & ",")
                Str.Append("strreservecol5= " & FilterString(MUpdate.StrReserveCol5) & ",")
                Str.Append("strreservecol6= " & FilterString(MUpdate.StrReserveCol6) & ",")
                Str.Append("strreservecol7= " & FilterString(MUpdate.StrReserveCol7) & ",")
                Str.Append("strreservecol8= " & FilterString(MUpdate.StrReserveCol8) & ",")
                If MUpdate.bReserveCol9 = False Then
                    Str.Append("breservecol9=" & 0 & ",")
                Else
                    Str.Append("breservecol9=" & 1 & ",")
                End If
                If MUpdate.bReserveCol10 = False Then
                    Str.Append("breservecol10=" & 0 & ",")
                Else
                    Str.Append("breservecol10=" & 1 & ",")
                End If
                ' The NULL test covers Nothing, blank text and any text that parses to the same
                ' day as CDate("01/01/2000"). Other text, even text IsDate rejects, is quoted with
                ' single quotes doubled.
                If MUpdate.dtReserveCol11 Is Nothing OrElse MUpdate.dtReserveCol11.Trim = String.Empty OrElse (IsDate(MUpdate.dtReserveCol11) AndAlso CDate(MUpdate.dtReserveCol11) = CDate("01/01/2000")) Then
                    'this means the dtReserveCol11 have no value come in
                    Str.Append("dtreserveCol11=NULL,")
                Else
                    Str.Append("dtreserveCol11='" & MUpdate.dtReserveCol11.Replace("'", "''") & "',")
                End If


                If MUpdate.dtReserveCol12 Is Nothing OrElse MUpdate.dtReserveCol12.Trim = String.Empty OrElse (IsDate(MUpdate.dtReserveCol12) AndAlso CDate(MUpdate.dtReserveCol12) = CDate("01/01/2000")) Then
                    Str.Append("dtreserveCol12=NULL,")
                Else
                    Str.Append("dtreserveCol12='" & MUpdate.dtReserveCol12.Replace("'", "''") & "',")
                End If
                Str.Append("StrreserveCol13=" & MUpdate.StrReserveCol13 & ",")
                Str.Append("StrreserveCol14=" & MUpdate.StrReserveCol14 & ",")
                Str.Append("strreservecol15=" & FilterString(MUpdate.StrReserveCol15) & " ")

                ' The row is matched by intItemId alone, so this batch can change strItemCode. The
                ' child stages then look up the master row by the code carried in their own rows,
                ' which must therefore match the code written here.
                Str.Append("WHERE intItemId=" & MUpdate.intItemID & ";")
            Next
            ' Cleared before the batch executes, so these rows are dropped even if the batch fails
            ' or throws.
            alItemUpdate.Clear()
            'This is main sql which update the code
            SqlAdapter.InsertCommand.CommandText = Str.ToString
            ' ExecuteNonQuery returns the rows affected by the whole batch. Only exactly -1 is
            ' treated as failure, so a batch that matches no row returns 0 and the flush carries
            ' on.
            intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
            If intAff = -1 Then
                SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                SqlAdapter.InsertCommand.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return "Error Update Master Table"
            End If

            ' Packing stage: only the first queued row deletes anything. It removes every
            ' ITEM_PACKING_INFO row for its item and company and then inserts itself, unless it is
            ' the only row and is marked "Delete". Every later row is only inserted, whatever its
            ' strType. For example, two rows for item "ab" with packs 3 and 7 produce one DELETE
            ' for 'AB' and two inserts.
            Str = New StringBuilder
            For iterate = 0 To alPackingUpdate.Count - 1
                PackUpdate = alPackingUpdate(iterate)
                If iterate = 0 Then
                    If iterate = alPackingUpdate.Count - 1 And PackUpdate.strType = "Delete" Then
                        Str.Append("Delete From ITEM_PACKING_INFO WHERE strItemCode=" & FilterString(PackUpdate.strItemCode.ToUpper) & " AND intCompanyID=" & PackUpdate.intCompanyID & ";")

                    Else
                        Str.Append("Delete From ITEM_PACKING_INFO WHERE strItemCode=" & FilterString(PackUpdate.strItemCode.Trim.ToUpper) & " AND intCompanyID=" & PackUpdate.intCompanyID & ";")

                        Str.Append("Insert into ITEM_PACKING_INFO(")
                        Str.Append("intItemPackingId,")
                        Str.Append("intPackId,")
                        Str.Append("intCompanyId,")
                        Str.Append("strItemCode")
                        ' INSERT…SELECT copies intItemId and strItemCode from the master row, so
                        ' the new row's intItemPackingId is the item's ID. If no master row
                        ' matches the company and the trimmed, upper-cased code, nothing is
                        ' inserted and no error is raised.
                        Str.Append(") select intItemId,")
                        Str.Append(PackUpdate.intPackID & ",")
                        Str.Append(PackUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                        Str.Append(PackUpdate.intCompanyID & " AND strItemCode=" & FilterString(PackUpdate.strItemCode.Trim.ToUpper) & ";")
                    End If
                Else
                    Str.Append("Insert into ITEM_PACKING_INFO(")
                    Str.Append("intItemPackingId,")
                    Str.Append("intPackId,")
                    Str.Append("intCompanyId,")
                    Str.Append("strItemCode")
                    Str.Append(") select intItemId,")
                    Str.Append(PackUpdate.intPackID & ",")
                    Str.Append(PackUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                    Str.Append(PackUpdate.intCompanyID & " AND strItemCode=" & FilterString(PackUpdate.strItemCode.Trim.ToUpper) & ";")
                End If
            Next
            ' Cleared before execution, like the master queue.
            alPackingUpdate.Clear()

            If Not Str.ToString.Trim = String.Empty Then
                SqlAdapter.InsertCommand.CommandText = Str.ToString
                intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
                ' A -1 here rolls back the master changes as well, because they share the
                ' transaction.
                If intAff = -1 Then
                    SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                    SqlAdapter.Dispose()
                    m_DBSetting.CloseDB()
                    Return "Error Update Packing"
                End If

            End If

            '======================================================================
            Str = New StringBuilder
            ' UOM stage. m_dsuom takes one snapshot of ITEM_UOM_INFO for the first queued row's
            ' item, before this stage's DELETE runs. After the delete-and-insert, an UPDATE can
            ' then copy the old row's remaining column values back.
            m_dsuom = New DataSet
            For iterate = 0 To alItemUom.Count - 1
                UOMUpdate = alItemUom(iterate)

                If m_dsuom.Tables.Count <= 0 Then
                    UOMAdapter = New SqlDataAdapter
                    UOMAdapter.SelectCommand = New SqlCommand
                    UOMAdapter.SelectCommand.Connection = m_DBSetting.DBConnection
                    ' Runs on the open connection inside the transaction, so it sees the master
                    ' changes already executed above.
                    UOMAdapter.SelectCommand.CommandText = "Select * from ITEM_UOM_INFO WHERE strItemCode=" & FilterString(UOMUpdate.StrItemCode.ToUpper) & " AND intcompanyid=" & UOMUpdate.intCompanyID
                    UOMAdapter.Fill(m_dsuom, "MAIN")
                End If

                If iterate = 0 Then
                    ' The first-row rule matches the packing stage, but strType is compared with
                    ' DataSetOperation.Delete.
                    If iterate = alItemUom.Count - 1 And UOMUpdate.strType = DataSetOperation.Delete Then

                        Str.Append("delete from ITEM_UOM_INFO WHERE strItemCode= " & FilterString(UOMUpdate.StrItemCode.ToUpper) & " AND intCompanyID=" & UOMUpdate.intCompanyID & ";")

                    Else
                        'Remove the item uom info first
                        Str.Append("delete from ITEM_UOM_INFO WHERE strItemCode= " & FilterString(UOMUpdate.StrItemCode.ToUpper) & " AND intCompanyID=" & UOMUpdate.intCompanyID & ";")

                        ' The new row's intItemUOMId is the master's intItemId, so every UOM row
                        ' this stage inserts for one item carries that same value.
                        Str.Append("Insert into ITEM_UOM_INFO(")
                        Str.Append("intItemUOMId,")
                        Str.Append("strItemUOM,")
                        Str.Append("intCompanyID,strItemCode")
                        Str.Append(") select intItemId,")
                        Str.Append(FilterString(UOMUpdate.StrItemUOM) & ",")
                        Str.Append(UOMUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                        Str.Append(UOMUpdate.intCompanyID & " AND strItemCode=" & FilterString(UOMUpdate.StrItemCode.Trim.ToUpper) & ";")

                        Dim drexist() As DataRow = Nothing

                        ' Looks in the snapshot for the same item code and unit. On a match, an
                        ' UPDATE that restores the old row's other columns is appended after the
                        ' INSERT, so those values survive the delete.
                        drexist = m_dsuom.Tables(0).Select("strItemCode=" & FilterString(UOMUpdate.StrItemCode) & "AND strItemUOM=" & FilterString(UOMUpdate.StrItemUOM))
                        If drexist.Length > 0 Then

                            strSQLQuery = String.Empty

                            ' Only the first matching snapshot row is used; the Exit For below
                            ' leaves after building one statement.
                            For Each drv In drexist

                                'Dealing with the primary key and cannot change
                                strSQLQuery = "update ITEM_uom_INFO SET "

                                If drv.RowState = DataRowState.Deleted Then
                                Else

                                    For Each dc In drv.Table.Columns

                                        ' These six columns are left out and every other snapshot
                                        ' column is copied. The first copied column follows SET
                                        ' directly and each later one gets a leading comma.
                                        If Not dc.ColumnName = "intItemUOMId" And _
                                            Not dc.ColumnName = "strItemUOM" And _
                                            Not dc.ColumnName = "intCompanyID" And _
                                            Not dc.ColumnName = "strItemCode" And _
                                            Not dc.ColumnName = "strItemUOMCode" And _
                                            Not dc.ColumnName = "strItemUOMDesc" Then

                                            If Not strSQLQuery.EndsWith("SET ") Then
                                                strSQLQuery = strSQLQuery & ","
                                            End If

                                            ' A value whose Common.GetString text trims to empty
                                            ' becomes NULL. Any other value goes as quoted text
                                            ' with single quotes doubled, whatever the column
                                            ' type.
                                            If Common.GetString(drv.Item(dc)).Trim = String.Empty Then
                                                strSQLQuery = strSQLQuery & dc.ColumnName & "=NULL"
                                            Else
                                                strSQLQuery = strSQLQuery & dc.ColumnName & "='" & drv.Item(dc).ToString().Replace("'", "''") & "'"
                                            End If
                                        End If

                                    Next

                                End If

                                ' The row is matched by strItemCode and the snapshot's
                                ' intItemUomId value.
                                strSQLQuery = strSQLQuery & " where strItemCode='" & drv.Item("strItemCode").ToString.Replace("'", "''") & "' AND intItemUomID=" & drv.Item("intItemUomId").ToString & ";"

                                Exit For
                            Next

                            If strSQLQuery.Trim <> String.Empty Then
                                Str.Append(strSQLQuery)
                            End If

                        End If
                    End If
                Else
                    ' A later row is only inserted and never deletes, but it still gets the
                    ' restore lookup below.
                    Str.Append("Insert into ITEM_UOM_INFO(")
                    Str.Append("intItemUOMId,")
                    Str.Append("strItemUOM,")
                    Str.Append("intCompanyID,strItemCode")
                    Str.Append(") select intItemId,")
                    Str.Append(FilterString(UOMUpdate.StrItemUOM) & ",")
                    Str.Append(UOMUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                    Str.Append(UOMUpdate.intCompanyID & " AND strItemCode=" & FilterString(UOMUpdate.StrItemCode.Trim.ToUpper) & ";")

                    Dim drexist() As DataRow = Nothing

                    ' The snapshot holds only the first row's item, so a row for another item
                    ' never finds a match here.
                    drexist = m_dsuom.Tables(0).Select("strItemCode=" & FilterString(UOMUpdate.StrItemCode) & "AND strItemUOM=" & FilterString(UOMUpdate.StrItemUOM))
                    If drexist.Length > 0 Then

                        strSQLQuery = String.Empty

                        For Each drv In drexist

                            'Dealing with the primary key and cannot change
                            strSQLQuery = "update ITEM_uom_INFO SET "

                            If drv.RowState = DataRowState.Deleted Then
                            Else

                                For Each dc In drv.Table.Columns

                                    If Not dc.ColumnName = "intItemUOMId" And _
                                        Not dc.ColumnName = "strItemUOM" And _
                                        Not dc.ColumnName = "intCompanyID" And _
                                        Not dc.ColumnName = "strItemCode" And _
                                        Not dc.ColumnName = "strItemUOMCode" And _
                                        Not dc.ColumnName = "strItemUOMDesc" Then

                                        If Not strSQLQuery.EndsWith("SET ") Then
                                            strSQLQuery = strSQLQuery & ","
                                        End If

                                        If Common.GetString(drv.Item(dc)).Trim = String.Empty Then
                                            strSQLQuery = strSQLQuery & dc.ColumnName & "=NULL"
                                        Else
                                            strSQLQuery = strSQLQuery & dc.ColumnName & "='" & drv.Item(dc).ToString().Replace("'", "''") & "'"
                                        End If
                                    End If

                                Next

                            End If

                            strSQLQuery = strSQLQuery & " where strItemCode='" & drv.Item("strItemCode").ToString.Replace("'", "''") & "' AND intItemUomID=" & drv.Item("intItemUomId").ToString & ";"

                            Exit For
                        Next

                        If strSQLQuery.Trim <> String.Empty Then
                            Str.Append(strSQLQuery)
                        End If

                    End If
                End If
            Next

            ' Cleared before the batch executes, like the earlier queues.
            alItemUom.Clear()

            If Not Str.ToString.Trim = String.Empty Then
                SqlAdapter.InsertCommand.CommandText = Str.ToString
                intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
                If intAff = -1 Then
                    SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                    SqlAdapter.Dispose()
                    m_DBSetting.CloseDB()
                    Return "Error Update UOM"
                End If

            End If

            'Update Matrix 
            Str = New StringBuilder
            ' Matrix stage: the first row clears ITEM_UOM_MATRIX for its item and company, and
            ' unless it is a lone Delete row it is inserted along with every later row.
            ' strItemCode comes from the master row, so a code with no master row inserts nothing.
            For iterate3 = 0 To alItemUOMMatrix.Count - 1
                ItemUOMMatrixUpdate = alItemUOMMatrix(iterate3)
                If iterate3 = 0 Then
                    If iterate3 = alItemUOMMatrix.Count - 1 And ItemUOMMatrixUpdate.strType = DataSetOperation.Delete Then

                        Str.Append("delete from ITEM_UOM_MATRIX WHERE strItemCode= " & FilterString(ItemUOMMatrixUpdate.StrItemCode.ToUpper) & " AND intCompanyID=" & ItemUOMMatrixUpdate.intCompanyID & ";")

                    Else
                        Str.Append("delete from ITEM_UOM_MATRIX WHERE strItemCode= " & FilterString(ItemUOMMatrixUpdate.StrItemCode.ToUpper) & " AND intCompanyID=" & ItemUOMMatrixUpdate.intCompanyID & ";")

                        Str.Append("Insert into ITEM_UOM_MATRIX(")
                        Str.Append("isDefaultUOM,")
                        Str.Append("strUOMX,")
                        Str.Append("strUOMY,")
                        Str.Append("strRATIO,")
                        Str.Append("intCompanyID,strItemCode")
                        Str.Append(") select ")

                        ' True is written as 1 and False as 0.
                        If ItemUOMMatrixUpdate.IsDefaultUOM = True Then
                            Str.Append(1 & ",")
                        Else
                            Str.Append(0 & ",")
                        End If
                        Str.Append(FilterString(ItemUOMMatrixUpdate.StrUOMX) & ",")
                        Str.Append(FilterString(ItemUOMMatrixUpdate.StrUOMY) & ",")
                        ' The ratio is written unquoted; for example, 12.5 becomes 12.5 in the SQL
                        ' text.
                        Str.Append(ItemUOMMatrixUpdate.StrRatio & ",")

                        Str.Append(ItemUOMMatrixUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                        Str.Append(ItemUOMMatrixUpdate.intCompanyID & " AND strItemCode=" & FilterString(ItemUOMMatrixUpdate.StrItemCode.Trim.ToUpper) & ";")
                    End If
                Else
                    Str.Append("Insert into ITEM_UOM_MATRIX(")
                    Str.Append("isDefaultUOM,")
                    Str.Append("strUOMX,")
                    Str.Append("strUOMY,")
                    Str.Append("strRATIO,")
                    Str.Append("intCompanyID,strItemCode")
                    Str.Append(") select ")
                    If ItemUOMMatrixUpdate.IsDefaultUOM = True Then
                        Str.Append(1 & ",")
                    Else
                        Str.Append(0 & ",")
                    End If

                    Str.Append(FilterString(ItemUOMMatrixUpdate.StrUOMX) & ",")
                    Str.Append(FilterString(ItemUOMMatrixUpdate.StrUOMY) & ",")
                    Str.Append(ItemUOMMatrixUpdate.StrRatio & ",")

                    Str.Append(ItemUOMMatrixUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                    Str.Append(ItemUOMMatrixUpdate.intCompanyID & " AND strItemCode=" & FilterString(ItemUOMMatrixUpdate.StrItemCode.Trim.ToUpper) & ";")
                End If
            Next
            alItemUOMMatrix.Clear()

            If Not Str.ToString.Trim = String.Empty Then
                SqlAdapter.InsertCommand.CommandText = Str.ToString
                intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
                If intAff = -1 Then
                    SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                    SqlAdapter.Dispose()
                    m_DBSetting.CloseDB()
                    Return "Error Update UOM Matrix "
                End If

            End If

            '=======

            Str = New StringBuilder
            ' Alternate stage: it follows the same first-row delete rule as packing, and strType
            ' is again compared with the string "Delete".
            For iterate2 = 0 To alItemAlternateUpdate.Count - 1
                ItemAlternateUpdate = alItemAlternateUpdate(iterate2)
                If iterate2 = 0 Then
                    If iterate2 = alItemAlternateUpdate.Count - 1 And ItemAlternateUpdate.strType = "Delete" Then
                        Str.Append("Delete From ITEM_alternate_INFO WHERE strItemCode=" & FilterString(ItemAlternateUpdate.strItemCode.ToUpper) & " AND intCompanyID=" & ItemAlternateUpdate.intCompanyID & ";")
                    Else
                        Str.Append("Delete From ITEM_alternate_INFO WHERE strItemCode=" & FilterString(ItemAlternateUpdate.strItemCode.ToUpper) & " AND intCompanyID=" & ItemAlternateUpdate.intCompanyID & ";")

                        Str.Append("Insert into ITEM_alternate_INFO(")
                        Str.Append("intItemID,")
                        Str.Append("intalternateItemID,")
                        Str.Append("intCompanyId,")
                        Str.Append("strItemCode")
                        Str.Append(") select intItemId,")
                        ' The alternate's ID is taken from the queued row, while the item's own ID
                        ' and code come from the master row.
                        Str.Append(ItemAlternateUpdate.intAltItemID & ",")
                        Str.Append(ItemAlternateUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                        Str.Append(ItemAlternateUpdate.intCompanyID & " AND strItemCode=" & FilterString(ItemAlternateUpdate.strItemCode.Trim.ToUpper) & ";")
                    End If
                Else
                    Str.Append("Insert into ITEM_alternate_INFO(")
                    Str.Append("intItemID,")
                    Str.Append("intalternateItemID,")
                    Str.Append("intCompanyId,")
                    Str.Append("strItemCode")
                    Str.Append(") select intItemId,")
                    Str.Append(ItemAlternateUpdate.intAltItemID & ",")
                    Str.Append(ItemAlternateUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                    Str.Append(ItemAlternateUpdate.intCompanyID & " AND strItemCode=" & FilterString(ItemAlternateUpdate.strItemCode.Trim.ToUpper) & ";")
                End If

            Next
            alItemAlternateUpdate.Clear()

            If Not Str.ToString.Trim = String.Empty Then
                SqlAdapter.InsertCommand.CommandText = Str.ToString
                intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
                If intAff = -1 Then
                    SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                    SqlAdapter.Dispose()
                    m_DBSetting.CloseDB()
                    ' This failure text has no constant among the ones at the end of the class.
                    Return "Error Update Customer Detail"
                End If
                ' The commit appears in both branches because the alternate stage is the last one.
                ' It runs even when every child queue was empty and only the master batch ran.
                SqlAdapter.InsertCommand.CommandText = "COMMIT TRANSACTION"
                SqlAdapter.InsertCommand.ExecuteNonQuery()
                SqlAdapter.Dispose()
                m_DBSetting.CloseDB()
                Return "Update Success"
            Else
                SqlAdapter.InsertCommand.CommandText = "COMMIT TRANSACTION"
                SqlAdapter.InsertCommand.ExecuteNonQuery()
                SqlAdapter.Dispose()
                m_DBSetting.CloseDB()
                Return "Update Success"
            End If
        End If
        Catch
            ' Any exception from building or running a batch ends up here. The @@TRANCOUNT guard
            ' rolls back only if a transaction is still open, and the connection is closed before
            ' the exception is rethrown.
            Try
                If SqlAdapter IsNot Nothing AndAlso SqlAdapter.InsertCommand IsNot Nothing Then
                    SqlAdapter.InsertCommand.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                End If
            Finally
                m_DBSetting.CloseDB()
            End Try
            ' A bare Throw rethrows the original exception with its stack trace intact.
            Throw
        End Try
        ' Reached only when alItemUpdate was empty at the start.
        m_DBSetting.CloseDB()
        Return "No Updatable Data"
    End Function
    ''' <summary>
    ''' Runs the same staged transaction as Update, but takes its master rows from alMasterUpdate
    ''' and shares the four child queues. Each master row is written with an UPDATE, not an INSERT,
    ''' so the item must already exist in ITEM_MASTER_INFO for anything to change.
    ''' </summary>
    Function Save() As String
        Dim Str As StringBuilder
        Dim intAff, iterate, iterate2, iterate3 As Integer
        Dim SqlAdapter, UOMAdapter As SqlDataAdapter

        Str = New StringBuilder
        Dim PUpdate As ItemMasterTable
        Dim PackUpdate As ItemPackingTable
        Dim UOMUpdate As ItemUOMTable
        Dim ItemAlternateUpdate As ItemAlternateTable
        Dim ItemUOMMatrixUpdate As ItemUOMMatrixTable
        Dim m_dsuom As DataSet
        Dim drv As DataRow
        Dim dc As System.Data.DataColumn
        Dim strSQLQuery As String

        ' OpenDB sits outside the Try, so a failure to open is thrown before any transaction
        ' starts.
        m_DBSetting.OpenDB()
        Try
        ' With no Save row queued, all stages are skipped and the child queues stay as they are.
        If alMasterUpdate.Count > 0 Then
            SqlAdapter = New SqlDataAdapter
            SqlAdapter.InsertCommand = New SqlCommand
            SqlAdapter.InsertCommand.Connection = m_DBSetting.DBConnection
            SqlAdapter.InsertCommand.CommandType = CommandType.Text
            ' This is the same server-side transaction as in Update, so every later command on
            ' this connection joins it.
            SqlAdapter.InsertCommand.CommandText = "BEGIN TRANSACTION"
            SqlAdapter.InsertCommand.ExecuteNonQuery()
            For iterate = 0 To alMasterUpdate.Count - 1
                PUpdate = alMasterUpdate(iterate)
                Str.Append("update ITEM_MASTER_INFO set ")
                Str.Append("strItemCode=" & FilterString(PUpdate.strItemCode) & ",")
                Str.Append("strItemDesc=" & FilterString(PUpdate.strItemDesc) & ",")
                Str.Append("strItemSpec=" & FilterString(PUpdate.strItemSpec) & ",")
                Str.Append("strItemGroup=" & FilterString(PUpdate.strItemGroup) & ",")
                Str.Append("strItemCategory=" & FilterString(PUpdate.strItemCategory) & ",")
                Str.Append("strItemRetrieveType=" & FilterString(PUpdate.strItemRetrieveType) & ",")
                Str.Append("intStatus=" & PUpdate.intStatus & ",")
                If Not PUpdate.strItemRetrieveType Is Nothing AndAlso Not PUpdate.strItemRetrieveType.Trim.Equals("N") Then
                    Str.Append("intShelfLife=" & PUpdate.intShelfLife & ",")
                Else
                    Str.Append("intShelfLife=NULL,") 'if Non-Traking nothing need to prepare for shelflife
                End If
                Str.Append("strEPC=" & FilterString(PUpdate.strEPC) & ",")
                Str.Append("strItemUOM=" & FilterString(PUpdate.strItemUOM) & ",")
                ' Unlike Update, Save writes the company ID back. Because the WHERE clause also
                ' matches on it, the stored value stays the same.
                Str.Append("intCompanyID=" & PUpdate.intCompanyID & ",")
                Str.Append("StrItemType=" & FilterString(PUpdate.StrItemType) & ",")
                Str.Append("IntItemWarranty=" & PUpdate.IntItemWarranty & ",")
                Str.Append("Suppitemcode=" & FilterString(PUpdate.SuppItemCode) & ",")
                Str.Append("strDefOUTUOM=" & FilterString(PUpdate.StrDefOUTUOM) & ",")
                If PUpdate.SIItemReorder <> 0 Then
                    Str.Append("SIItemReorder=" & PUpdate.SIItemReorder & ",")
                Else
                    Str.Append("SIItemReorder=NULL,")
                End If
                If PUpdate.dblItemReorderQty <> 0 Then
                    Str.Append("dblItemReorderQty=" & PUpdate.dblItemReorderQty & ",")
                Else
                    Str.Append("dblItemReorderQty=NULL,")
                End If
                If PUpdate.SIItemMinLevel <> 0 Then
                    Str.Append("SIItemMinLevel=" & PUpdate.SIItemMinLevel & ",")
                Else
                    Str.Append("SIItemMinLevel=NULL,")
                End If
                If PUpdate.SIItemMaxLevel <> 0 Then
                    Str.Append("SIItemMaxLevel=" & PUpdate.SIItemMaxLevel & ",")
                Else
                    Str.Append("SIItemMaxLevel=NULL,")
                End If
                Str.Append("intLeadTime=" & PUpdate.intLeadTime & ",")
                Str.Append("strmanufacturer=" & FilterString(PUpdate.strItemManufacturer) & ",")
                Str.Append("strdimension=" & FilterString(PUpdate.strItemdimension) & ",")
                Str.Append("btImag=" & PUpdate.btImag & ",")
                Str.Append("strreservecol1= " & FilterString(PUpdate.StrReserveCol1) & ",")
                Str.Append("strreservecol2= " & FilterString(PUpdate.StrReserveCol2) & ",")
                Str.Append("strreservecol3= " & FilterString(PUpdate.StrReserveCol3) & ",")
                Str.Append("strreservecol4= " & FilterString(PUpdate.StrReserveCol4) & ",")
                Str.Append("strreservecol5= " & FilterString(PUpdate.StrReserveCol5) & ",")
                Str.Append("strreservecol6= " & FilterString(PUpdate.StrReserveCol6) & ",")
                Str.Append("strreservecol7= " & FilterString(PUpdate.StrReserveCol7) & ",")
                Str.Append("strreservecol8= " & FilterString(PUpdate.StrReserveCol8) & ",")
                If PUpdate.bReserveCol9 = False Then
                    Str.Append("breservecol9=" & 0 & ",")
                Else
                    Str.Append("breservecol9=" & 1 & ",")
                End If
                If PUpdate.bReserveCol10 = False Then
                    Str.Append("breservecol10=" & 0 & ",")
                Else
                    Str.Append("breservecol10=" & 1 & ",")
                End If
                If PUpdate.dtReserveCol11 Is Nothing OrElse PUpdate.dtReserveCol11.Trim = String.Empty OrElse (IsDate(PUpdate.dtReserveCol11) AndAlso CDate(PUpdate.dtReserveCol11) = CDate("01/01/2000")) Then
                    Str.Append("dtreserveCol11=NULL,")
                Else
                    Str.Append("dtreserveCol11='" & PUpdate.dtReserveCol11.Replace("'", "''") & "',")
                End If

                If PUpdate.dtReserveCol12 Is Nothing OrElse PUpdate.dtReserveCol12.Trim = String.Empty OrElse (IsDate(PUpdate.dtReserveCol12) AndAlso CDate(PUpdate.dtReserveCol12) = CDate("01/01/2000")) Then
                    Str.Append("dtreserveCol12=NULL,")
                Else
                    Str.Append("dtreserveCol12='" & PUpdate.dtReserveCol12.Replace("'", "''") & "',")
                End If
                Str.Append("StrreserveCol13=" & PUpdate.StrReserveCol13 & ",")
                Str.Append("StrreserveCol14=" & PUpdate.StrReserveCol14 & ",")
                Str.Append("strreservecol15=" & FilterString(PUpdate.StrReserveCol15) & " ")

                ' The row is matched by company and item code, and the company test appears twice.
                ' A code with no matching row changes nothing, and this still counts as success
                ' because only -1 fails.
                Str.Append("where intcompanyid=" & PUpdate.intCompanyID)
                Str.Append(" AND strItemCode=" & FilterString(PUpdate.strItemCode) & " AND intCompanyID=" & PUpdate.intCompanyID & ";")

            Next

            ' Cleared before the batch executes, so these rows are dropped even on failure.
            alMasterUpdate.Clear()

            SqlAdapter.InsertCommand.CommandText = Str.ToString
            intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
            ' A result of exactly -1 rolls back and returns the text held in intMasterFailed.
            If intAff = -1 Then
                SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                SqlAdapter.InsertCommand.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return "Error Update Master Table"
            End If

            'Update Packing Start from here
            Str = New StringBuilder
            ' Packing follows the same first-row delete rule as in Update.
            For iterate = 0 To alPackingUpdate.Count - 1
                PackUpdate = alPackingUpdate(iterate)
                If iterate = 0 Then
                    If iterate = alPackingUpdate.Count - 1 And PackUpdate.strType = "Delete" Then
                        Str.Append("Delete From ITEM_PACKING_INFO WHERE strItemCode=" & FilterString(PackUpdate.strItemCode.Trim.ToUpper) & " AND intCompanyID=" & PackUpdate.intCompanyID & ";")

                    Else

                        Str.Append("Delete From ITEM_PACKING_INFO WHERE strItemCode=" & FilterString(PackUpdate.strItemCode.Trim.ToUpper) & " AND intCompanyID=" & PackUpdate.intCompanyID & ";")
                        Str.Append("Insert into ITEM_PACKING_INFO(")
                        Str.Append("intItemPackingId,")
                        Str.Append("intPackId,")
                        Str.Append("intCompanyId,")
                        Str.Append("strItemCode")
                        Str.Append(") select intItemId,")
                        Str.Append(PackUpdate.intPackID & ",")
                        Str.Append(PackUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                        Str.Append(PackUpdate.intCompanyID & " AND strItemCode=" & FilterString(PackUpdate.strItemCode.Trim.ToUpper) & ";")
                    End If
                Else

                    Str.Append("Insert into ITEM_PACKING_INFO(")
                    Str.Append("intItemPackingId,")
                    Str.Append("intPackId,")
                    Str.Append("intCompanyId,")
                    Str.Append("strItemCode")
                    Str.Append(") select intItemId,")
                    Str.Append(PackUpdate.intPackID & ",")
                    Str.Append(PackUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                    Str.Append(PackUpdate.intCompanyID & " AND strItemCode=" & FilterString(PackUpdate.strItemCode.Trim.ToUpper) & ";")
                End If
            Next
            alPackingUpdate.Clear()

            If Not Str.ToString.Trim = String.Empty Then
                SqlAdapter.InsertCommand.CommandText = Str.ToString
                intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
                If intAff = -1 Then
                    SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                    SqlAdapter.Dispose()
                    m_DBSetting.CloseDB()
                    ' This text equals intDocumentCodeDulplicate; Update returns "Error Update
                    ' Packing" for the same stage.
                    Return "Error Add New Item during Update Multiple"
                End If

            End If

            'Insert the Item UOM START from here
            Str = New StringBuilder
            ' The UOM stage snapshots, deletes, inserts and restores exactly as in Update.
            m_dsuom = New DataSet
            For iterate = 0 To alItemUom.Count - 1
                UOMUpdate = alItemUom(iterate)

                If m_dsuom.Tables.Count <= 0 Then
                    UOMAdapter = New SqlDataAdapter
                    UOMAdapter.SelectCommand = New SqlCommand
                    UOMAdapter.SelectCommand.Connection = m_DBSetting.DBConnection
                    UOMAdapter.SelectCommand.CommandText = "Select * from ITEM_UOM_INFO WHERE strItemCode=" & FilterString(UOMUpdate.StrItemCode.ToUpper) & " AND intcompanyid=" & UOMUpdate.intCompanyID
                    UOMAdapter.Fill(m_dsuom, "MAIN")
                End If

                If iterate = 0 Then
                    If iterate = alItemUom.Count - 1 And UOMUpdate.strType = DataSetOperation.Delete Then
                        Str.Append("delete from ITEM_UOM_INFO WHERE strItemCode= " & FilterString(UOMUpdate.StrItemCode.ToUpper) & " AND intCompanyID=" & UOMUpdate.intCompanyID & ";")
                    Else

                        Str.Append("delete from ITEM_UOM_INFO WHERE strItemCode= " & FilterString(UOMUpdate.StrItemCode.ToUpper) & " AND intCompanyID=" & UOMUpdate.intCompanyID & ";")

                        Str.Append("Insert into ITEM_UOM_INFO(")
                        Str.Append("intItemUOMId,")
                        Str.Append("strItemUOM,")
                        Str.Append("intCompanyID,strItemCode")
                        Str.Append(") select intItemId,")
                        Str.Append(FilterString(UOMUpdate.StrItemUOM) & ",")
                        Str.Append(UOMUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                        Str.Append(UOMUpdate.intCompanyID & " AND strItemCode=" & FilterString(UOMUpdate.StrItemCode.Trim.ToUpper) & ";")

                        Dim drexist() As DataRow = Nothing

                        ' The snapshot holds only the first row's item, so only rows for that item
                        ' can have their old column values restored.
                        drexist = m_dsuom.Tables(0).Select("strItemCode=" & FilterString(UOMUpdate.StrItemCode) & "AND strItemUOM=" & FilterString(UOMUpdate.StrItemUOM))
                        If drexist.Length > 0 Then

                            strSQLQuery = String.Empty

                            For Each drv In drexist

                                'Dealing with the primary key and cannot change
                                strSQLQuery = "update ITEM_uom_INFO SET "

                                If drv.RowState = DataRowState.Deleted Then
                                Else

                                    For Each dc In drv.Table.Columns

                                        If Not dc.ColumnName = "intItemUOMId" And _
                                            Not dc.ColumnName = "strItemUOM" And _
                                            Not dc.ColumnName = "intCompanyID" And _
                                            Not dc.ColumnName = "strItemCode" And _
                                            Not dc.ColumnName = "strItemUOMCode" And _
                                            Not dc.ColumnName = "strItemUOMDesc" Then

                                            If Not strSQLQuery.EndsWith("SET ") Then
                                                strSQLQuery = strSQLQuery & ","
                                            End If

                                            If Common.GetString(drv.Item(dc)).Trim = String.Empty Then
                                                strSQLQuery = strSQLQuery & dc.ColumnName & "=NULL"
                                            Else
                                                strSQLQuery = strSQLQuery & dc.ColumnName & "='" & drv.Item(dc).ToString().Replace("'", "''") & "'"
                                            End If
                                        End If

                                    Next

                                End If

                                strSQLQuery = strSQLQuery & " where strItemCode='" & drv.Item("strItemCode").ToString.Replace("'", "''") & "' AND intItemUomID=" & drv.Item("intItemUomId").ToString & ";"

                                Exit For
                            Next

                            If strSQLQuery.Trim <> String.Empty Then
                                Str.Append(strSQLQuery)
                            End If

                        End If

                    End If
                Else
                    Str.Append("Insert into ITEM_UOM_INFO(")
                    Str.Append("intItemUOMId,")
                    Str.Append("strItemUOM,")
                    Str.Append("intCompanyID,strItemCode")
                    Str.Append(") select intItemId,")
                    Str.Append(FilterString(UOMUpdate.StrItemUOM) & ",")
                    Str.Append(UOMUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                    Str.Append(UOMUpdate.intCompanyID & " AND strItemCode=" & FilterString(UOMUpdate.StrItemCode.Trim.ToUpper) & ";")

                    Dim drexist() As DataRow = Nothing

                    drexist = m_dsuom.Tables(0).Select("strItemCode=" & FilterString(UOMUpdate.StrItemCode) & "AND strItemUOM=" & FilterString(UOMUpdate.StrItemUOM))
                    If drexist.Length > 0 Then

                        strSQLQuery = String.Empty

                        For Each drv In drexist

                            'Dealing with the primary key and cannot change
                            strSQLQuery = "update ITEM_uom_INFO SET "

                            If drv.RowState = DataRowState.Deleted Then
                            Else

                                For Each dc In drv.Table.Columns

                                    If Not dc.ColumnName = "intItemUOMId" And _
                                        Not dc.ColumnName = "strItemUOM" And _
                                        Not dc.ColumnName = "intCompanyID" And _
                                        Not dc.ColumnName = "strItemCode" And _
                                        Not dc.ColumnName = "strItemUOMCode" And _
                                        Not dc.ColumnName = "strItemUOMDesc" Then

                                        If Not strSQLQuery.EndsWith("SET ") Then
                                            strSQLQuery = strSQLQuery & ","
                                        End If

                                        If Common.GetString(drv.Item(dc)).Trim = String.Empty Then
                                            strSQLQuery = strSQLQuery & dc.ColumnName & "=NULL"
                                        Else
                                            strSQLQuery = strSQLQuery & dc.ColumnName & "='" & drv.Item(dc).ToString().Replace("'", "''") & "'"
                                        End If
                                    End If

                                Next

                            End If

                            strSQLQuery = strSQLQuery & " where strItemCode='" & drv.Item("strItemCode").ToString.Replace("'", "''") & "' AND intItemUomID=" & drv.Item("intItemUomId").ToString & ";"

                            Exit For
                        Next

                        If strSQLQuery.Trim <> String.Empty Then
                            Str.Append(strSQLQuery)
                        End If

                    End If
                End If
            Next
            alItemUom.Clear()

            If Not Str.ToString.Trim = String.Empty Then
                SqlAdapter.InsertCommand.CommandText = Str.ToString
                intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
                If intAff = -1 Then
                    SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                    SqlAdapter.Dispose()
                    m_DBSetting.CloseDB()
                    ' This text equals intSaveTransFailed, and Update returns the same text for
                    ' its UOM stage.
                    Return "Error Update UOM"
                End If

            End If

            'Update Matrix 
            Str = New StringBuilder
            ' The matrix stage follows the same first-row delete rule as in Update.
            For iterate3 = 0 To alItemUOMMatrix.Count - 1
                ItemUOMMatrixUpdate = alItemUOMMatrix(iterate3)
                If iterate3 = 0 Then
                    If iterate3 = alItemUOMMatrix.Count - 1 And ItemUOMMatrixUpdate.strType = DataSetOperation.Delete Then
                        Str.Append("delete from ITEM_UOM_MATRIX WHERE strItemCode= " & FilterString(ItemUOMMatrixUpdate.StrItemCode.ToUpper) & " AND intCompanyID=" & ItemUOMMatrixUpdate.intCompanyID & ";")
                    Else
                        Str.Append("delete from ITEM_UOM_MATRIX WHERE strItemCode= " & FilterString(ItemUOMMatrixUpdate.StrItemCode.ToUpper) & " AND intCompanyID=" & ItemUOMMatrixUpdate.intCompanyID & ";")

                        Str.Append("Insert into ITEM_UOM_MATRIX(")
                        Str.Append("isDefaultUOM,")
                        Str.Append("strUOMX,")
                        Str.Append("strUOMY,")
                        Str.Append("strRATIO,")
                        Str.Append("intCompanyID,strItemCode")
                        Str.Append(") select ")
                        If ItemUOMMatrixUpdate.IsDefaultUOM = True Then
                            Str.Append(1 & ",")
                        Else
                            Str.Append(0 & ",")
                        End If
                        Str.Append(FilterString(ItemUOMMatrixUpdate.StrUOMX) & ",")
                        Str.Append(FilterString(ItemUOMMatrixUpdate.StrUOMY) & ",")
                        Str.Append(ItemUOMMatrixUpdate.StrRatio & ",")
                        Str.Append(ItemUOMMatrixUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                        Str.Append(ItemUOMMatrixUpdate.intCompanyID & " AND strItemCode=" & FilterString(ItemUOMMatrixUpdate.StrItemCode.Trim.ToUpper) & ";")
                    End If
                Else
                    Str.Append("Insert into ITEM_UOM_MATRIX(")
                    Str.Append("isDefaultUOM,")
                    Str.Append("strUOMX,")
                    Str.Append("strUOMY,")
                    Str.Append("strRATIO,")
                    Str.Append("intCompanyID,strItemCode")
                    Str.Append(") select ")
                    If ItemUOMMatrixUpdate.IsDefaultUOM = True Then
                        Str.Append(1 & ",")
                    Else
                        Str.Append(0 & ",")
                    End If

                    Str.Append(FilterString(ItemUOMMatrixUpdate.StrUOMX) & ",")
                    Str.Append(FilterString(ItemUOMMatrixUpdate.StrUOMY) & ",")
                    Str.Append(ItemUOMMatrixUpdate.StrRatio & ",")
                    Str.Append(ItemUOMMatrixUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                    Str.Append(ItemUOMMatrixUpdate.intCompanyID & " AND strItemCode=" & FilterString(ItemUOMMatrixUpdate.StrItemCode.Trim.ToUpper) & ";")
                End If
            Next
            alItemUOMMatrix.Clear()


            If Not Str.ToString.Trim = String.Empty Then
                SqlAdapter.InsertCommand.CommandText = Str.ToString
                intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
                If intAff = -1 Then
                    SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                    SqlAdapter.Dispose()
                    m_DBSetting.CloseDB()
                    ' This text equals intInvalidItemCode, trailing space included.
                    Return "Error Update UOM Matrix "
                End If

            End If

            '=======
            'Insert alternative now
            Str = New StringBuilder
            ' The alternate stage follows the same first-row delete rule as in Update.
            For iterate2 = 0 To alItemAlternateUpdate.Count - 1
                ItemAlternateUpdate = alItemAlternateUpdate(iterate2)
                If iterate2 = 0 Then
                    If iterate2 = alItemAlternateUpdate.Count - 1 And ItemAlternateUpdate.strType = "Delete" Then
                        Str.Append("Delete From ITEM_alternate_INFO WHERE strItemCode=" & FilterString(ItemAlternateUpdate.strItemCode.ToUpper) & " AND intCompanyID=" & ItemAlternateUpdate.intCompanyID & ";")
                    Else
                        Str.Append("Delete From ITEM_alternate_INFO WHERE strItemCode=" & FilterString(ItemAlternateUpdate.strItemCode.ToUpper) & " AND intCompanyID=" & ItemAlternateUpdate.intCompanyID & ";")

                        Str.Append("Insert into ITEM_alternate_INFO(")
                        Str.Append("intItemID,")
                        Str.Append("intalternateItemID,")
                        Str.Append("intCompanyId,")
                        Str.Append("strItemCode")
                        Str.Append(") select intItemId,")
                        Str.Append(ItemAlternateUpdate.intAltItemID & ",")
                        Str.Append(ItemAlternateUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                        Str.Append(ItemAlternateUpdate.intCompanyID & " AND strItemCode=" & FilterString(ItemAlternateUpdate.strItemCode.Trim.ToUpper) & ";")
                    End If
                Else
                    Str.Append("Insert into ITEM_alternate_INFO(")
                    Str.Append("intItemID,")
                    Str.Append("intalternateItemID,")
                    Str.Append("intCompanyId,")
                    Str.Append("strItemCode")
                    Str.Append(") select intItemId,")
                    Str.Append(ItemAlternateUpdate.intAltItemID & ",")
                    Str.Append(ItemAlternateUpdate.intCompanyID & ",strItemCode from ITEM_MASTER_INFO where intCompanyID=")
                    Str.Append(ItemAlternateUpdate.intCompanyID & " AND strItemCode=" & FilterString(ItemAlternateUpdate.strItemCode.Trim.ToUpper) & ";")
                End If

            Next
            alItemAlternateUpdate.Clear()

            If Not Str.ToString.Trim = String.Empty Then
                SqlAdapter.InsertCommand.CommandText = Str.ToString
                intAff = SqlAdapter.InsertCommand.ExecuteNonQuery
                If intAff = -1 Then
                    SqlAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                    SqlAdapter.Dispose()
                    m_DBSetting.CloseDB()
                    ' Update reports the same stage with a different text, "Error Update Customer
                    ' Detail".
                    Return "Error add new Alternate in Update Multiple"
                End If
                ' Commits when the alternate batch ran; the Else branch below commits when there
                ' was none.
                SqlAdapter.InsertCommand.CommandText = "COMMIT TRANSACTION"
                SqlAdapter.InsertCommand.ExecuteNonQuery()
                SqlAdapter.Dispose()
                m_DBSetting.CloseDB()
                Return "Update Success"
            Else
                SqlAdapter.InsertCommand.CommandText = "COMMIT TRANSACTION"
                SqlAdapter.InsertCommand.ExecuteNonQuery()
                SqlAdapter.Dispose()
                m_DBSetting.CloseDB()
                Return "Update Success"
            End If
        End If
        Catch
            ' The guarded rollback, close and rethrow work as in Update.
            Try
                If SqlAdapter IsNot Nothing AndAlso SqlAdapter.InsertCommand IsNot Nothing Then
                    SqlAdapter.InsertCommand.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION"
                    SqlAdapter.InsertCommand.ExecuteNonQuery()
                End If
            Finally
                m_DBSetting.CloseDB()
            End Try
            Throw
        End Try
        m_DBSetting.CloseDB()
        ' This text equals intFailed; Update's equivalent, "No Updatable Data", has no constant.
        Return "No Savable Data"
    End Function
    ''' <summary>
    ''' Marks an item as voided with bVoid, the user and the date in one parameterized UPDATE, and
    ''' leaves the row in the table. It returns "Data has been void" when at least one row changed.
    ''' It returns "No Data has been void" when none did, for example when ItemID matches no row.
    ''' </summary>
    Function Void(ByVal ItemID As Integer, ByVal VoidUSer As String, ByVal VoidDate As Date) As String
        Dim tDBCommand As New SqlDataAdapter
        Dim intAff As Integer
        m_DBSetting.OpenDB()
        ' The adapter's InsertCommand only serves as a command holder; no Fill or Update is called
        ' on it.
        tDBCommand.InsertCommand = New SqlCommand
        tDBCommand.InsertCommand.Connection = m_DBSetting.DBConnection
        tDBCommand.InsertCommand.CommandType = CommandType.Text
        tDBCommand.InsertCommand.CommandText = "UPDATE ITEM_MASTER_INFO SET bVoid = 1, strVoidUser = @strVoidUser, dtVoidDate = @dtVoidDate WHERE intItemId=@ItemId"

        tDBCommand.InsertCommand.Parameters.Add("@strVoidUser", SqlDbType.NVarChar).Value = VoidUSer
        tDBCommand.InsertCommand.Parameters.Add("@dtVoidDate", SqlDbType.DateTime).Value = VoidDate
        tDBCommand.InsertCommand.Parameters.Add("@ItemId", SqlDbType.Int).Value = ItemID
        intAff = tDBCommand.InsertCommand.ExecuteNonQuery
        ' A count of 0 or less is reported as nothing voided. Either branch disposes the adapter
        ' and closes the connection.
        If intAff <= 0 Then
            tDBCommand.Dispose()
            m_DBSetting.CloseDB()
            Return "No Data has been void"
        Else
            tDBCommand.Dispose()
            m_DBSetting.CloseDB()
            Return "Data has been void"
        End If


    End Function


    ''' <summary>The value as an SQL string literal, quotes included.</summary>
    Private Shared Function FilterString(ByVal value As Object) As String
        ' Delegates entirely to QuotedStr. Every text value concatenated into this class's SQL
        ' passes through here, except the date-like reserve columns and the restored UOM values,
        ' which double single quotes inline.
        Return QuotedStr(value)
    End Function

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        Public Const RUN_NO As String = "productid"
    End Class

    ''' <summary>An item's status.</summary>
    Public Enum Status
        Void = 0
        Active = 1
    End Enum

    ' What Save and Update return.
    Public Const intSuccess As String = "Update Success"
    ''' <summary>
    ''' Both Save and Update return this when the master batch reports -1.
    ''' </summary>
    Public Const intMasterFailed As String = "Error Update Master Table"
    ''' <summary>
    ''' Save's failure text for the packing stage; Update returns "Error Update Packing" for that
    ''' stage instead.
    ''' </summary>
    Public Const intDocumentCodeDulplicate As String = "Error Add New Item during Update Multiple"
    ''' <summary>
    ''' The UOM-stage failure text of both Save and Update.
    ''' </summary>
    Public Const intSaveTransFailed As String = "Error Update UOM"
    ''' <summary>
    ''' The matrix-stage failure text of both methods. The trailing space is part of the value, so a
    ''' comparison against a returned string must keep it.
    ''' </summary>
    Public Const intInvalidItemCode As String = "Error Update UOM Matrix "
    ''' <summary>
    ''' Save returns this when its master queue is empty; Update returns "No Updatable Data"
    ''' instead.
    ''' </summary>
    Public Const intFailed As String = "No Savable Data"
End Class
