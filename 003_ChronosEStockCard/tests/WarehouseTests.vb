Imports System.Data
Imports System.Collections.Generic
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

Public Class WarehouseTests
    Implements IDisposable

    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic

    ' A control or field of a screen, which the program keeps Friend or Private.
    Private Shared Function Part(Of T)(owner As Object, name As String) As T
        Dim p = owner.GetType.GetProperty(name, Any)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(owner.GetType.GetField(name, Any).GetValue(owner), T)
    End Function

    ' Presses a button of the operation menu or of a screen.
    Private Shared Sub Press(owner As Object, button As String)
        Dim c = Part(Of Control)(owner, button)
        c.GetType.GetMethod("PerformClick").Invoke(c, Nothing)
    End Sub

    ' The screens tell the user with message boxes; this answers each one and keeps its caption
    ' (Said) and its text (Told).
    Private Shared ReadOnly Said As New List(Of String)
    Private Shared ReadOnly Told As New List(Of String)
    Private Shared Accept As String ' the button pressed on a dialog that has it, instead of closing it
    Private Shared Fill As Action(Of Form) ' what the user types into that dialog first
    Private Shared Reply As DialogResult = DialogResult.OK ' the answer to a question
    Private Shared WithEvents Answerer As New Timer With {.Interval = 100}
    Public Sub Dispose() Implements IDisposable.Dispose
        Answerer.Stop()
        Accept = Nothing
        Fill = Nothing
        Reply = DialogResult.OK
        Globals.g_MainForm = Nothing
        Globals.g_ProductArray = Nothing
    End Sub
    Private Shared Sub Answer(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible Then
                If Accept IsNot Nothing AndAlso f.GetType.GetProperty(Accept, Any) IsNot Nothing Then Fill?.Invoke(f) : Press(f, Accept) : Continue For
                Said.Add(f.Text)
                Told.Add(CStr(f.GetType.GetField("msgbox_text", Any)?.GetValue(f)))
                f.DialogResult = Reply
                f.Close()
            End If
        Next
    End Sub

    ' The main window and its operation menu, as the login leaves them.
    Private Shared Function OperationMenu() As XtraUserCtrlOperationMenu
        Globals.gUserProgramData = IO.Path.GetTempPath
        Globals.g_ProductArray = New ProductEditionLimitControl(String.Empty)
        Globals.g_MainForm = New XtraFrmMain
        Said.Clear()
        Told.Clear()
        Answerer.Start()
        Return New XtraUserCtrlOperationMenu
    End Function

    ' The transfer screen opened from the operation menu, with serial S1 (5 PCS of BOLT at A1, the item's
    ' balance 5) found and ticked for B1.
    Private Shared Function TransferScreenWithStockFound(s As ProgramSession) As XtraFrmStockTransfer
        s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (@p0, 'BOLT', 'PCS', 'A1', 5, 'S1', 0)", Globals.g_CompanyID)
        s.Execute("INSERT INTO LocationBalQtyLimit (CompanyID, LocationCode, ItemCode, ItemUOM, BalanceQty) VALUES (@p0, 'A1', 'BOLT', 'PCS', 5)", Globals.g_CompanyID)
        s.Execute("INSERT INTO InventoryMovement (Quantity, ReserveQty, OtherRefNo, ItemCode, UOM, CompanyID) VALUES (5, 0, 1, 'BOLT', 'PCS', @p0)", Globals.g_CompanyID)
        Press(OperationMenu(), "cmdStockTrans")
        Dim frm = Globals.g_MainForm.frmStockTransfer
        Press(frm, "cmdFind")
        Dim gv = Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "gv")
        Assert.Equal(1, gv.RowCount)
        gv.SetRowCellValue(0, "Chk", True)
        gv.SetRowCellValue(0, "NewLocation", "B1")
        Return frm
    End Function

    ' The stock found is ticked, given B1 and saved as an open transfer (before and after lines),
    ' then voided. Confirm fills its field rows (Field/Type/Mandatory/Value, the IN field table's
    ' shape) and reads the serial (view vw_SerialNumberComplete); it fails and leaves the transfer
    ' open where the IN posting reads location rows as table SearchResults (clsIN.InsertBySerialNo.vb:22) while the
    ' transfer hands it table myDefaultNew of serials (ClsStockTransfer.vb:865/938); the OUT half,
    ' which posts before it, is rolled back with it.
    <Fact>
    Public Sub TransferOfFoundStockIsSavedOpenAndVoided()
        Using s = ProgramSession.Start()
            Dim frm = TransferScreenWithStockFound(s)
            Press(frm, "cmdSave")
            Dim txn = Part(Of Control)(frm, "txtTxnNo").Text
            Assert.Equal({"Msg_Title_INFO"}, Said.ToArray)
            Assert.Equal(1, CInt(s.Scalar("SELECT StatusCode FROM S_StockTransferMaster WHERE TxnNo = @p0", txn)))
            Assert.Equal("A1", CStr(s.Scalar("SELECT LocationCode FROM S_StockTransferDetailBefore WHERE TxnNo = @p0", txn)))
            Assert.Equal("B1", CStr(s.Scalar("SELECT LocationCode FROM S_StockTransferDetailAfter WHERE TxnNo = @p0", txn)))
            Press(frm, "cmdClear") ' Load shows the saved transfer again
            Part(Of Control)(frm, "txtTxnNo").Text = txn
            Press(frm, "cmdLoad")
            Assert.Equal("B1", CStr(Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "gv").GetRowCellValue(0, "NewLocation")))
            Press(frm, "cmdConfirm")
            Assert.Equal({"Msg_Title_INFO", "eStockCard", "Msg_Title_ERR"}, Said.ToArray)
            Assert.Contains("Object reference", Told(1))
            Assert.Equal(1, CInt(s.Scalar("SELECT StatusCode FROM S_StockTransferMaster WHERE TxnNo = @p0", txn)))
            Assert.Equal(5, CInt(s.Scalar("SELECT Quantity FROM StockTable WHERE SerialNo = 'S1'")))
            Press(frm, "cmdVoid")
            Assert.Equal(2, CInt(s.Scalar("SELECT StatusCode FROM S_StockTransferMaster WHERE TxnNo = @p0", txn)))
        End Using
    End Sub

    ' The transfer's OUT half (clsOUT.InsertOUTTransaction, shared with the OUT and release screens and goods return): the saved
    ' transfer's before row is posted out of A1: the serial's stock (the company's own: the UPDATE took
    ' every company's serial of that number, clsOUT.vb:705) and the item's balance go down,
    ' the OUT ledger row (SrMovementHistory) is written and the OUT screen lists what is left. (The
    ' reserve lists table Stock, clsStockReserve.vb:60, which no posting writes: not a view of
    ' StockTable, as it keeps its own reserved quantity and columns.)
    <Fact>
    Public Sub TransferOutHalfPostsTheStockOut()
        Using s = ProgramSession.Start()
            Dim frm = TransferScreenWithStockFound(s)
            Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "gv").SetRowCellValue(0, "TransferQty", 2)
            Press(frm, "cmdSave")
            s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (@p0, 'NUT', 'PCS', 'C1', 7, 'S1', 0)", Globals.g_CompanyID + 1) ' another company's serial S1
            s.Execute("INSERT INTO Warehouse (WarehouseCode, LocationLength, BinLocation, Companyid) VALUES ('A1', '10', 'N', @p0)", Globals.g_CompanyID)
            s.Execute("INSERT INTO WarehouseStockLimit (WarehouseCode, Capacity, Status) VALUES ('A1', 0, 1)")
            Dim transfer = Part(Of ClsStockTransfer)(frm, "objTransfer")
            Dim info As New ClsStockTransfer.ConfirmTransferInfo With {.TxnNo = Part(Of Control)(frm, "txtTxnNo").Text, .CompanyID = Globals.g_CompanyID}
            transfer.DBSetting.OpenDB()
            Assert.True(transfer.UpdateStockTransferOUTOnly(transfer.DBSetting, info))
            Assert.Equal("BOLT 3 0", CStr(s.Scalar("SELECT ItemCode + ' ' + CAST(Quantity AS nvarchar) + ' ' + CAST(Status AS nvarchar) FROM StockTable WHERE SerialNo = 'S1' AND CompanyID = @p0", Globals.g_CompanyID)))
            Assert.Equal("NUT 7 C1", CStr(s.Scalar("SELECT ItemCode + ' ' + CAST(Quantity AS nvarchar) + ' ' + LocationCode FROM StockTable WHERE CompanyID = @p0", Globals.g_CompanyID + 1))) ' left as it was (it took this serial's figures)
            Assert.Equal(3, CInt(s.Scalar("SELECT Quantity FROM InventoryMovement")))
            Assert.Equal(3, CInt(s.Scalar("SELECT BalanceQty FROM LocationBalQtyLimit WHERE LocationCode = 'A1'")))
            Assert.Equal("10 0", CStr(s.Scalar("SELECT CAST(Capacity AS nvarchar) + ' ' + CAST(Status AS nvarchar) FROM WarehouseStockLimit")))
            Assert.Equal("STO 2 A1", CStr(s.Scalar("SELECT LastTxnStockType + ' ' + CAST(Qty AS nvarchar) + ' ' + LocationCode FROM SrMovementHistory WHERE SerialNo = 'S1'")))
            transfer.DBSetting.CloseDB()
            SeedItem(s)
            Press(OperationMenu(), "cmdOUT")
            Part(Of Object)(Globals.g_MainForm.frmOUTScreen, "ItemLookupEdit").EditValue = "BOLT"
            Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Press(Globals.g_MainForm.frmOUTScreen, "cmdSearch")) ' the grid's StockQty, as in the plain search
            Dim grid = Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(Globals.g_MainForm.frmOUTScreen, "GridViewStockResult")
            Assert.Equal("S1 A1 3", grid.GetRowCellValue(0, "SerialNo").ToString & " " & grid.GetRowCellValue(0, "LocationCode").ToString & " " & grid.GetRowCellValue(0, "ItemBalQty").ToString)
        End Using
    End Sub

    ' A serial that no longer holds the quantity (taken out meanwhile) is refused by the OUT posting's
    ' check and nothing of it is written.
    <Fact>
    Public Sub TransferOutHalfRefusesASerialTakenMeanwhile()
        Using s = ProgramSession.Start()
            Dim frm = TransferScreenWithStockFound(s)
            Press(frm, "cmdSave")
            s.Execute("UPDATE StockTable SET Quantity = 1 WHERE SerialNo = 'S1'")
            Dim transfer = Part(Of ClsStockTransfer)(frm, "objTransfer")
            transfer.DBSetting.OpenDB()
            Assert.False(transfer.UpdateStockTransferOUTOnly(transfer.DBSetting, New ClsStockTransfer.ConfirmTransferInfo With {.TxnNo = Part(Of Control)(frm, "txtTxnNo").Text, .CompanyID = Globals.g_CompanyID}))
            Assert.Equal(1, CInt(s.Scalar("SELECT Quantity FROM StockTable WHERE SerialNo = 'S1'")))
            Assert.Equal(0, CInt(s.Scalar("SELECT COUNT(*) FROM SrMovementHistory")))
        End Using
    End Sub

    ' More than the serial holds is refused with a warning and nothing is saved.
    <Fact>
    Public Sub TransferOfMoreThanTheBalanceIsRefused()
        Using s = ProgramSession.Start()
            Dim frm = TransferScreenWithStockFound(s)
            Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "gv").SetRowCellValue(0, "TransferQty", 9)
            Press(frm, "cmdSave")
            Assert.Equal({"Msg_Title_WAR"}, Said.ToArray)
            Assert.Equal(0, CInt(s.Scalar("SELECT COUNT(*) FROM S_StockTransferMaster")))
        End Using
    End Sub

    ' An item of the company's item master, which the warehouse screens' item boxes list.
    Private Shared Sub SeedItem(s As ProgramSession)
        s.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemUOM, strItemDesc, intCompanyID, bVoid) VALUES ('BOLT', 'PCS', 'Bolt', @p0, 0)", Globals.g_CompanyID)
    End Sub

    ' The IN screen opened from the operation menu lists the company's items; the item picked
    ' looks its units up (view item_package) and stops at the hidden names of their columns
    ' (XtraFrmStorage.ResetAndDefaults.vb:206); with a location set up, an IN without a quantity is refused before the location search
    ' (the search itself is hidden SQL, clsINlookup). Add Info's dialog, as the button builds it for
    ' the item, loads with no stock types defined (its own empty type list), reads the item's details
    ' (view vewItemSST) and condition (ItemCondition; none: 100 days) and stops where it reads the
    ' screen's field rows (DtFieldName, XtraFrmStorageAddInfo.vb:321): the IN screen hands its
    ' AdditionalDataSet, which nothing fills.
    <Fact>
    Public Sub StockInListsItemsAndRefusesSearchWithoutQuantity()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO ITEM_UOM_INFO (strItemCode, strItemUOM, intCompanyID) VALUES ('BOLT', 'PCS', @p0)", Globals.g_CompanyID)
            s.Execute("INSERT INTO setLocation (fbintDeleted, fbstrLocationID) VALUES (0, 'L1')")
            Press(OperationMenu(), "cmdIN")
            Dim frm = Globals.g_MainForm.frmStorage
            Dim items = CType(Part(Of DevExpress.XtraEditors.LookUpEditBase)(frm, "ItemLookupEdit").Properties.DataSource, DataTable)
            Assert.Equal({"BOLT"}, items.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ITEM_DESC"))).ToArray)
            Part(Of Object)(frm, "ItemLookupEdit").EditValue = "BOLT"
            Dim units = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() frm.GetType.GetMethod("ItemLookupEdit_Validated", Any).Invoke(frm, {frm, EventArgs.Empty}))
            Assert.Contains("809822", units.InnerException.Message)
            Part(Of Object)(frm, "itemUOMLookup").EditValue = "PCS"
            Press(frm, "cmdsearch")
            Assert.Equal({"Msg_Title_ERR"}, Said.ToArray)
            Dim info As New XtraFrmStorageAddInfo With {.ItemCode = "BOLT", .ItemUOM = "PCS", .TableMode = "ADD", .AdditionalDataset = Part(Of DataSet)(frm, "AdditionalDataSet")}
            Dim load = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() info.GetType.GetMethod("XtraFrmStorageAddInfo_Load", Any).Invoke(info, {info, EventArgs.Empty}))
            Assert.Equal("Cannot find table 0.", load.InnerException.Message)
            Assert.Contains("AssignValueToControls", load.InnerException.StackTrace)
            Assert.Equal("Bolt", Part(Of DevExpress.XtraEditors.GridLookUpEdit)(info, "ItemLookupEdit").GetSelectedDataRow()("ITEMDESCRIPTION")) ' the item it was built for, picked in its list by code (it was keyed by productid)
        End Using
    End Sub

    ' The add-info dialogs' customer list (ClsShowProgress.GetDataForLookup "Customer") lists
    ' the company's customer codes; it used to be cleared and left empty.
    <Fact>
    Public Sub AddInfoCustomerListShowsTheCustomerCodes()
        Using s = ProgramSession.Start()
            s.Execute("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID, intStatusID) VALUES ('C001', 'First', @p0, 1)", Globals.g_CompanyID)
            Dim list As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
            Call New ClsShowProgress().GetDataForLookup("Customer", list)
            Assert.Equal({"C001"}, list.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToArray)
        End Using
    End Sub

    ' The locations the picker hands on (XtraFrmSearchLocation's ReturnDataset) are the ones
    ' Confirm checks: it goes past "no location selected" to ValidateLoc, which reads A1's status
    ' and lock (view dtLocation) and stops at the next query, blank in the first commit
    ' (clsINTran.vb:294, and 304 after it): the command sent is the location code alone.
    <Fact>
    Public Sub StockInConfirmTakesThePickedLocation()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO nDownLoad_Location (strLocationCode, intStatus) VALUES ('A1', 1)")
            Press(OperationMenu(), "cmdIN")
            Dim frm = Globals.g_MainForm.frmStorage
            Part(Of Object)(frm, "ItemLookupEdit").EditValue = "BOLT"
            Part(Of Object)(frm, "itemUOMLookup").EditValue = "PCS"
            Part(Of Control)(frm, "TxtQty").Text = "1"
            ' What the search leaves when it finds locations (its SQL is hidden, clsINlookup): its result, Confirm on.
            frm.GetType.GetField("mSearchResult", Any).SetValue(frm, New SearchResult)
            frm.GetType.GetMethod("EnableMoveMode", Any).Invoke(frm, {True})
            ' Select Location first inserts the line into a session table (dropped at once, read by
            ' nothing) under its seven parameters, two (StockID, TranTypeID) NULL, with no source on the
            ' screen (XtraFrmStorage.ValidateAndInsert.vb:434): it succeeds without a word, and the button
            ' goes on to the location picker (whose Load stops here at the location map no drawing
            ' fills, XtraFrmSearchLocation.vb:340).
            Assert.Equal(0, frm.GetType.GetMethod("UpdateItems", Any).Invoke(frm, Nothing))
            Assert.Empty(Told)
            Said.Clear()
            Dim picked As New DataTable("Location")
            picked.Columns.Add("LocationCode")
            picked.Rows.Add("A1")
            Dim result As New SearchResult
            result.ReturnDataSet.Tables.Add(picked)
            frm.GetType.GetField("tmpSearchResult", Any).SetValue(frm, result)
            ' The picked rows' label grid reads the item (view Product, Common.DocumentNumberAndStatusLookups.vb:385), then each row's
            ' From_User/To_User (named nowhere else in 003), IN_SERIAL_NO, LOCATION_CODE (a posted IN's
            ' result has SerialNo/LocationCode) and the grid's IN_SERIAL_NOS/IN_OLD_QUANTITY (nowhere).
            Dim grid = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() frm.GetType.GetMethod("InitialGridStorageInGridview", Any, Nothing, {GetType(Integer)}, Nothing).Invoke(frm, {1}))
            Assert.Contains("From_User", grid.InnerException.Message)
            Assert.Equal("Bolt", Common.LookupItem(s.Db, Globals.g_CompanyID, "bolt", True)("ItemName"))
            ' More decimals than the program keeps: rounded in the box and refused without a word, and the
            ' screen is not left with its wait cursor (the refusal alone of Confirm's checks kept it).
            Part(Of Control)(frm, "TxtQty").Text = "1.234"
            Press(frm, "cmdConfirm")
            Assert.Equal("1.23", Part(Of Control)(frm, "TxtQty").Text)
            Assert.Equal(Cursors.Default, frm.Cursor)
            ' An edition with one IN left: this one (a serial at a location, as the screen starts them) uses it
            ' up and is refused (the check read counts set by nothing, 0, and let it through).
            Globals.g_ProductArray.IsTransactionLimit = True
            Globals.g_ProductArray.TxnLimit = 1
            Said.Clear()
            Press(frm, "cmdConfirm")
            Assert.Equal({"Msg_Title_Critical"}, Said.ToArray)
            Globals.g_ProductArray.IsTransactionLimit = False
            Part(Of SearchResult)(frm, "installedlocDt").ReturnDataSet.Tables.Clear() ' the refused IN's locations, as the search left it
            Said.Clear()
            Dim check = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Press(frm, "cmdConfirm"))
            Assert.IsType(Of SqlClient.SqlException)(check.InnerException)
            Assert.Contains("'A1'", check.InnerException.Message) ' the blank query's text is the location code alone
            Assert.Contains("ValidateLoc", check.InnerException.StackTrace)
            Assert.Empty(Said)
            ' A location the location list lacks is marked invalid, and no further query runs for it
            ' (its count row was taken for a found location).
            Dim unknown As New SearchResult
            unknown.ReturnDataSet.Tables.Add("dtLocationCode").Columns.Add("LocationCode")
            unknown.ReturnDataSet.Tables("dtLocationCode").Rows.Add("Z9")
            Call New clsIN().ValidateLoc(unknown, s.Db, New SearchParams, True)
            Assert.Equal("Invalid Location Code", unknown.ReturnDataSet.Tables("dtLocationCode").Rows(0)("Status"))
        End Using
    End Sub

    ' The IN screen's tag print: Reprint sends again the labels the location choice collected (arrPrintValue, as
    ' InitialGridStorageInGridview builds them; it read a list of its own nothing filled, and did
    ' nothing): the printing engine looks up the STORAGEIN label, here none set, and says so.
    <Fact>
    Public Sub StockInReprintSendsTheCollectedLabels()
        Using s = ProgramSession.Start()
            Press(OperationMenu(), "cmdIN")
            Dim frm = Globals.g_MainForm.frmStorage
            Dim label As New clsPrintLabelInfo With {.intCompanyID = Globals.g_CompanyID, .strOperation = "STORAGEIN"}
            Part(Of ArrayList)(frm, "arrPrintValue").Add(label)
            Press(frm, "cmdReprint")
            Assert.Equal({"Msg_TOOLS_NO_LABEL_FOR_OPERATION"}, Told.ToArray)
        End Using
    End Sub

    ' A code typed into the IN screen's item box that the item master holds (here voided) is
    ' refused as already there; a new one is offered to the item master (view Product, Common.DocumentNumberAndStatusLookups.vb:386)
    ' and, answered Yes, stops in the item save, an UPDATE of columns ITEM_MASTER_INFO lacks
    ' (strmanufacturer, ..., clsItemMaster.vb:743-818; no line of 003 inserts an item row). Enter in
    ' the quantity box adds an active item the box does not list yet (once) and clears the quantity;
    ' a voided one is not added and its quantity stays.
    <Fact>
    Public Sub StockInOffersATypedNewItemToTheItemMaster()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemUOM, strItemDesc, intCompanyID, bVoid) VALUES ('OLD', 'PCS', 'Old', @p0, 1)", Globals.g_CompanyID)
            Press(OperationMenu(), "cmdIN")
            s.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemUOM, strItemDesc, intCompanyID, bVoid) VALUES ('NEW', 'PCS', 'New', @p0, 0)", Globals.g_CompanyID)
            Dim frm = Globals.g_MainForm.frmStorage
            Dim typed = Sub(code As String) frm.GetType.GetMethod("ItemLookupEdit_ProcessNewValue", Any).Invoke(frm, {frm, New DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs(code)})
            typed("OLD")
            Assert.Equal({"OLDMsg_COM_ADD_LIST_ALD_VOID"}, Told.Select(Function(t) t.Replace(vbCrLf, "")).ToArray)
            Said.Clear()
            Told.Clear()
            Reply = DialogResult.Yes
            Dim save = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() typed("NUT"))
            Assert.Equal({"Msg_Title_CFM"}, Said.ToArray)
            Assert.Contains("strmanufacturer", save.InnerException.Message)
            Assert.Contains("clsItemMaster.Save", save.InnerException.StackTrace)
            Assert.Equal(0, CInt(s.Scalar("SELECT COUNT(*) FROM ITEM_MASTER_INFO WHERE strItemCode = 'NUT'")))
            Dim box = Part(Of DevExpress.XtraEditors.LookUpEditBase)(frm, "ItemLookupEdit")
            Dim enter = Sub(code As String, qty As String)
                            box.EditValue = code
                            Part(Of Control)(frm, "TxtQty").Text = qty
                            frm.GetType.GetMethod("TxtQty_KeyPress", Any).Invoke(frm, {frm, New KeyPressEventArgs(ChrW(Keys.Enter))})
                        End Sub
            enter("OLD", "2")
            Assert.Equal("2", Part(Of Control)(frm, "TxtQty").Text) ' a voided item is not added: the quantity stays
            enter("NEW", "3")
            enter("NEW", "4")
            Assert.Equal("", Part(Of Control)(frm, "TxtQty").Text)
            Dim items = CType(box.Properties.DataSource, DataTable).Rows.Cast(Of DataRow)
            Assert.Equal({"BOLT", "NEW"}, items.Select(Function(r) CStr(r("ITEM_DESC"))).ToArray)
            Assert.Equal("New", items.Last()("ITEMDESCRIPTION"))
        End Using
    End Sub

    ' The reserve screen opened from the operation menu lists the company's items by code; Escape closes it.
    <Fact>
    Public Sub ReserveListsTheCompanysItems()
        Using s = ProgramSession.Start()
            SeedItem(s)
            Press(OperationMenu(), "cmdLock")
            Dim items = CType(Part(Of DevExpress.XtraEditors.GridLookUpEdit)(Globals.g_MainForm.frmStockReserve, "cboItemCode").Properties.DataSource, DataTable)
            Assert.Equal({"", "BOLT"}, items.Rows.Cast(Of DataRow).Select(Function(r) r("Item Code").ToString).ToArray)
            ' Escape on the screen closes it with its tab (its KeyPress handler was joined to nothing).
            Dim frm = Globals.g_MainForm.frmStockReserve
            frm.GetType.GetMethod("OnKeyPress", Any).Invoke(frm, {New KeyPressEventArgs(ChrW(27))})
            Assert.Null(Globals.g_MainForm.frmStockReserve)
            Assert.True(frm.IsDisposed)
        End Using
    End Sub

    ' Find lists the stock of the item picked (table stock, filtered as alias a), which Print
    ' List previews; Select All ticks its rows; a ticked row with more than its available quantity is refused, with a quantity it is saved as a
    ' reservation, its header and its line, and the listed serial's reserved quantity is raised (read as serial_no).
    ' Clear then drops the picked customer (it blanked the box's text, where the pick keeps the code as the
    ' box's null text, so the next reservation was saved for that customer again).
    <Fact>
    Public Sub ReserveFindsTheStockAndSavesTheReservation()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO stock (item_code, strItemCode, strItemDesc, serial_no, strLocationCode, dblAvailableQty, strUOM, intStockQty, intCompanyID) VALUES ('BOLT', 'BOLT', 'Bolt', 'S1', 'A1', 5, 'PCS', 5, @p0)", Globals.g_CompanyID)
            s.Execute("INSERT INTO StockUOMDetails (intCompanyID, item_code, serial_no, unit_qty, uom) VALUES (@p0, 'BOLT', 'S1', 1, 'PCS')", Globals.g_CompanyID)
            Press(OperationMenu(), "cmdLock")
            Dim frm = Globals.g_MainForm.frmStockReserve
            Dim item = Part(Of DevExpress.XtraEditors.GridLookUpEdit)(frm, "cboItemCode")
            item.EditValue = CType(item.Properties.DataSource, DataTable).Select("[Item Code] = 'BOLT'")(0)("id") ' picked in its list
            Press(frm, "cmdFind")
            Dim gv = Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "gv")
            Assert.Equal(1, gv.RowCount)
            Assert.Equal("S1", CStr(gv.GetRowCellValue(0, "strSerialNo")))
            Said.Clear()
            Press(frm, "cmdPrintList") ' previews the list under the screen's title
            Assert.Equal({"String_XtraFrmStkReserve_Text"}, Said.ToArray)
            Part(Of DevExpress.XtraEditors.CheckEdit)(frm, "chkAll").Checked = True ' ticks every row
            Assert.True(CBool(gv.GetRowCellValue(0, "Chk")))
            gv.SetRowCellValue(0, "ReservedQtyB", 9) ' more than the 5 available: refused, nothing saved
            Said.Clear()
            Press(frm, "cmdReserve")
            Assert.Equal({"Msg_Title_WAR"}, Said.ToArray)
            Assert.Equal(0, CInt(s.Scalar("SELECT COUNT(*) FROM StockReserveHeader")))
            gv.SetRowCellValue(0, "ReservedQtyB", 2)
            Said.Clear()
            Press(frm, "cmdPrintLbl") ' its label reads RESERVE, cHECKitemcode, ItemSegmentColumn1-11..., which no grid column is (XtraFrmStkReserve.ReserveAndPrint.vb:217-234): no label, no printer check
            Assert.Empty(Said)
            PickCustomerC1(s, frm) ' the customer filter's pick, shown in the box, is the reservation's customer
            Said.Clear()
            Press(frm, "cmdReserve")
            Assert.Equal({"Msg_Title_INFO"}, Said.ToArray)
            Dim txn = CInt(Part(Of Control)(frm, "txtTxnNo").Text)
            Assert.Equal("C1", CStr(s.Scalar("SELECT strCustomerID FROM StockReserveHeader WHERE intTxnNo = @p0", txn)))
            Assert.Equal(2.0, CDbl(s.Scalar("SELECT dblReserveQty FROM StockReserveDetails WHERE intTxnNo = @p0 AND strSerialNo = 'S1'", txn)))
            Assert.Equal(2, CInt(s.Scalar("SELECT intReservedQty FROM stock WHERE strSerialNo = 'S1'")))
            Press(frm, "cmdClear") ' the next reservation starts without the picked customer
            Assert.Equal("", Part(Of Control)(frm, "cboCustomerID").Text)
        End Using
    End Sub

    ' The advanced filter's dialog (opening for a company with no stock transaction types yet:
    ' the empty list its look-up returns is kept, XtraFrmAdvancedSearch.vb:71), accepted without
    ' criteria, lists the company's stock; with a serial typed (checked against the serials on hand,
    ' view Serial) and a location picked it lists that stock (a.Serial_No, a.Location_Code: the serial
    ' and location the list shows).
    <Fact>
    Public Sub ReserveAdvancedFilterListsTheStock()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO stock (item_code, strItemCode, strItemDesc, serial_no, strLocationCode, dblAvailableQty, strUOM, intStockQty, intCompanyID) VALUES ('BOLT', 'BOLT', 'Bolt', 'S1', 'A1', 5, 'PCS', 5, @p0)", Globals.g_CompanyID)
            s.Execute("INSERT INTO stock (item_code, strItemCode, strItemDesc, serial_no, strLocationCode, dblAvailableQty, strUOM, intStockQty, intCompanyID) VALUES ('BOLT', 'BOLT', 'Bolt', 'S2', 'B1', 5, 'PCS', 5, @p0)", Globals.g_CompanyID)
            s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (@p0, 'BOLT', 'PCS', 'B1', 5, 'S2', 0)", Globals.g_CompanyID)
            Press(OperationMenu(), "cmdLock")
            Dim frm = Globals.g_MainForm.frmStockReserve
            Accept = "cmdAccept"
            Press(frm, "cmdAdvFilter")
            Assert.Empty(Said)
            Dim gv = Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "gv")
            Dim listed As Func(Of String()) = Function() Enumerable.Range(0, gv.RowCount).Select(Function(i) CStr(gv.GetRowCellValue(i, "strSerialNo"))).ToArray
            Assert.Equal({"S1", "S2"}, listed())
            Fill = Sub(f)
                       Dim box = Part(Of Control)(f, "txtSerialNo")
                       box.Text = "S2"
                       f.GetType.GetMethod("txtSerialNo_Validated", Any).Invoke(f, {box, EventArgs.Empty})
                       Part(Of AdvancedSearchResult)(f, "m_AdvancedSearchResult").m_strLocationCodeFilter.Append("'B1'") ' as its location pick hands it
                   End Sub
            Press(frm, "cmdAdvFilter")
            Assert.Empty(Said)
            Assert.Equal({"S2"}, listed())
        End Using
    End Sub

    ' The customer filter's search (type "CUSTOMER", as the dialog names it) lists the customers
    ' the customer editor writes; the one picked is shown in the customer box (its null text, the
    ' box's text while it holds no value, which Reserve saves).
    Private Shared Function PickCustomerC1(s As ProgramSession, frm As Form) As List(Of String)
        s.Execute("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID) VALUES ('C1', 'Customer One', @p0)", Globals.g_CompanyID)
        Dim listed As New List(Of String)
        Accept = "cmdAccept"
        Fill = Sub(f)
                   Part(Of Control)(f, "txtKeyword").Text = "C"
                   f.GetType.GetMethod("doSearch", Any).Invoke(f, Nothing)
                   Dim list = Part(Of CheckedListBox)(f, "chklist")
                   listed.AddRange(list.Items.Cast(Of Object).Select(Function(i) i.ToString))
                   list.SetSelected(1, True)
               End Sub
        Press(frm, "cmdCustomerFilter")
        Accept = Nothing
        Return listed
    End Function
    <Fact>
    Public Sub ReserveCustomerFilterShowsThePickedCustomer()
        Using s = ProgramSession.Start()
            Press(OperationMenu(), "cmdLock")
            Assert.Contains(PickCustomerC1(s, Globals.g_MainForm.frmStockReserve), Function(i) i.StartsWith("C1"))
            Dim box = Part(Of DevExpress.XtraEditors.GridLookUpEdit)(Globals.g_MainForm.frmStockReserve, "cboCustomerID")
            Assert.Equal("C1", box.Properties.NullText)
            Assert.Equal("C1", box.Text)
        End Using
    End Sub

    ' The release screen opened from the operation menu lists the reserved items and reservations
    ' from RESERVEINVENTORY/eSC_MS00_* (clsStockRelease.vb:55/93, another design that nothing writes):
    ' none, only the blank row; it finds no reserved stock when none is reserved; Pick and Release with
    ' nothing found is refused before a number is drawn. Clear lists the reserved items again. Escape
    ' closes the screen.
    <Fact>
    Public Sub ReleaseFindsNothingWhenNothingIsReserved()
        Using s = ProgramSession.Start()
            Press(OperationMenu(), "cmdUnlock")
            GetType(Form).GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Globals.g_MainForm.frmStockRelease, {EventArgs.Empty})
            Dim items = CType(Part(Of DevExpress.XtraEditors.GridLookUpEdit)(Globals.g_MainForm.frmStockRelease, "cboRItemCode").Properties.DataSource, DataTable)
            Assert.Equal("", items.Rows.Cast(Of DataRow).Single()("Reserve_Inv_Item_Code")) ' the blank row only: nothing is reserved
            Assert.True(items.Columns.Contains("Item_Desc")) ' the query ran (it failed before: a missing table and column, a column its derived table did not select)
            Assert.Equal(1, CType(Part(Of DevExpress.XtraEditors.GridLookUpEdit)(Globals.g_MainForm.frmStockRelease, "cboRTxnNo").Properties.DataSource, DataTable).Rows.Count)
            Press(Globals.g_MainForm.frmStockRelease, "cmdRFind")
            Assert.Equal({"Msg_Title_INFO"}, Said.ToArray)
            Assert.Null(Part(Of DevExpress.XtraGrid.GridControl)(Globals.g_MainForm.frmStockRelease, "gc").DataSource)
            Press(Globals.g_MainForm.frmStockRelease, "cmdPickRls")
            Assert.Equal({"Msg_Title_WAR", "msg_0012"}, {Said.Last, Told.Last})
            Press(Globals.g_MainForm.frmStockRelease, "cmdClear")
            Assert.NotSame(items, Part(Of DevExpress.XtraEditors.GridLookUpEdit)(Globals.g_MainForm.frmStockRelease, "cboRItemCode").Properties.DataSource)
            ' Reserved rows as a Find that found lists them (the grid's fields): releasing more than is
            ' reserved is refused; a release within it draws its number, reads the server's clock for its
            ' header (the query was built on the connection that OpenDB then replaced, and failed) and
            ' stops at its lines' cells col_ItemStatus, col_ReserveID, ... (XtraFrmStockRelease.Release.vb:105),
            ' which no grid column carries.
            Dim reserved As New DataTable
            reserved.Columns.Add("Select", GetType(Boolean)) : reserved.Columns.Add("Reserve_No") : reserved.Columns.Add("ReleaseQty", GetType(Double)) : reserved.Columns.Add("Reserve_Inv_Qty", GetType(Double))
            reserved.Rows.Add(True, "1", 6, 5)
            Part(Of DevExpress.XtraGrid.GridControl)(Globals.g_MainForm.frmStockRelease, "gc").DataSource = reserved
            Press(Globals.g_MainForm.frmStockRelease, "cmdRelease")
            Assert.Equal({"Msg_Title_WAR", "msg_0020"}, {Said.Last, Told.Last})
            reserved.Rows(0)("ReleaseQty") = 2
            Press(Globals.g_MainForm.frmStockRelease, "cmdRelease")
            Assert.Equal("Object reference not set to an instance of an object", Told.Last)
            Assert.Equal(Cursors.Default, Globals.g_MainForm.frmStockRelease.Cursor) ' the failed release gives the cursor back (it kept the wait cursor)
            ' The release class saves a line without a serial: its header and its line are written.
            Dim release As New clsStockRelease
            release.AddMasterRow(New clsStockRelease.StockReleaseTable With {.intTxnNo = 7, .strCreatorUserID = "1", .strCreatorDatetime = "getdate()", .strRemark = "", .intCompanyID = Globals.g_CompanyID, .strTxnStatusID = 3})
            release.AddDetailsRow(New clsStockRelease.StockReleaseDetailsTable With {.intTxnNo = 7, .intReserveNo = 1, .strItemCode = "BOLT", .strItemDesc = "", .strSerialNo = "", .strLocationCode = "A1", .dblReleaseQty = 2, .dblReserveQty = 5, .strUOM = "PCS", .strItemRemark = "", .strTxnTask = ""})
            Assert.Equal(1, release.Save(s.Db, Globals.g_CompanyID))
            Assert.Equal(1, CInt(s.Scalar("SELECT COUNT(*) FROM StockReleaseDetails WHERE Txn_No = '7'")))
            Assert.Equal(3, CInt(s.Scalar("SELECT Tnx_status_id FROM StockRelease WHERE Company_ID = @p0", Globals.g_CompanyID))) ' the status and the company in their own columns
            ' Escape closes the screen with its tab, as Close does (its KeyPress handler was joined to nothing).
            Dim frm = Globals.g_MainForm.frmStockRelease
            frm.GetType.GetMethod("OnKeyPress", Any).Invoke(frm, {New KeyPressEventArgs(ChrW(27))})
            Assert.Null(Globals.g_MainForm.frmStockRelease)
            Assert.True(frm.IsDisposed)
        End Using
    End Sub

    ' The operation menu's cycle-count entry creates the stock-take screen, whose designer
    ' builds its dock panel's ID from a hidden string (XtraFrmStockTake.Designer.vb:733,
    ' ResourceStrings.GetString(3512062)): no Guid, so the screen is never made.
    <Fact>
    Public Sub StockTakeStopsAtItsHiddenDockPanelId()
        Using s = ProgramSession.Start()
            Dim stopped = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Press(OperationMenu(), "cmdCycleCount"))
            Assert.IsType(Of FormatException)(stopped.InnerException)
            Assert.Contains("XtraFrmStockTake.InitializeComponent", stopped.InnerException.StackTrace)
            Assert.Null(Globals.g_MainForm.frmStockTakeAdjustment)
        End Using
    End Sub

    ' The advanced search dialog lists the stock transaction types the general editor writes
    ' (tblSrTxnType, read as TSRSRTxnType); its criteria are the ones the OUT screen's item box and
    ' stock search use.
    <Fact>
    Public Sub StockOutItemGoesIntoTheAdvancedSearchCriteria()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO tblSrTxnType (strCode, strDesc, intStatusID, intCompanyID) VALUES ('ISS', 'ISSUE', 1, @p0)", Globals.g_CompanyID)
            Press(OperationMenu(), "cmdOUT")
            Dim frm = Globals.g_MainForm.frmOUTScreen
            Dim adv As New XtraFrmAdvancedSearch With {.TableMode = "SHOWMODE"}
            adv.GetType.GetMethod("XtraFrmAdvancedSearch_Load", Any).Invoke(adv, {adv, EventArgs.Empty})
            Dim types = Part(Of DevExpress.XtraEditors.Repository.RepositoryItemComboBox)(adv, "oRepositoryComboBoxSRTxnType")
            Assert.Equal({"ISSUE"}, types.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
            Dim criteria As New AdvancedSearchResult ' what the dialog hands back
            frm.GetType.GetField("m_AdvanceSearchCriteria", Any).SetValue(frm, criteria)
            Dim box = Part(Of DevExpress.XtraEditors.GridLookUpEdit)(frm, "ItemLookupEdit")
            box.EditValue = CType(box.Properties.DataSource, DataTable).Rows(0)(box.Properties.ValueMember) ' picked in its list: the item's code (it was its key, productid)
            Assert.Equal("BOLT", criteria.m_strDisplayItemCodeFilter.ToString)
            ' Add Info stops at once: the screen's extra-field set is created by nothing
            ' (XtraFrmRetrieve.ButtonHandlers.vb:33) and is read as filter rows (TYPE_ID/FILTER_CODE) where the
            ' dialog reads field rows (table AIN); after the dialog it is filtered on "FILTER_CODE = "
            ' with its value stripped (:64).
            Dim addInfo = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Press(frm, "cmdAddInfo"))
            Assert.IsType(Of NullReferenceException)(addInfo.InnerException)
        End Using
    End Sub

    ' The plain search of an item builds its stock-field filter from the search-information
    ' fields the screen loaded (none defined: no filter) and finds the stock at A1; the grid shows
    ' the search's one table (StockTable, keyed by SerialNo). It stops there: the grid's formatting
    ' names columns no search returns (StockQty, XtraFrmRetrieve.ResultGridBinding.vb:34; with QuantityIssued,
    ' StockQtyUom, RemainStockQty, ReceiptDate, WarrantyTags, ReceiptQty, named nowhere else: only
    ' StockQty has a counterpart, the balance ItemBalQty, so not one name for another), and Confirm selects
    ' TOTAL_QTY/AVAILABLE_QTY (XtraFrmRetrieve.ConfirmAndPrint.vb:28), which no search returns either, and nothing is written.
    ' Without an item or field the search is refused.
    <Fact>
    Public Sub StockOutPlainSearchFindsTheStock()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (@p0, 'BOLT', 'PCS', 'A1', 5, 'S1', 0)", Globals.g_CompanyID)
            s.Execute("INSERT INTO LocationBalQtyLimit (CompanyID, LocationCode, ItemCode, ItemUOM, BalanceQty) VALUES (@p0, 'A1', 'BOLT', 'PCS', 5)", Globals.g_CompanyID)
            Press(OperationMenu(), "cmdOUT")
            Dim frm = Globals.g_MainForm.frmOUTScreen
            Press(frm, "cmdSearch")
            Assert.Equal({"Msg_Title_ERR"}, Said.ToArray)
            Said.Clear()
            Part(Of Object)(frm, "ItemLookupEdit").EditValue = "BOLT"
            Dim stopped = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Press(frm, "cmdSearch"))
            Assert.IsType(Of NullReferenceException)(stopped.InnerException) ' Columns("StockQty") is Nothing
            Assert.Contains("BindDataSetIntoGridView", stopped.InnerException.StackTrace)
            Assert.Empty(Said)
            Dim grid = Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridViewStockResult")
            Assert.Equal({"S1"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "SerialNo"))).ToArray)
            Assert.Null(grid.Columns("StockQty"))
            Dim confirm = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Press(frm, "cmdConfirm"))
            Assert.IsType(Of EvaluateException)(confirm.InnerException) ' TOTAL_QTY
            Assert.Equal(5, CInt(s.Scalar("SELECT Quantity FROM StockTable WHERE SerialNo = 'S1'")))
        End Using
    End Sub

    ' A stock-field condition (" CustomField1 LIKE 'RED%'", handed as the criteria; the dialog's
    ' own Accept builds none: it reads ColumnName/FilterValue/DataType, which its field rows from
    ' vewCustomField lack, and quotes with the code lists' quote, XtraFrmAdvancedSearch.vb:366/376)
    ' narrows the OUT search to the stock that carries it (the search took it in brackets,
    ' it wrapped it in EXISTS ( ) as if it were a subquery, clsOUT.vb:360).
    <Fact>
    Public Sub StockOutAdvancedSearchByStockFieldFindsTheStock()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status, CustomField1) VALUES (@p0, 'BOLT', 'PCS', 'A1', 5, 'S1', 0, 'RED')", Globals.g_CompanyID)
            s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status, CustomField1) VALUES (@p0, 'BOLT', 'PCS', 'A1', 5, 'S2', 0, 'BLUE')", Globals.g_CompanyID)
            s.Execute("INSERT INTO LocationBalQtyLimit (CompanyID, LocationCode, ItemCode, ItemUOM, BalanceQty) VALUES (@p0, 'A1', 'BOLT', 'PCS', 10)", Globals.g_CompanyID)
            Press(OperationMenu(), "cmdOUT")
            Dim frm = Globals.g_MainForm.frmOUTScreen
            Dim criteria As New AdvancedSearchResult With {.m_SearchOK = True}
            criteria.m_strStockTableFilter.Append(" CustomField1 LIKE 'RED%'")
            frm.GetType.GetField("m_AdvanceSearchCriteria", Any).SetValue(frm, criteria)
            Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Press(frm, "cmdSearch")) ' the grid's StockQty, as in the plain search
            Dim grid = Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridViewStockResult")
            Assert.Equal({"S1"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "SerialNo"))).ToArray)
        End Using
    End Sub

    ' An advanced search of a serial alone (typed into the dialog's serial box, which hands it
    ' quoted) shows the serial in the screen's serial box (it showed the location filter there,
    ' XtraFrmRetrieve.ButtonHandlers.vb:185) and runs the serial search, which finds that serial (it compared the
    ' company with the serial, clsOUT.vb:73) and stops at the grid's formatting, as the plain search does.
    <Fact>
    Public Sub StockOutAdvancedSearchBySerialFindsTheSerial()
        Using s = ProgramSession.Start()
            s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (@p0, 'BOLT', 'PCS', 'A1', 5, 'S1', 0)", Globals.g_CompanyID)
            s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (@p0, 'BOLT', 'PCS', 'A1', 5, 'S2', 0)", Globals.g_CompanyID)
            Press(OperationMenu(), "cmdOUT")
            Dim frm = Globals.g_MainForm.frmOUTScreen
            Accept = "cmdAccept"
            Fill = Sub(f)
                       Dim typed = Part(Of Control)(f, "txtSerialNo")
                       typed.Text = "S2"
                       f.GetType.GetMethod("txtSerialNo_Validated", Any).Invoke(f, {typed, EventArgs.Empty})
                   End Sub
            Dim stopped = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Press(frm, "cmdASearch"))
            Assert.Contains("BindDataSetIntoGridView", stopped.InnerException.StackTrace) ' the grid's StockQty
            Assert.Empty(Said)
            Dim box = Part(Of DevExpress.XtraLayout.LayoutControl)(frm, "LayoutControlOUTSearchInfo").GetControlByName("txtSerialNo")
            Assert.Equal("S2", box.Text)
            Dim grid = Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridViewStockResult")
            Assert.Equal({"S2"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "SerialNo"))).ToArray)
        End Using
    End Sub

    ' Again clears the advanced search's criteria (it renewed a criteria field of its own, which
    ' no search reads, XtraFrmRetrieve.ScreenReset.vb:17/129): the next Search without an item is refused.
    <Fact>
    Public Sub StockOutAgainDropsTheAdvancedCriteria()
        Using s = ProgramSession.Start()
            Press(OperationMenu(), "cmdOUT")
            Dim frm = Globals.g_MainForm.frmOUTScreen
            Dim criteria As New AdvancedSearchResult With {.m_SearchOK = True}
            criteria.m_strStockTableFilter.Append(" CustomField1 LIKE 'RED%'")
            frm.GetType.GetField("m_AdvanceSearchCriteria", Any).SetValue(frm, criteria)
            Press(frm, "cmdAgain")
            Press(frm, "cmdSearch")
            Assert.Equal({"Msg_Title_ERR"}, Said.ToArray)
        End Using
    End Sub

    ' A search-information box emptied (the PO number's, which the screen always builds) drops the
    ' location filter the criteria held and, with no filter left, the search status: the next Search
    ' without an item is refused (the boxes' check read a criteria copy of its own, nothing created).
    <Fact>
    Public Sub StockOutEmptiedSearchInfoBoxDropsItsFilter()
        Using s = ProgramSession.Start()
            Press(OperationMenu(), "cmdOUT")
            Dim frm = Globals.g_MainForm.frmOUTScreen
            Dim criteria As New AdvancedSearchResult With {.m_SearchOK = True}
            criteria.m_strLocationCodeFilter.Append(" AND t0.LocationCode = 'A1'")
            frm.GetType.GetField("m_AdvanceSearchCriteria", Any).SetValue(frm, criteria)
            Dim box = Part(Of DevExpress.XtraLayout.LayoutControl)(frm, "LayoutControlOUTSearchInfo").GetControlByName("tcOUTPOID")
            box.GetType.GetMethod("OnValidated", Any).Invoke(box, {EventArgs.Empty})
            Assert.Equal("", criteria.m_strLocationCodeFilter.ToString)
            Assert.False(criteria.m_SearchOK)
            Press(frm, "cmdSearch")
            Assert.Equal({"Msg_Title_ERR"}, Said.ToArray)
        End Using
    End Sub

    ' The OUT screen's multi-scan: Enter in the OUT screen's scan box without a serial is refused; with serial S1 the
    ' scan looks it up (only on the OUT screen, known by its class: the designer blanks the form's
    ' Name) and stops in the stock search at the documents that issued a serial: the scan's condition
    ' names views vwOutDoc2... and their StockID columns (CMultipleScan.vb:193-215), which nothing makes.
    <Fact>
    Public Sub StockOutScanLooksTheSerialUp()
        Using s = ProgramSession.Start()
            Press(OperationMenu(), "cmdOUT")
            Dim scan = Part(Of CMultipleScan)(Globals.g_MainForm.frmOUTScreen, "CMultipleScanStock")
            Dim box = Part(Of Control)(scan, "txtSerialNo")
            Dim enter As Action = Sub() box.GetType.GetMethod("OnKeyPress", Any).Invoke(box, {New KeyPressEventArgs(ChrW(13))})
            enter()
            Assert.Equal({"Msg_Title_ERR"}, Said.ToArray)
            box.Text = "S1"
            Dim stopped = Assert.Throws(Of Reflection.TargetInvocationException)(enter)
            Assert.IsType(Of SqlClient.SqlException)(stopped.InnerException)
            Assert.Contains("SearchStockCommon", stopped.InnerException.StackTrace)
            Assert.StartsWith("Invalid object name 'vwOutDoc2'", stopped.InnerException.Message)
        End Using
    End Sub

    ' The stock edit screen opened from the utilities tree reads the currencies (tblCurrency and
    ' tblCurrencyStatus); its set-up then stops at the supplier look-up, whose SQL is blank in the
    ' first commit (Common.ReportSupplierAndCustomerLookups.vb:198), and shows that error; the screen stays open. Find without a
    ' filter runs the stock search, which reads StockBatchCode joined to items, ItemGroups and
    ' itemCategory (clsStockEdit.TablesAndQueries.vb:185-206), tables of another shape that nothing in 003 writes:
    ' it shows that error and finds nothing, and Save finds no rows and fails before writing. With nothing found (the search's
    ' tables empty), Print List says there is nothing to print and Clear lists the items again. Find of
    ' an earlier edit's number reads its audit SCG_Stock_Edit_Audit (clsStockEdit.VoidAndEditInfo.vb:252), a per-stock
    ' audit of another design (joined to Stock.stock_id, c_product_id, clsStockEdit.VoidAndEditInfo.vb:312-349), in no
    ' schema; Void alone writes it (clsStockEdit.VoidAndEditInfo.vb:195) and the save's header is cpEditAudit (clsStockEdit.UpdateMaster.vb:23).
    <Fact>
    Public Sub StockEditFindAndSaveStopAtTablesNothingWrites()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO tblCurrency (Code, DESC_1, CompanyID) VALUES ('USD', 'US Dollar', @p0)", Globals.g_CompanyID)
            s.Execute("INSERT INTO tblCurrencyStatus (CurrencyStatus, Code, DESC_1) VALUES (1, 'ALL', 'All currencies')")
            OperationMenu()
            Globals.g_MainForm.RebuildNavigation() ' the trees as the window's Load builds them
            GetType(XtraFrmMain).GetMethod("tvUtil_ClickNode", Any).Invoke(Globals.g_MainForm, {Part(Of TreeView)(Globals.g_MainForm, "tvUtil").Nodes(4).Nodes(1)})
            Dim frm = Globals.g_MainForm.frmStockEdit
            Dim currencies = Part(Of DataSet)(frm, "m_dsCurrency").Tables(0)
            Assert.Equal({"USD", "ALL"}, currencies.Rows.Cast(Of DataRow).Select(Function(r) r("Code").ToString).Where(Function(c) c <> "").ToArray)
            Assert.Equal({"Msg_Title_ERR"}, Said.ToArray)
            Assert.Contains("SourceTable", Told(0)) ' the blank Fill(ds, "") of LookupSupplier
            Press(frm, "cmdFind")
            Assert.Equal({"Msg_Title_ERR", "Msg_Title_ERR", "Msg_Title_INFO"}, Said.ToArray)
            Assert.Contains("StockBatchCode", Told(1))
            Assert.Equal("msg_0012", Told(2)) ' no record
            Press(frm, "cmdSave")
            Assert.Equal("Cannot find table 0.", Told.Last)
            Press(frm, "cmdPrintList")
            Assert.Equal({"Msg_Title_WAR", "msg_0012"}, {Said.Last, Told.Last})
            Dim items = Part(Of DevExpress.XtraEditors.GridLookUpEdit)(frm, "cboItemCode")
            items.Properties.DataSource = Nothing
            Press(frm, "cmdClear")
            Assert.Contains("BOLT", CType(items.Properties.DataSource, DataTable).Rows(0).ItemArray.Select(Function(v) v.ToString))
            items.EditValue = CType(items.Properties.DataSource, DataTable).Rows(0)(items.Properties.ValueMember) ' picked: shown by its code (it showed its key)
            Assert.Equal("BOLT", items.Text)
            Part(Of Object)(frm, "cboRTxnNO").EditValue = "1"
            Press(frm, "cmdFind")
            Assert.Equal({"msg_0012", "msg_0012"}, Told.Skip(Told.Count - 2).ToArray) ' no audit line of edit 1 (SCG_Stock_Edit_Audit) yet
            ' The earlier-edit and serial boxes fill their lists through the class object created with the
            ' form (they read a copy nothing created) and stop at another design's tables: the edits'
            ' c_stock_edit_head, the serials' blank row STM_THR_CODE in TSRSerialNo's SN list (clsStockEdit.vb:59).
            Dim enter = Sub(h As String) frm.GetType.GetMethod(h, Any).Invoke(frm, {frm, EventArgs.Empty})
            Told.Clear()
            enter("cboRTxnNO_Enter")
            Assert.Contains("c_stock_edit_head", Told.Single)
            Assert.Contains("STM_THR_CODE", Assert.Throws(Of Reflection.TargetInvocationException)(Sub() enter("cboSerialNO_Enter")).InnerException.Message)
            ' The serial button's search lists the stock's serials (the common search's SERIAL list; it
            ' asked for IMEI, a list the search has not) and the box shows the one accepted.
            s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (@p0, 'BOLT', 'PCS', 'A1', 5, 'S1', 0)", Globals.g_CompanyID)
            Accept = "cmdAccept"
            Fill = Sub(f)
                       Part(Of Control)(f, "txtKeyword").Text = "S1"
                       f.GetType.GetMethod("doSearch", Any).Invoke(f, Nothing)
                   End Sub
            Press(frm, "cmdSerialNO")
            Assert.Equal("S1", Part(Of DevExpress.XtraEditors.GridLookUpEdit)(frm, "cboSerialNO").Properties.NullText)
        End Using
    End Sub

    ' The stock edit screen's Close button closes it through the main window, which leaves the
    ' asking to the screen's own closing: with nothing loaded it closes at once; with edits pending
    ' (the set the Find loads and the save reads, dsStockEdit) it asks first.
    <Fact>
    Public Sub StockEditAsksBeforeClosingWithPendingEdits()
        Using s = ProgramSession.Start()
            OperationMenu()
            Globals.g_MainForm.RebuildNavigation() ' the trees as the window's Load builds them
            Dim open As Action = Sub() GetType(XtraFrmMain).GetMethod("tvUtil_ClickNode", Any).Invoke(Globals.g_MainForm, {Part(Of TreeView)(Globals.g_MainForm, "tvUtil").Nodes(4).Nodes(1)})
            open()
            Dim frm = Globals.g_MainForm.frmStockEdit
            Dim h = frm.Handle ' shown, as in the main window's tab
            Said.Clear()
            Press(frm, "cmdClose")
            Assert.Empty(Said)
            Assert.Null(Globals.g_MainForm.frmStockEdit)
            open()
            frm = Globals.g_MainForm.frmStockEdit
            h = frm.Handle
            Dim pending = Part(Of DataSet)(frm, "dsStockEdit")
            pending.Tables.Add().Columns.Add("serial_No")
            pending.Tables.Add()
            pending.Tables(0).Rows.Add("S1")
            Said.Clear()
            Press(frm, "cmdClose")
            Assert.Equal({"Msg_Title_QUES"}, Said.ToArray)
            Assert.Equal("Msg_COM_DISCARD", Told.Last)
        End Using
    End Sub

    ' Confirm and Void of a loaded edit hand on the edit the save stages (oStockEdit; they read a copy
    ' nothing created, then one nothing staged into, and Void read its audit rows from a list nothing
    ' filled, al_Sale): with nothing staged, the update says it failed. Save reads the rows the Find
    ' loaded (dsStockEdit and, as found, dsStockEditOriginal; it read sets nothing filled) and, having
    ' staged the header, stops at their columns: it reads serial_No, batch_no, ... (XtraFrmStockEdit.SaveStockEdit.vb:155-420)
    ' where the search returns SerialNo, BatchNo, ... (clsStockEdit.TablesAndQueries.vb:185), a given SQL. Confirm and
    ' Void take a blank date as the save stages it (Nothing; they compared the Date with "" and with
    ' Format(DBNull.Value), and threw) and Void's adapter is created with the class (it was only by the
    ' audit search). Confirm updates the header SaveTxn adds (cpEditAudit, the company's own: it took
    ' every company's edit of the number, clsStockEdit.UpdateMaster.vb:165; the class's SqlString only
    ' doubles quotes, its callers quote, as the user's two now do too; Globals' SQLString quoted as
    ' well), then reloads the edits' list from AuditTrail (a view of cpEditAudit; the list read a second
    ' table the one-table result lacks and columns under other names than the search's); Void adds
    ' the edit's audit line (SCG_Stock_Edit_Audit, its CompanyID the edit's: it was given the user) with
    ' the edit's remark (Globals.SafeSQL quoted what its callers quote, and the INSERT failed). The
    ' header's date is staged as typed: the save writes it in sEnUsDateFormat and reads it back with
    ' CDate under the program's culture (it was MM/dd/yyyy against dd/MM/yyyy: 5 Dec became 12 May).
    <Fact>
    Public Sub StockEditConfirmAndVoidTakeTheSavedEdit()
        Using s = ProgramSession.Start()
            s.Execute("INSERT INTO Privileges (Code, Name) VALUES ('STOCK_EDIT_UPD', 'Confirm stock edit')")
            s.Execute("INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Code) VALUES (@p0, @p1, 'Administrator', 'STOCK_EDIT_UPD')", ProgramSession.UserID, Globals.g_CompanyID)
            Globals.g_CurrentUser.ReadPrivileges(Globals.g_CompanyID)
            OperationMenu()
            Globals.g_MainForm.RebuildNavigation() ' the trees as the window's Load builds them
            GetType(XtraFrmMain).GetMethod("tvUtil_ClickNode", Any).Invoke(Globals.g_MainForm, {Part(Of TreeView)(Globals.g_MainForm, "tvUtil").Nodes(4).Nodes(1)})
            Dim frm = Globals.g_MainForm.frmStockEdit
            Part(Of Control)(frm, "txtTxnNO").Text = "SE1"
            Dim found As New DataSet ' what a Find that found leaves: the search's rows and the grid's copy
            found.Tables.Add().Columns.Add("SerialNo")
            found.Tables(0).Rows.Add("S1")
            frm.GetType.GetField("_dsStockEditData", Any).SetValue(frm, found)
            Part(Of DataSet)(frm, "_dsStockEdit").Tables.Add(found.Tables(0).Copy)
            Part(Of DevExpress.XtraGrid.GridControl)(frm, "gdStockEdit").DataSource = Part(Of DataSet)(frm, "_dsStockEdit").Tables(0)
            Said.Clear()
            Told.Clear()
            Press(frm, "cmdConfirm")
            Assert.Equal({"Msg_Title_Alert"}, Said.ToArray)
            Assert.Equal("Msg_COM_CONFIRM_FAILED", Told.Last)
            Part(Of Control)(frm, "txtRemark").Text = "Recount's"
            Dim culture = Threading.Thread.CurrentThread.CurrentCulture ' the program's (modStartup.Main): dates in its date format
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en")
            Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = Globals.g_DateFormat
            Part(Of DevExpress.XtraEditors.DateEdit)(frm, "DateEdit1").EditValue = New Date(2026, 12, 5)
            Press(frm, "cmdSave")
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Assert.Contains("'serial_No'", Told.Last)
            s.Execute("INSERT INTO cpEditAudit (TxnNo, CreatorUserID, StatusID, CompanyID) VALUES (1, 'admin', 1, @p0)", Globals.g_CompanyID) ' as SaveTxn adds it
            s.Execute("INSERT INTO cpEditAudit (TxnNo, CreatorUserID, StatusID, CompanyID) VALUES (1, 'clerk', 1, @p0)", Globals.g_CompanyID + 1) ' another company's edit 1
            Told.Clear()
            Press(frm, "cmdConfirm")
            Assert.Equal({"Msg_COM_CONFIRM_OK"}, Told.ToArray)
            Assert.Equal("admin", s.Scalar("SELECT LastModifiedUserID FROM cpEditAudit WHERE TxnNo = 1 AND CompanyID = @p0", Globals.g_CompanyID))
            Assert.Equal(DBNull.Value, s.Scalar("SELECT LastModifiedUserID FROM cpEditAudit WHERE CompanyID = @p0", Globals.g_CompanyID + 1)) ' the update took every company's edit 1
            Assert.Equal(New Date(2026, 12, 5), CDate(s.Scalar("SELECT ReserveCol13 FROM cpEditAudit WHERE TxnNo = 1"))) ' the header's date as typed
            Dim edits = CType(Part(Of DevExpress.XtraGrid.GridControl)(frm, "gcSETxn").DataSource, DataView) ' the edits' list, reloaded
            Assert.Equal("1", edits(0)("TxnNo").ToString)
            ' Edit 1 typed into the earlier-edit box is looked up in the edits (AuditTrail) through the class object
            ' created with the form (m_StockEditTools: only Clear created it); found, its list row is read from
            ' another design's c_stock_edit_head (clsStockEdit.vb:21), where the typed number stops.
            Part(Of DevExpress.XtraEditors.GridLookUpEdit)(frm, "cboRTxnNO").EditValue = "1" ' typed: its text
            Told.Clear()
            Assert.Throws(Of Reflection.TargetInvocationException)(Sub() frm.GetType.GetMethod("cboRTxnNO_ProcessNewValue", Any).Invoke(frm, {frm, New DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs("1")}))
            Assert.Contains("c_stock_edit_head", Told.Single)
            Told.Clear()
            Reply = DialogResult.Yes
            Press(frm, "cmdVoid")
            Assert.Equal("Msg_0064", Told(0))
            Assert.Equal({"Msg_0064", "Msg_0065"}, Told.ToArray) ' voided
            Assert.Equal(CObj(Globals.g_CompanyID), s.Scalar("SELECT CompanyID FROM SCG_Stock_Edit_Audit WHERE TXN_No = '1'"))
            Assert.Equal("Recount's", s.Scalar("SELECT Remark FROM SCG_Stock_Edit_Audit WHERE TXN_No = '1'"))
        End Using
    End Sub

    ' Clear after a Find that loaded an edit empties the screen for the next one (the discard check
    ' read a serials set and the reset an item list that nothing created, and stopped at them).
    <Fact>
    Public Sub StockEditClearEmptiesALoadedEdit()
        Using s = ProgramSession.Start()
            OperationMenu()
            Globals.g_MainForm.RebuildNavigation() ' the trees as the window's Load builds them
            GetType(XtraFrmMain).GetMethod("tvUtil_ClickNode", Any).Invoke(Globals.g_MainForm, {Part(Of TreeView)(Globals.g_MainForm, "tvUtil").Nodes(4).Nodes(1)})
            Dim frm = Globals.g_MainForm.frmStockEdit
            Dim found = Part(Of DataSet)(frm, "_dsStockEdit") ' what a Find that found leaves
            found.Tables.Add().Columns.Add("STE_QTY")
            found.Tables(0).Rows.Add("1")
            Part(Of DevExpress.XtraGrid.GridControl)(frm, "gdStockEdit").DataSource = found.Tables(0)
            Part(Of Control)(frm, "txtTxnNO").Text = "SE1"
            Said.Clear()
            Press(frm, "cmdClear")
            Assert.Empty(Said)
            Assert.Equal("", Part(Of Control)(frm, "txtTxnNO").Text)
            Assert.Null(Part(Of DevExpress.XtraGrid.GridControl)(frm, "gdStockEdit").DataSource)
        End Using
    End Sub

    ' The OUT screen (operation menu) and the stock edit screen (utilities tree) open in their
    ' tabs; the OUT screen also after the IN screen, whose administrator check closes its connection.
    <Fact>
    Public Sub StockOutAndStockEditOpenInTabs()
        Using s = ProgramSession.Start()
            Dim menu = OperationMenu()
            Press(menu, "cmdIN")
            Press(menu, "cmdOUT")
            Globals.g_MainForm.RebuildNavigation() ' the trees as the window's Load builds them
            GetType(XtraFrmMain).GetMethod("tvUtil_ClickNode", Any).Invoke(Globals.g_MainForm, {Part(Of TreeView)(Globals.g_MainForm, "tvUtil").Nodes(4).Nodes(1)})
            Dim main = Globals.g_MainForm
            Assert.Same(main.TpOUT, main.frmOUTScreen.Parent)
            Assert.Same(Part(Of Control)(main, "TpStockEdit"), main.frmStockEdit.Parent)
        End Using
    End Sub

    ' The rows the import takes: a table named IN with the sheet's columns (the workbook read,
    ' clsIN.GetInventoryDsFromExcel, goes through OleDb, which Mono lacks).
    Private Shared Function Sheet(ParamArray columns() As String) As DataSet
        Dim ds As New DataSet
        ds.Tables.Add("IN")
        For Each c In columns
            ds.Tables("IN").Columns.Add(c)
        Next
        Return ds
    End Function

    ' A sheet row's location, item and unit are checked against the locations the location
    ' screen writes (view Location), the item master (view Item) and the units the unit list writes (tbUOM).
    <Fact>
    Public Sub ImportChecksRowsAgainstTheMasterData()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO nDownLoad_Location (strLocationCode, intStatus) VALUES ('A1', 1)")
            s.Execute("INSERT INTO nDownLoad_Location (strLocationCode, intStatus) VALUES ('OLD', 0)")
            s.Execute("INSERT INTO tbUOM (strUOMCode, strDescription, intCompanyID) VALUES ('PCS', 'Pieces', @p0)", Globals.g_CompanyID)
            s.Db.OpenDB() ' the import opens the connection before its row checks
            Assert.True(Common.IsValidLocationCode(s.Db, "A1", False))
            Assert.False(Common.IsValidLocationCode(s.Db, "OLD", False))
            Assert.True(Common.IsValidItemCode(s.Db, "BOLT", Globals.g_CompanyID, False))
            Assert.False(Common.IsValidItemCode(s.Db, "NUT", Globals.g_CompanyID, False))
            Assert.True(Common.IsValidUOM(s.Db, "PCS", Globals.g_CompanyID, False))
            Assert.False(Common.IsValidUOM(s.Db, "BOX", Globals.g_CompanyID, False))
        End Using
    End Sub

    ' A row of an unknown location is only logged; a row that passes the checks goes on to
    ' ValidateLoc and stops where the import reads table ItemBalQty (LocationCode, ItemCode,
    ' BalQuantity) of the location result (clsIN.InsertINTransaction.vb:148): no code makes it under any name
    ' (ValidateLoc, clsINTran.vb:240, only marks the rows of table dtLocationCode, which the
    ' import's result, table ld, lacks too): nothing is written.
    <Fact>
    Public Sub ImportOfAValidRowStopsAfterTheChecks()
        Using s = ProgramSession.Start()
            SeedItem(s)
            s.Execute("INSERT INTO nDownLoad_Location (strLocationCode, intStatus) VALUES ('A1', 1)")
            s.Execute("INSERT INTO tbUOM (strUOMCode, strDescription, intCompanyID) VALUES ('PCS', 'Pieces', @p0)", Globals.g_CompanyID)
            Dim ds = Sheet("LocationCode", "ItemCode", "ItemUOM", "Quantity")
            ds.Tables("IN").Rows.Add("Z9", "BOLT", "PCS", "5")
            Dim msg As String = String.Empty
            Assert.Equal(0, New clsIN().ImportInventoryUsingExcelFile(s.Db, ds, msg))
            ds.Tables("IN").Rows.Add("A1", "BOLT", "PCS", "5")
            Assert.Throws(Of NullReferenceException)(Sub() Call New clsIN().ImportInventoryUsingExcelFile(s.Db, ds, msg))
            Assert.Equal(0, CInt(s.Scalar("SELECT COUNT(*) FROM StockTable")))
        End Using
    End Sub

    ' A sheet without the four columns is refused before anything is read, and so is what the
    ' workbook read hands on from the Import Inventory node: table Data with Code, Name, OpenStock
    ' and Note (clsIN.vb:104-109, another template: no location, no unit) where the import takes
    ' table IN (clsIN.InsertINTransaction.vb:27), so the node only shows its import error.
    <Fact>
    Public Sub ImportRefusesSheetWithoutQuantityColumn()
        Dim msg As String = String.Empty
        Assert.Equal(-5, New clsIN().ImportInventoryUsingExcelFile(Nothing, Sheet("LocationCode", "ItemCode", "ItemUOM"), msg))
        Dim read As New DataSet
        read.Tables.Add("Data").Columns.AddRange({New DataColumn("Code"), New DataColumn("Name"), New DataColumn("OpenStock", GetType(Double)), New DataColumn("Note")})
        read.Tables("Data").Rows.Add("BOLT", "Bolt", 5, "")
        Assert.Equal(-3, New clsIN().ImportInventoryUsingExcelFile(Nothing, read, msg))
    End Sub

End Class
