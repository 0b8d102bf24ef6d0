Imports System.Data
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' Purchasing jobs from the main window: each document is a tab that XtraFrmMain's
' Call*ToTabPage opener shows; the test fills it, presses its buttons and reads the rows back.
Public Class PurchasingJobsTests

    ''' <summary>Answers the message boxes the screens show, keeping their texts.</summary>
    Private Class MessageBoxes
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        Public Answer As DialogResult = DialogResult.OK
        ''' <summary>Fills a dialog of the screen (other than a message box) before it is closed.</summary>
        Public OnDialog As Action(Of Form)
        Private ReadOnly Handled As New HashSet(Of Form)
        Private WithEvents Clock As New Timer With {.Interval = 50, .Enabled = True}
        Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
            For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                Texts.Add(String.Join("|", box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(box)))))
                box.DialogResult = Answer
            Next
            For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso OnDialog IsNot Nothing AndAlso Handled.Add(f)).ToList()
                Texts.Add(dialog.GetType().Name)
                OnDialog(dialog)
                dialog.Close()
            Next
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Clock.Dispose()
        End Sub
    End Class

    ''' <summary>The main window of a logged-in session, its tab control shown (the tabs' screens load).</summary>
    Private Shared Function MainWindow() As XtraFrmMain
        Dim main As New XtraFrmMain
        Globals.g_MainForm = main
        Dim host As New Form
        host.Controls.Add(CType(GetType(XtraFrmMain).GetProperty("XtraTabControlMain", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), Control))
        host.Show()
        Return main
    End Function

    Private Shared Sub Click(form As Form, handler As String)
        form.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form, EventArgs.Empty})
    End Sub

    Private Shared Sub SetMember(form As Form, name As String, value As Object)
        form.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, value)
    End Sub


    ''' <summary>A purchase order of 5 BOLT at 2, saved as the order screen's save builds it.</summary>
    Private Shared Function SavedOrder(db As DBsetting) As clsNewPurchaseOrder
        Dim po As New clsNewPurchaseOrder(db)
        po.MasterRow = New clsNewPurchaseOrder.PurchaseOrderMasterTable With {.strTxnNo = "", .intCompanyID = Globals.g_CompanyID, .intRevTxnNo = -1}
        po.AddMasterRev(New clsNewPurchaseOrder.PurchaseOrderRevRelTable With {
            .strRevisionNo = "", .strStatus = "Draft", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin",
            .dtModDate = Today, .strSuppCode = "S1", .strSuppName = "Supplier One", .strBillTo = "", .strContact = "",
            .strTelNo = "", .strFaxNo = "", .strPayTerm = "30", .strCurrency = "THB", .strShipTo = "", .strRemark = "",
            .intCompanyID = Globals.g_CompanyID, .dtRequestDeliveryDate = Today})
        po.AddRevDetail(New clsNewPurchaseOrder.PurchaseOrderRevRelDetailTable With {
            .strItemCode = "BOLT", .strItemDesc = "Bolt", .strSuppItemCode = "", .dlbQty = 5, .strUOM = "PCS", .dblItemPrice = 2,
            .dblLineTotal = 10, .strFromCurr = "THB", .strToCurr = "THB", .dblCurrRatio = 1, .strTaxScheme = "", .IntCompanyID = Globals.g_CompanyID})
        po.FromConvertToInfo = New PurchaseModuleConvertToInfo
        Assert.True(po.Save())
        Return po
    End Function

    ''' <summary>A supplier bill of the order's 10, saved as the bill screen's save builds it.</summary>
    Private Shared Function SavedBill(db As DBsetting, po As clsNewPurchaseOrder) As clsPurchaseBill
        Dim bill As New clsPurchaseBill(db)
        bill.MasterRow = New clsPurchaseBill.PurchaseBillMasterTable With {.strTxnNo = "", .intCompanyID = Globals.g_CompanyID, .intRevTxnNo = -1}
        bill.AddMasterRev(New clsPurchaseBill.PurchaseBillRevRelTable With {
            .strRevisionNo = "", .strStatus = clsPurchaseBill.PurchaseBillStatus.Pending, .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin", .dtModDate = Today,
            .strSuppCode = "S1", .strSuppName = "Supplier One", .strBillTo = "", .strContact = "", .strTelNo = "", .strFaxNo = "",
            .strPayTerm = "30", .strPONO = po.MasterRow.strTxnNo, .strCurrency = "THB", .strShipTo = "", .strRemark = "",
            .dblNetAmount = 10, .dblbalance = 10, .intCompanyID = Globals.g_CompanyID, .cRatio = 1})
        bill.AddRevDetail(New clsPurchaseBill.PurchaseBillRevRelDetailTable With {
            .PONO = po.MasterRow.strTxnNo, .SuppInvoiceNo = "INV-9", .SuppDONO = "DO-9", .InvoiceAmount = 10, .InvoiceDate = Today,
            .dblLineTotal = 10, .dblLocalLineTotal = 10, .strFromCurr = "THB", .strToCurr = "THB", .dblCurrRatio = 1, .IntCompanyID = Globals.g_CompanyID})
        bill.FromConvertToInfo = New PurchaseModuleConvertToInfo With {.StrPONO = po.MasterRow.strTxnNo, .FromTxnNo = po.MasterRow.strTxnNo,
            .FromRevNo = po.MasterRow.intRevTxnNo, .FromType = "PO"}
        Assert.True(bill.Save())
        Return bill
    End Function

    ' The order tab opens from the purchase menu's button (its load stops at the supplier lookup,
    ' whose SQL the first commit leaves empty: Common.ReportSupplierAndCustomerLookups.vb:181); an item picked becomes a line with its
    ' unit; an order saved as its save builds it is voided by the screen's Void, which now sends the
    ' order's type.
    <Fact>
    Public Sub PurchaseOrderIsSavedAndVoidedFromItsTab()
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            Dim main = MainWindow()
            Dim db = session.Db
            session.Execute("INSERT INTO tblCurrency (Code, DESC_1, CompanyID) VALUES ('THB', 'Baht', @p0)", Globals.g_CompanyID)
            main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find("cmdPO", True)(0).Text)
            Dim screen = main.CtrlFrmPurchaseOrder
            Assert.NotNull(screen)
            Application.DoEvents()

            ' picking an item looks up its units (item_package over the units the item screen writes)
            ' into the unit list (nothing had created it; the look-up names its columns UOM and
            ' Description); the line's add then asks for the item code (it was handed a filter text)
            ' under the supplier (the box keeps the code before the blank detail lookup stops,
            ' Common.ReportSupplierAndCustomerLookups.vb:262), finds it with its unit, numbers it (rowCount, which neither the
            ' look-up nor the line table had) and adds it as a line under the line table's names
            ' (the look-up named the unit and price PUOM and Price)
            session.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, strItemUOM, intCompanyID) VALUES ('BOLT', 'Bolt', 'PCS', @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO ITEM_UOM_INFO (strItemCode, strItemUOM, intCompanyID) VALUES ('BOLT', 'PCS', @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tbUOM (strUOMCode, strDescription, intCompanyID) VALUES ('PCS', 'Pieces', @p0)", Globals.g_CompanyID)
            Dim box = Function(name As String) MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, name)
            Record.Exception(Sub() box("glkSupplier").EditValue = "S1")
            box("glkItem").EditValue = "BOLT"
            Dim lines = MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "gv")
            Assert.Equal({"BOLT|PCS|0"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) lines.GetRowCellValue(i, "ItemCode") & "|" & lines.GetRowCellValue(i, "UOM") & "|" & lines.GetRowCellValue(i, "rowCount")))
            ' the grid locks every column but those of another design (po_R_*, XtraFrmPurchaseOrder.GridRecordsAndNetAmount.vb:104);
            ' a quantity set anyway stops at the line total, which reads and writes another design's
            ' columns (PRICE, QUANTITY, GST_ID, LINE_AMOUNT: XtraFrmPurchaseOrder.SupplierAndSearchEvents.vb:75-100), so the save, given its
            ' currency, term and price, refuses the line without a total
            Assert.IsType(Of NullReferenceException)(Record.Exception(Sub() lines.SetRowCellValue(0, "Qty", 5)))
            lines.SetRowCellValue(0, "ItemPrice", 2)
            box("glkCurrency").EditValue = "THB" : box("glkPaymentTerm").EditValue = "30"
            boxes.Texts.Clear()
            Click(screen, "cmdSave_Click")
            Assert.StartsWith("Msg_SO_CAL_LINE_TOTAL_FAILED|", boxes.Texts.Single())
            ' a service pick hands its code the same way (it passed "AND IM.CODE = N'X')"): the same
            ' item in the same unit adds no second line
            box("glkServices").EditValue = "BOLT"
            ' Multiple Item hands each ticked code as the pick does (it passed the search's filter text)
            session.Execute("UPDATE ITEM_MASTER_INFO SET strItemGroup = 'HW', StrItemType = 'MERCHANDISE', bVoid = 0 WHERE strItemCode = 'BOLT'")
            session.Execute("INSERT INTO tblItemGroup (strCode, strDesc, intStatusID, intCompanyID) VALUES ('HW', 'Hardware', 1, @p0)", Globals.g_CompanyID)
            Dim halt As Exception = Nothing
            MasterDataJobsTests.WhileModal(Sub() halt = Record.Exception(Sub() MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdMultipleItem").PerformClick()),
                Sub(frm)
                    If Not TypeOf frm Is XtraFrmSearchItem Then Exit Sub
                    MasterDataJobsTests.Member(Of RadioButton)(frm, "radAdvSearch").Checked = True
                    Dim groups = MasterDataJobsTests.Member(Of CheckedListBox)(frm, "chkListGroup")
                    groups.SetItemChecked(0, False)
                    groups.SetItemChecked(groups.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith("HW")), True)
                    MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSearch").PerformClick()
                    MasterDataJobsTests.Member(Of CheckedListBox)(frm, "chklistItemCode").SetItemChecked(1, True)
                    MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdAccept").PerformClick()
                End Sub, New List(Of String))
            Assert.Null(halt)
            Assert.Equal(1, lines.RowCount)
            ' Multiple Services hands each ticked code as Multiple Item does (it passed the search's filter text)
            session.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, strItemUOM, strItemGroup, StrItemType, intCompanyID, bVoid) VALUES ('FIT', 'Fitting', 'PCS', 'HW', 'SERVICE', @p0, 0)", Globals.g_CompanyID)
            MasterDataJobsTests.WhileModal(Sub() halt = Record.Exception(Sub() MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdMultipleServices").PerformClick()),
                Sub(frm)
                    If Not TypeOf frm Is XtraFrmSearchItem Then Exit Sub
                    MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSearch").PerformClick()
                    MasterDataJobsTests.Member(Of CheckedListBox)(frm, "chklistItemCode").SetItemChecked(1, True)
                    MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdAccept").PerformClick()
                End Sub, New List(Of String))
            Assert.Equal({"BOLT", "FIT"}, Enumerable.Range(0, lines.RowCount).Select(Function(i) CStr(lines.GetRowCellValue(i, "ItemCode"))))
            Dim units = CType(GetType(XtraFrmPurchaseOrder).GetField("m_dsLookupItemUOM", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DataSet).Tables("tbl_ItemUOM")
            Assert.Equal({"PCS|Pieces"}, units.Rows.Cast(Of DataRow).Select(Function(r) r("uomcode") & "|" & r("uomdesc")))

            Dim po = SavedOrder(db)
            Dim rev = po.MasterRow.intRevTxnNo
            ' a row of the list on the left, as its click hands it over: the header's and the lines'
            ' reads find nothing (they read PurchasePaymentMaster and purchasemaster_Extra_Rev_Rel,
            ' clsNewPurchaseOrder.vb:760/1014) and the order's attachments are emptied in the table
            ' the save sends (they were emptied in a table nothing had created)
            Dim list As New DataTable : list.Columns.Add("PONO") : list.Columns.Add("revision")
            Dim listRow = list.Rows.Add(po.MasterRow.strTxnNo, rev)
            GetType(XtraFrmPurchaseOrder).GetMethod("GetTxnMasterRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {listRow, False})
            Assert.Empty(CType(GetType(XtraFrmPurchaseOrder).GetField("m_attachmentTable", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DataTable).Rows)

            SetMember(screen, "mstrTxnNo", po.MasterRow.strTxnNo)
            SetMember(screen, "mintRevTxnNo", rev)
            boxes.Answer = DialogResult.Yes
            Click(screen, "cmdVoid_Click")
            Assert.Equal(9, CInt(session.Scalar("SELECT Status FROM purchasemasterrev WHERE RevTxnNo = @p0", rev)))
            Assert.Contains("Msg_COM_VOID_OKAY", boxes.Texts.Last())
            ' the voided order shows Void and is locked as its status case locks it (it showed "X",
            ' which no case names, and left Save open on the voided order)
            Assert.Equal("Void", box("txtStatus").Text)
            Assert.False(MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").Enabled)
            ' and the list on the left shows the voided order (its refresh fills the list's own columns)
            Dim listed = CType(GetType(XtraFrmPurchaseOrder).GetField("dsLHSList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DataSet).Tables(0)
            Assert.Equal({po.MasterRow.strTxnNo & "|Void"}, listed.Rows.Cast(Of DataRow).Select(Function(r) r("TransactionNo") & "|" & r("Status")))

            ' Duplicate on the open order hands its number and revision to the load through the key
            ' list (nothing had created it) and leaves a new order (its reads stop as the list row's do)
            SetMember(screen, "mstrTxnNo", po.MasterRow.strTxnNo)
            SetMember(screen, "mintRevTxnNo", rev)
            Click(screen, "GetTxnInfoFromLastHighlightedRowInLHS")
            Assert.Equal(-1, CInt(GetType(XtraFrmPurchaseOrder).GetProperty("mintRevTxnNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen)))

            ' Load from Excel: asked to replace the lines (Yes), the workbook picked in the open-file
            ' dialog goes to the reader, which opens it through OleDb, which Mono lacks
            ' (XtraFrmPurchaseOrder.CurrencyAndExcelImport.vb:240): the host's error shows, then the load's own
            Dim book = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
            IO.File.WriteAllText(book, "")
            boxes.OnDialog = Sub(dialog) ' the file typed into the dialog and Open pressed
                                 If dialog.GetType().Name <> "DialogForm" Then Exit Sub
                                 Dim picker = CType(dialog.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(f) f.FieldType Is GetType(CommonDialog)).GetValue(dialog), FileDialog)
                                 CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(picker), Control).Text = book
                                 GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(picker, {Nothing, EventArgs.Empty})
                             End Sub
            boxes.Texts.Clear()
            Dim excel = Record.Exception(Sub() MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdLoadPOExcel").PerformClick())
            IO.File.Delete(book)
            Assert.Null(excel)
            Assert.Equal({"Msg_PO_DELETE_LINE_ITEMS", "DialogForm", "OleDb is not implemented.", "Msg_ReadExcel_ERR"}, boxes.Texts.Select(Function(t) t.Split("|"c)(0)))

            ' an order's lines as its load's scheme carries them (the order's detail columns) show
            ' their description, supplier item code, currencies and ratio (the grid's columns were
            ' named ItemDesc, SuppPartNo, FromCurrency, ToCurrency and Ratio, which no line carries:
            ' they showed blank and the save read no description); the totals then stop as above
            Dim loaded As DataSet = Nothing
            clsNewPurchaseOrder.FillPurchaseOrderDetailScheme(loaded)
            Dim line = loaded.Tables(0).NewRow()
            line("ItemCode") = "BOLT" : line("Description") = "Bolt" : line("SuppItemCode") = "SB-1" : line("UOM") = "PCS"
            line("FromCurr") = "THB" : line("ToCurr") = "THB" : line("CurrRatio") = 1
            loaded.Tables(0).Rows.Add(line)
            Record.Exception(Sub() GetType(XtraFrmPurchaseOrder).GetMethod("PopulateTxnDetailData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {loaded}))
            Assert.Equal({"Bolt", "SB-1", "THB", "THB", "1"}, {"gcItemDesc", "gcSuppPartNo", "gcFromCurrency", "gcToCurrency", "gcRatio"}.Select(Function(n) lines.GetRowCellDisplayText(0, MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Columns.GridColumn)(screen, n))))
            ' the save's line builds the item, description and supplier item code from them (it read the
            ' supplier's code as SuppItemNo, which no line carries, and threw) and stops at the unit column
            Dim built As New clsNewPurchaseOrder.PurchaseOrderRevRelDetailTable
            Dim buildStop = Record.Exception(Sub() GetType(XtraFrmPurchaseOrder).GetMethod("ContructValueForRevDetail", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {built, 0, 1.0}))
            Assert.Equal({"BOLT", "Bolt", "SB-1"}, {built.strItemCode, built.strItemDesc, built.strSuppItemCode})
            Assert.Contains("ContructValueForRevDetail", buildStop.InnerException.StackTrace)
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' A goods receiving note against the order, saved as the receiving screen's save builds it:
    ' numbered, its header revision and its line written through the pieces' one connection and header.
    <Fact>
    Public Sub GoodsReceivedAgainstAnOrderAreSavedWithTheirLine()
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            Dim po = SavedOrder(session.Db)
            Dim grn As New clsNewGoodsReceiving(session.Db)
            grn.MasterRow = New clsNewGoodsReceiving.GoodsReceivingMasterTable With {.strTxnNo = "", .intCompanyID = Globals.g_CompanyID, .intRevTxnNo = -1}
            grn.AddMasterRev(New clsNewGoodsReceiving.GoodsReceivingRevRelTable With {
                .strRevisionNo = "", .strStatus = "Draft", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin", .dtModDate = Today,
                .strSuppCode = "S1", .strSuppName = "Supplier One", .strBillTo = "", .strContact = "", .strTelNo = "", .strFaxNo = "",
                .strPayTerm = "30", .strSupplierInvoiceNo = "INV-9", .strSupplierDoNo = "DO-9", .strCurrency = "THB", .strShipTo = "",
                .strReceiveBy = "admin", .strRemark = "", .intCompanyID = Globals.g_CompanyID})
            grn.AddRevDetail(New clsNewGoodsReceiving.GoodsReceivingRevRelDetailTable With {
                .strPONO = po.MasterRow.strTxnNo, .intPoRevTxnNo = po.MasterRow.intRevTxnNo, .strItemCode = "BOLT", .strItemDesc = "Bolt",
                .strSuppItemCode = "", .dblReceivedQty = 5, .dblPurchaseQty = 5, .PurchaseUOM = "PCS", .ReceivedUOM = "PCS", .ReceivedDate = Today, .strLctCode = "", .strSerialNo = ""})
            grn.FromConvertToInfo = New PurchaseModuleConvertToInfo With {.StrPONO = po.MasterRow.strTxnNo, .FromTxnNo = po.MasterRow.strTxnNo,
                .FromRevNo = po.MasterRow.intRevTxnNo, .FromType = "PO"}
            boxes.Texts.Clear()
            Assert.True(grn.Save())
            Assert.Empty(boxes.Texts)
            Dim rev = grn.MasterRow.intRevTxnNo
            Assert.Equal(rev, CInt(session.Scalar("SELECT intRevTxnNo FROM tblTrnTransactionHd WHERE strTxnNo = @p0", grn.MasterRow.strTxnNo)))
            Assert.Equal("INV-9", CStr(session.Scalar("SELECT strSupplierInvoiceNo FROM m_GoodsReceivingRev WHERE intRevTxnNo = @p0", rev)))
            Assert.Equal(5.0, CDbl(session.Scalar("SELECT Qty FROM GoodsReceivingRevRelDetail WHERE IDXID = @p0 AND ItemCode = 'BOLT'", rev)))

            ' the tab loads the note as its list's row hands it over and its Convert To menu hands
            ' the loaded note on to the goods return tab (the load filled one object, the menu read
            ' another, neither created). The row's header read (clsNewGoodsReceiving.TransactionMaster.vb:150)
            ' finds nothing yet, so the note's number stays blank.
            session.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, StrItemType, intStatus, intCompanyID) VALUES ('BOLT', 'Bolt', 'MERCHANDISE', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, StrItemType, intStatus, intCompanyID) VALUES ('FIX', 'Fitting', 'SERVICE', 1, @p0)", Globals.g_CompanyID)
            Dim main = MainWindow()
            main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find("cmdGoodsReceive", True)(0).Text)
            Application.DoEvents()
            Dim screen = main.CtrlFrmGoodsReceiving
            ' the item box lists the stock items and the services box the services, as the load's lookups
            ' fill them after the step it stops at (XtraFrmGoodsReceiving.InitAndClearScreen.vb:292; both listed every item:
            ' the tab's item lookup dropped the kind it was asked for)
            Record.Exception(Sub() GetType(XtraFrmGoodsReceiving).GetMethod("BindLookupToGrid", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, Nothing))
            Assert.Equal({"BOLT", "FIX"}, {"glkItem", "glkServices"}.Select(Function(n)
                Dim pick = MasterDataJobsTests.Member(Of DevExpress.XtraEditors.GridLookUpEdit)(screen, n)
                Return String.Join(",", CType(pick.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(pick.Properties.ValueMember))))
            End Function))
            Dim list As New DataTable : list.Columns.Add("GRNNo") : list.Columns.Add("RevTxnNo") : list.Columns.Add("PONo")
            GetType(XtraFrmGoodsReceiving).GetMethod("GetTxnMasterRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {list.Rows.Add(grn.MasterRow.strTxnNo, rev, po.MasterRow.strTxnNo)})
            GetType(XtraFrmGoodsReceiving).GetMethod("ConvertToMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {New ToolStripMenuItem With {.Tag = Common.DocType.GoodsReturn}, EventArgs.Empty})
            Application.DoEvents()
            Dim convert = main.CtrlFrmGoodsReturn.FromConvertToInfo
            Assert.Same(GetType(XtraFrmGoodsReceiving).GetField("srConvert", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), convert)
            Assert.Equal(Common.DocType.GoodsReturn, convert.ToType)
            ' converted again with the return tab open (its first load stops at the supplier lookup's
            ' blank SQL), the return takes the receipt the main window hands it (it read a copy of its
            ' own, created empty) under the receipt's type name (the receiving sent a resource holding
            ' its own name) and hands it on in a key list (nothing had created it) to the receipt's
            ' header and lines, whose reads answer other types ("Type", "GRT") from tables of another
            ' design (clsNewGoodsReceiving.TransactionMaster.vb:382, clsNewGoodsReceiving.TransactionDetail.vb:259): nothing is loaded
            SetMember(screen, "CurrentRevNo", rev)
            MasterDataJobsTests.Member(Of Control)(screen, "txtPoNo").Text = po.MasterRow.strTxnNo
            GetType(XtraFrmGoodsReceiving).GetMethod("PopulateConvertToInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, Nothing)
            GetType(XtraFrmGoodsReceiving).GetMethod("ConvertToMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {New ToolStripMenuItem With {.Tag = Common.DocType.GoodsReturn}, EventArgs.Empty})
            Assert.Equal({po.MasterRow.strTxnNo, CStr(rev), "GoodsReceivingMaster_Supplier", "GoodsReturnMaster_Supplier"}, {convert.StrPONO, CStr(convert.FromRevNo), convert.FromType, convert.ToType})

            ' an item picked on the tab caches its units in the unit list the load built (the cache was
            ' built as UOM and read as ItemUOM); its line's look-up reads plt_grn_* tables of another
            ' design (clsNewGoodsReceiving.vb:87-125), so no line is added
            session.Execute("INSERT INTO ITEM_UOM_INFO (strItemCode, strItemUOM, intCompanyID) VALUES ('BOLT', 'PCS', @p0)", Globals.g_CompanyID)
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkItem").EditValue = "BOLT"
            Dim units = MasterDataJobsTests.Member(Of DataSet)(screen, "m_dsUOM").Tables("UOM")
            Assert.Equal({"BOLT|PCS"}, units.Rows.Cast(Of DataRow).Select(Function(r) r("ItemCode") & "|" & r("UOM")))

            ' a new note, as the tab's load sets it after the step it stops at (XtraFrmGoodsReceiving.InitAndClearScreen.vb:292):
            ' the revision box and Void read the open note the load and Clear fill (they read copies nothing set)
            GetType(XtraFrmGoodsReceiving).GetMethod("InitDefaultValue", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, Nothing)
            CType(GetType(XtraFrmGoodsReceiving).GetProperty("txtRevision", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), Control).Text = "7"
            Click(screen, "txtRevision_Validated") ' no such revision of a new note: nothing is loaded
            boxes.Texts.Clear()
            boxes.Answer = DialogResult.Yes
            Click(screen, "cmdVoid_Click") ' a note never saved: asked, nothing voided
            Assert.StartsWith("Msg_COM_VOIDREQ|", boxes.Texts.Single())
            ' Print hands the print choice the open note's revision, as Void and Confirm read it (it read
            ' a copy nothing set): none while new, then the saved one
            Dim printing As ClsPrintingOptionsInfo = Nothing
            boxes.OnDialog = Sub(f) printing = CType(f.GetType().GetField("m_PrintingOptionsInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ClsPrintingOptionsInfo)
            Click(screen, "cmdPrint_Click")
            Assert.Null(printing)
            SetMember(screen, "CurrentRevNo", rev)
            Click(screen, "cmdPrint_Click")
            Assert.Equal({CStr(rev), "GOODS_RECEIVING_NOTE"}, {printing.RevNo, printing.Type})
            ' Save checks a free-text line (no item code) against the extra required columns, a list
            ' nothing created (the check threw on every such line): the line passes on to the save, which
            ' reads the open note as Clear and the load set it (its piece kept copies of number, revision
            ' and revision text that nothing set: the typed revision's compare threw) and stops at the
            ' line's columns, which no table carries (SupplyServiceItem, XtraFrmGoodsReceiving.RevDetailValues.vb:123)
            Record.Exception(Sub() MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkSupplier").EditValue = "S1") ' its details' read stops at Common.LookupSupplier
            MasterDataJobsTests.Member(Of Control)(screen, "txtSuppDoNO").Text = "DO-10"
            Dim freeText As New DataTable : freeText.Columns.Add("ItemCode") : freeText.Columns.Add("ItemDesc") : freeText.Columns.Add("Qty") : freeText.Columns.Add("UOM")
            freeText.Rows.Add("", "Freight", "1", "PCS")
            MasterDataJobsTests.Member(Of DevExpress.XtraGrid.GridControl)(screen, "gc").DataSource = freeText
            ' the line's quantity cell opens its editor: the grid's editor check reads a hidden-column
            ' list nothing created (it threw for every column but the unit, lot, shift and donated ones)
            Dim gv = MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "gv")
            gv.FocusedRowHandle = 0 : gv.FocusedColumn = gv.Columns("ReceiveQty")
            Dim editing As New System.ComponentModel.CancelEventArgs
            GetType(XtraFrmGoodsReceiving).GetMethod("gv_ShowingEditor", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {gv, editing})
            Assert.False(editing.Cancel)
            Dim saveStop = Record.Exception(Sub() Click(screen, "cmdSave_Click")).InnerException.StackTrace
            Assert.DoesNotContain("VerifyInput", saveStop)
            Assert.Contains("ContructValueForRevDetail", saveStop)
            ' a line of 10 received, split by a quantity of 3, becomes lines of 3, 3, 3 and 1 at its unit rate
            ' (it made three lines of 10, counted from the 3, and put the 3 in their unit rate: XtraFrmGoodsReceiving.LocationPrintAndServices.vb:280-288)
            Dim received As New DataTable : received.Columns.Add("Com_Item_ItemQty", GetType(Double)) : received.Columns.Add("Com_Flex_UnitRate", GetType(Double)) : received.Columns.Add("Com_Tab_RowID", GetType(Integer))
            received.Rows.Add(10.0, 2.5, 1)
            gv.Columns.AddRange({"Com_Item_ItemQty", "Com_Flex_UnitRate"}.Select(Function(n) New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = n}).ToArray()) ' the line's quantity and rate columns
            MasterDataJobsTests.Member(Of DevExpress.XtraGrid.GridControl)(screen, "gc").DataSource = received.DefaultView
            gv.FocusedRowHandle = 0
            boxes.Answer = DialogResult.Yes
            boxes.OnDialog = Sub(f)
                                 If Not TypeOf f Is XtraFrmSplitQuestionBox Then Exit Sub
                                 MasterDataJobsTests.Member(Of Control)(f, "txtVal").Text = "3"
                                 MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(f, "cmdOK").PerformClick()
                             End Sub
            GetType(XtraFrmGoodsReceiving).GetMethod("InventorySplitQty", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {gv, 0})
            Assert.Equal({"3|2.5", "3|2.5", "3|2.5", "1|2.5"}, received.Rows.Cast(Of DataRow).Select(Function(r) r("Com_Item_ItemQty") & "|" & r("Com_Flex_UnitRate")))
            ' a good quantity typed on a line asks only when another line holds its item, warehouse and unit,
            ' and Yes drops that other line (the line matched itself: asked every time, and Yes dropped the edited line)
            Dim stored As New DataTable : stored.Columns.Add("RowIndex", GetType(Integer)) : stored.Columns.Add("ItemCode") : stored.Columns.Add("Location") : stored.Columns.Add("UOM") : stored.Columns.Add("GoodQty", GetType(Double))
            stored.Rows.Add(0, "BOLT", "WH1", "PCS", 5.0) : stored.Rows.Add(1, "BOLT", "WH2", "PCS", 1.0)
            MasterDataJobsTests.Member(Of DevExpress.XtraGrid.GridControl)(screen, "gc").DataSource = stored.DefaultView
            Dim typed As New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs(0, New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "GoodQty"}, 5.0)
            boxes.Texts.Clear()
            GetType(XtraFrmGoodsReceiving).GetMethod("gv_CellValueChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {gv, typed})
            Assert.Empty(boxes.Texts)
            stored.Rows.Add(2, "BOLT", "WH1", "PCS", 2.0)
            GetType(XtraFrmGoodsReceiving).GetMethod("gv_CellValueChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {gv, typed})
            Assert.StartsWith("Msg_IN_DUPLICATE_ITEM_CODE_WAREHOUSE_AND_UOM|", boxes.Texts.Single())
            Assert.Equal({"0|WH1", "1|WH2"}, stored.Rows.Cast(Of DataRow).Select(Function(r) r("RowIndex") & "|" & r("Location")))
            ' No keeps both lines and puts back the edited line's stored quantity; a line added since the load has
            ' none to put back and keeps the typed one (reading the stored one threw)
            stored.Rows.Add(3, "BOLT", "WH1", "PCS", 2.0)
            boxes.Answer = DialogResult.No
            GetType(XtraFrmGoodsReceiving).GetMethod("gv_CellValueChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {gv, typed})
            stored.AcceptChanges() : stored.Rows(0)("GoodQty") = 7.0
            GetType(XtraFrmGoodsReceiving).GetMethod("gv_CellValueChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {gv, typed})
            Assert.Equal({"0|5", "1|1", "3|2"}, stored.Rows.Cast(Of DataRow).Select(Function(r) r("RowIndex") & "|" & r("GoodQty")))
            screen.FindForm().Dispose() ' no half-loaded screen is left to paint after the handler goes
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' A supplier bill made from the order, saved as the bill screen's save builds it: numbered,
    ' its header revision with the amounts and its line for the supplier's invoice. Saved again from
    ' its tab once confirmed, it reposts the supplier's statement.
    <Fact>
    Public Sub SupplierBillFromAnOrderIsSavedWithItsInvoiceLine()
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            Dim po = SavedOrder(session.Db)
            Dim bill = SavedBill(session.Db, po)
            Dim rev = bill.MasterRow.intRevTxnNo
            ' The tab's new bill (number "") is numbered (the class numbered only "New": it was saved as "").
            Assert.Equal("PB-1", bill.MasterRow.strTxnNo)
            Assert.Equal(rev, CInt(session.Scalar("SELECT RevTxnNo FROM PurchaseBill WHERE TxnNo = @p0", bill.MasterRow.strTxnNo)))
            Assert.Equal(10.0, CDbl(session.Scalar("SELECT NetAmount FROM PurchaseBillRev WHERE RevTxnNo = @p0", rev)))
            Assert.Equal("INV-9", CStr(session.Scalar("SELECT SuppInvoice FROM PurchaseBillRevRel WHERE RevTxnNo = @p0", rev)))

            ' the bill tab's Save on a confirmed bill reposts its statement entry (PurchaseComm.AddSupplierStatement):
            ' the supplier's balance of 100 takes the bill's 10 as a credit
            Dim main = MainWindow()
            main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find("cmdPurchaseBill", True)(0).Text)
            Application.DoEvents()
            Dim screen = main.CtrlFrmPurchaseBill
            ' an order picked that a finished bill was already made from asks whether to bill it again;
            ' No takes none of its lines (the pick handed its checks and line read a filter text, which
            ' named no order: every order was refused as not received)
            Dim billStatus0 = session.Scalar("SELECT Status FROM PurchaseBill WHERE TxnNo = @p0", bill.MasterRow.strTxnNo)
            session.Execute("INSERT INTO blinkfromto (FromTxnNo, FromType, ToTxnNo, ToType, CompanyID) VALUES (@p0, 'PO', @p1, 'P', @p2)", po.MasterRow.strTxnNo, bill.MasterRow.strTxnNo, Globals.g_CompanyID)
            session.Execute("UPDATE PurchaseBill SET Status = 'P' WHERE TxnNo = @p0", bill.MasterRow.strTxnNo)
            boxes.Answer = DialogResult.No
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkPO").EditValue = po.MasterRow.strTxnNo
            Assert.Equal({"Msg_SAME_PO_NO_EXIST_CONTINUE_INSERT"}, boxes.Texts.Select(Function(t) t.Split("|"c)(0)))
            Assert.Equal(0, MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "gv").RowCount)
            session.Execute("UPDATE PurchaseBill SET Status = @p1 WHERE TxnNo = @p0", bill.MasterRow.strTxnNo, billStatus0)
            session.Execute("DELETE FROM blinkfromto WHERE ToType = 'P'")
            boxes.Texts.Clear()
            boxes.Answer = DialogResult.OK
            ' the completed bill saved again reposts its statement entry: its earlier credit of 10 taken
            ' off the 110 it left, then its 10 credited again (the earlier credit was read after it was
            ' cleared, so nothing was taken off: 120)
            session.Execute("INSERT INTO Supplier_Statement (Supp_Code, CompanyID, Supp_Debit, Supp_Credit, Supp_Balance, Supp_Reference) VALUES ('S1', @p0, 0, 10, 110, @p1)", Globals.g_CompanyID, bill.MasterRow.strTxnNo)
            SetMember(screen, "m_RevTxnNo", rev)
            For Each field In {({"txtStatus", clsPurchaseBill.PurchaseBillStatus.Completed}), ({"glkSupplier", "S1"}), ({"txtBillAmount", 10}), ({"txtTxnNo", bill.MasterRow.strTxnNo})}
                Dim box = CType(GetType(XtraFrmPurchaseBill).GetProperty(CStr(field(0)), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DevExpress.XtraEditors.BaseEdit)
                Record.Exception(Sub() box.EditValue = field(1))
            Next
            session.Db.CloseDB()
            boxes.Answer = DialogResult.Yes ' the bill's 10 against nothing paid yet asks whether to go on
            Click(screen, "cmdSave_Click")
            Assert.Equal(110.0, CDbl(session.Scalar("SELECT Supp_Balance FROM Supplier_Statement WHERE Supp_Code = 'S1'")))
            Assert.Equal(10.0, CDbl(session.Scalar("SELECT Supp_Credit FROM Supplier_Statement WHERE Supp_Code = 'S1'")))
            ' the save then stops at the currency the tab's load would list (it stops at the unit tables first)
            Assert.Equal({"ALERT_NEGATIVE_SUPPLIER_STMT_EQUAL", "Msg_ENTER_CURRENCY"}, boxes.Texts.Select(Function(t) t.Split("|"c)(0)))

            ' Void, answered Yes, ends the bill's revisions (no next revision, no final update); the list
            ' refresh after it runs in hidden column names (XtraFrmPurchaseBill.EnableEntryAndSaveCheck.vb:386-392)
            SetMember(screen, "m_TxnNo", bill.MasterRow.strTxnNo)
            boxes.Texts.Clear()
            Record.Exception(Sub() Click(screen, "cmdVoid_Click"))
            Assert.StartsWith("Msg_COM_VOID_OKAY|", boxes.Texts.Last())
            Assert.Equal(-2, CInt(session.Scalar("SELECT NextRevTxnNo FROM PurchaseBillRev WHERE RevTxnNo = @p0", rev)))
            ' Clear leaves a new bill (its blank header row wrote IsEdit, a column the header lacked)
            ' whose revision is the one Confirm, Print and the save read (the clearing set a copy of
            ' its own): Confirm on it does nothing (it found the voided bill no longer available)
            ' and without the last bill's payment term, which the save writes (it kept it: the order's Clear blanks it)
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkPaymentTerm").EditValue = "30"
            Click(screen, "cmdClear_Click")
            Assert.Equal({"", "", "01"}, {"txtTxnNo", "txtBillAmount", "txtRevision"}.Select(Function(n) CType(GetType(XtraFrmPurchaseBill).GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), Control).Text))
            Assert.Equal("", CStr(MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkPaymentTerm").EditValue))
            ' its revision pick lists the new bill's revisions and compares the pick with the revision text
            ' a new bill sets (it read m_strRevisionNo, which only the load and the save set: the pick threw)
            Dim revisionBox = MasterDataJobsTests.Member(Of DevExpress.XtraEditors.ButtonEdit)(screen, "txtRevision")
            boxes.OnDialog = Sub(dialog) Assert.IsType(Of XtraFrmViewRevision)(dialog)
            boxes.Texts.Clear()
            revisionBox.PerformClick(revisionBox.Properties.Buttons(0))
            Assert.Equal({"XtraFrmViewRevision"}, boxes.Texts)
            boxes.Texts.Clear()
            Click(screen, "cmdConfirm_Click")
            Assert.Empty(boxes.Texts)
            ' its lines, as the bill's detail read returns them, show in the invoice and ratio columns and an
            ' invoice amount typed makes the bill amount (the grid's columns were named InvoiceAmount,
            ' SuppInvoiceNo, SuppDoNo, InvoiceDate and Ratio, which no line carries: the amount went nowhere)
            Dim detail = New clsPurchaseBill(session.Db).GetTransactionDetail(New clsPurchaseBill.GetTxnCriteria With {.intRevTxnNo = rev, .strBillNo = bill.MasterRow.strTxnNo, .strType = Common.TXN_SCREEN_TYPE.BILL}).Tables(0)
            MasterDataJobsTests.Member(Of DevExpress.XtraGrid.GridControl)(screen, "gc").DataSource = detail
            Dim lines = MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "gv")
            Assert.Equal({"INV-9", "1"}, {"gcSuppInvoiceNo", "gcRatio"}.Select(Function(n) lines.GetRowCellDisplayText(0, MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Columns.GridColumn)(screen, n))))
            lines.SetRowCellValue(0, MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Columns.GridColumn)(screen, "gcInvoiceAmount"), 7.0)
            Assert.Equal({"7", "7"}, {"txtBillAmount", "TxtBalance"}.Select(Function(n) MasterDataJobsTests.Member(Of Control)(screen, n).Text))
            ' the tab's Save passes an item line with its cost (it read the price as UnitPrice, which no bill
            ' line carries: every line was refused as priced 0) and refuses it without its unit, writing nothing
            Record.Exception(Sub() MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkSupplier").EditValue = "S1")
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkCurrency").EditValue = "THB"
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkPaymentTerm").EditValue = "30"
            For Each lineCell In {({"ItemCode", "BOLT"}), ({"Description", "Bolt"}), ({"UnitCost", 2.0}), ({"UOM", ""})}
                detail.Rows(0)(CStr(lineCell(0))) = lineCell(1)
            Next
            boxes.Texts.Clear()
            Click(screen, "cmdSave_Click")
            Assert.Equal({"msg_ENTER_UNITMEASURE_DATA"}, boxes.Texts.Select(Function(t) t.Split("|"c)(0)))
            Assert.Equal(1, CInt(session.Scalar("SELECT COUNT(*) FROM PurchaseBillRev")))
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkSupplier").EditValue = Nothing
            ' the list searched by order lists the bill, sorted by its date (the list's date column was
            ' named TxnDateTime: the sort found no column and threw); the advanced search's creator and
            ' modifying user filter it (they named createuser and Moduser, columns the list's view has
            ' not: the search failed and the list kept its rows)
            Dim list = MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "GridViewTxnList")
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmbSearchBy").EditValue = clsPurchaseBill.PurchaseBillMaster.TABLE
            Assert.Equal(bill.MasterRow.strTxnNo, CStr(list.GetRowCellValue(0, "TxnNo")))
            ' the list's search type offers the bill statuses, each keeping its own bills (they were
            ' offered for "PurchaseBillMaster" where the list searched "PO": the status box stayed empty)
            Dim statuses = MasterDataJobsTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cboStatus")
            Assert.Equal({"", "H", "O", "C"}, statuses.Properties.Items.Cast(Of Object).Select(Function(s) CStr(s)))
            Dim billStatus = CStr(session.Scalar("SELECT Status FROM PurchaseBillRev WHERE RevTxnNo = @p0", rev))
            For Each status In {billStatus, If(billStatus = "C", "O", "C")}
                statuses.EditValue = status
                Click(screen, "cmdSearch_Click")
                Assert.Equal(status & ":" & If(status = billStatus, 1, 0), status & ":" & list.RowCount)
            Next
            statuses.SelectedIndex = 0
            Click(screen, "cmdSearch_Click")
            ' with its order's number in the reference column (named TSONO, which the list's read has
            ' not: it showed blank)
            Assert.Equal(po.MasterRow.strTxnNo, list.GetRowCellDisplayText(0, MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Columns.GridColumn)(screen, "gcTSONO")))
            For Each users In {({"clerk", "admin", 0}), ({"admin", "admin", 1})}
                boxes.OnDialog = Sub(dialog)
                                     MasterDataJobsTests.Member(Of Control)(dialog, "txtCreatorUser").Text = CStr(users(0))
                                     MasterDataJobsTests.Member(Of Control)(dialog, "txtModUser").Text = CStr(users(1))
                                     Click(CType(dialog, Form), "cmdOkay_Click")
                                 End Sub
                Click(screen, "cmdASearch_Click")
                Assert.Equal(CInt(users(2)), list.RowCount)
            Next
            ' a press on the listed bill loads it (the press compared the search with "Bill", the list's
            ' search with "PO": no listed bill loaded); its header's supplier then stops at the blank
            ' supplier lookup (Common.ReportSupplierAndCustomerLookups.vb:262)
            Dim grid = MasterDataJobsTests.Member(Of DevExpress.XtraGrid.GridControl)(screen, "gcTxnList")
            Dim cells = grid.Controls.OfType(Of DataGridView)().Single()
            Dim cell = cells.GetCellDisplayRectangle(0, 0, False)
            Dim press = Record.Exception(Sub() GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, cells.Left + cell.X + 2, cells.Top + cell.Y + 2, 0)}))
            Assert.Contains("LookupSupplier", press.InnerException.StackTrace)
            Assert.Equal(bill.MasterRow.strTxnNo, MasterDataJobsTests.Member(Of Control)(screen, "txtTxnNo").Text)
            screen.FindForm().Dispose()
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' The first save of a bill made from an order, whose order has no link rows yet (the save
    ' writes them after the lines): the line's source number is left empty (the lookup found no row,
    ' its Nothing was stored as 0).
    <Fact>
    Public Sub SupplierBillFirstSaveLeavesTheLinesSourceNumberEmpty()
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            Dim bill = SavedBill(session.Db, SavedOrder(session.Db))
            Assert.IsType(Of DBNull)(session.Scalar("SELECT TxnNo FROM PurchaseBillRevRel WHERE RevTxnNo = @p0", bill.MasterRow.intRevTxnNo))
        End Using
    End Sub

    ' A supplier payment of the bill, saved as the payment screen's save builds it: numbered, its
    ' revision with the amount paid and its line against the bill. The payment tab's Confirm on it
    ' stops at the open check (clsNewPurchasePayment.vb:285), which counts the revision's rows (it read
    ' PurchasePaytNo, the save writes PurchasePaytRevisionNo) whose status is 'Closed' (a saved payment
    ' is 'Active', and nothing writes 'Closed'): its blank message shows and the payment stays as saved.
    ' Saved again once confirmed, it reposts the supplier's statement (PurchaseComm.AddSupplierStatement).
    <Fact>
    Public Sub SupplierPaymentOfABillIsSavedWithItsBillLine()
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            Dim bill = SavedBill(session.Db, SavedOrder(session.Db))
            Dim pay As New clsNewPurchasePayment(session.Db)
            pay.MasterRow = New clsNewPurchasePayment.PurchasePaymentMasterTable With {.strTxnNo = "", .intCompanyID = Globals.g_CompanyID, .intRevTxnNo = -1}
            pay.AddMasterRev(New clsNewPurchasePayment.PurchasePaymentRevRelTable With {
                .strRevisionNo = "", .strStatus = "Active", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin", .dtModDate = Today,
                .strSuppCode = "S1", .strSuppName = "Supplier One", .strBillTo = "", .strContact = "", .strTelNo = "", .strFaxNo = "",
                .strPayTerm = "30", .strBankName = "Bank", .strVoucherNo = "V1", .strChequeNo = "CH1", .strCurrency = "THB", .strRemark = "",
                .dblPaidAmount = 10, .dblDueAmount = 10, .dblbalance = 3, .intCompanyID = Globals.g_CompanyID, .cRatio = 1})
            pay.AddRevDetail(New clsNewPurchasePayment.PurchasePaymentRevRelDetailTable With {
                .BillNo = bill.MasterRow.strTxnNo, .BillNoRevNo = bill.MasterRow.intRevTxnNo, .BillAmount = 10, .PayAmount = 10, .Balance = 0,
                .strFromCurr = "THB", .strToCurr = "THB", .dblCurrRatio = 1, .IntCompanyID = Globals.g_CompanyID})
            pay.FromConvertToInfo = New PurchaseModuleConvertToInfo With {.FromTxnNo = bill.MasterRow.strTxnNo, .FromRevNo = bill.MasterRow.intRevTxnNo, .FromType = "BILL"}
            Assert.True(pay.Save())
            Dim rev = pay.MasterRow.intRevTxnNo
            Assert.Equal(10.0, CDbl(session.Scalar("SELECT PaidAmount FROM tblPurchasePayTxn_Revision_Master WHERE PurchasePaytRevisionNo = @p0", rev)))
            Assert.Equal(10.0, CDbl(session.Scalar("SELECT PayAmount FROM tblPurchasePayTxn_Revision_Detail WHERE PurchasePayTxnNo = @p0 AND BillNo = @p1", rev, bill.MasterRow.strTxnNo)))

            Dim main = MainWindow()
            main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find("cmdPurchasePayment", True)(0).Text)
            Application.DoEvents()
            Dim screen = main.CtrlFrmPurchasePayment
            ' a bank typed that the bank box's list lacks is added and kept, as the load fills the box after the
            ' step it stops at (the box's add wrote column 1 of its one-column list, Bank_Code: it threw)
            session.Execute("INSERT INTO Bank_Credit_Card (Company_Code, CREDIT_CARD_NAME) VALUES (@p0, 'BBL')", Globals.g_CompanyID)
            Dim bank = MasterDataJobsTests.Member(Of DevExpress.XtraEditors.GridLookUpEdit)(screen, "glkBankName")
            ResourceCommon.PopulateBankNameLookup(session.Db, Globals.g_CompanyID, bank)
            bank.Text = "KBANK"
            Assert.Equal("KBANK", CStr(bank.EditValue))
            GetType(XtraFrmPurchasePayment).GetField("m_lngTxnNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(screen, rev)
            GetType(XtraFrmPurchasePayment).GetField("m_strTxnNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(screen, pay.MasterRow.strTxnNo)
            ' the status a payment's load reads (the load stops before it, at the supplier lookup) locks the
            ' tab under its case: saved ("Active", as the save writes it) it can be confirmed and voided,
            ' confirmed ("CONFIRMED", as the Confirm writes it) no longer saved (SALES_STATUS_SAVED and
            ' SALES_STATUS_CONFIRM held only their own names: both fell to the new payment's case)
            Dim button = Function(name As String) MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(screen, name)
            Dim lockAsLoaded = Sub()
                                   Dim loaded = New clsNewPurchasePayment(session.Db).GetTransactionMaster(New clsNewPurchasePayment.GetTxnCriteria With {.strPurchasePayNo = pay.MasterRow.strTxnNo, .intRevTxnNo = rev, .strPoNo = "", .strType = "Purchase Payment"})
                                   GetType(XtraFrmPurchasePayment).GetMethod("EnableControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {CStr(loaded.Tables(0).Rows(0)("RecordStatus"))})
                               End Sub
            lockAsLoaded()
            Assert.True(button("cmdConfirm").Enabled And button("cmdVoid").Enabled)
            session.Execute("UPDATE tblPurchasePayTxn_Revision_Master SET RecordStatus = 'CONFIRMED' WHERE PurchasePaytRevisionNo = @p0", rev)
            lockAsLoaded()
            Assert.False(button("cmdSave").Enabled Or button("cmdAutoFill").Enabled)
            session.Execute("UPDATE tblPurchasePayTxn_Revision_Master SET RecordStatus = 'Active' WHERE PurchasePaytRevisionNo = @p0", rev)
            ' the list's pick reads the row's order number (the list's view had none: the pick threw on it)
            ' and goes on to the header's load, which stops at the supplier's blank lookup SQL (Common.ReportSupplierAndCustomerLookups.vb:262)
            Dim listed = New clsNewPurchasePayment(session.Db).GetPurchasePaymentDetail(Globals.g_CompanyID, New clsNewPurchasePayment.SearchPurchasePaymentCriteria With {
                .strPurchasePayNo = pay.MasterRow.strTxnNo, .strSupplier = "", .strStatus = "", .SupplierName = "", .CreatorUser = "", .ModUser = ""}).Tables("Master").Rows(0)
            Dim pick = Record.Exception(Sub() GetType(XtraFrmPurchasePayment).GetMethod("GetTxnMasterRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {listed}))
            Assert.Contains("LookupSupplier", pick.InnerException.StackTrace)
            boxes.Texts.Clear()
            Click(screen, "cmdConfirm_Click")
            Assert.StartsWith("|", boxes.Texts.Single())
            Assert.Equal("Active", CStr(session.Scalar("SELECT RecordStatus FROM tblPurchasePayTxn_Revision_Master WHERE PurchasePaytRevisionNo = @p0", rev)))

            ' a confirmed payment saved again reposts its statement entry: the supplier's balance of 100,
            ' its earlier debit of 4 under this payment given back, then the payment's 10 debited as its
            ' Confirm posts it (the save credited it, as a bill is posted: 106; the earlier debit was
            ' taken off again, as if paid twice: 86)
            session.Execute("INSERT INTO Supplier_Statement (Supp_Code, CompanyID, Supp_Debit, Supp_Credit, Supp_Balance, Supp_Reference) VALUES ('S1', @p0, 4, 0, 100, @p1)", Globals.g_CompanyID, pay.MasterRow.strTxnNo)
            For Each field In {({"txtStatus", "CONFIRMED"}), ({"glkSupplier", "S1"}), ({"txtPayAmount", 10}), ({"txtPayAmt", 10}), ({"txtTxnNo", pay.MasterRow.strTxnNo})}
                Dim box = CType(GetType(XtraFrmPurchasePayment).GetProperty(CStr(field(0)), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DevExpress.XtraEditors.BaseEdit)
                Record.Exception(Sub() box.EditValue = field(1)) ' the supplier's pick stops at its blank lookup SQL (Common.ReportSupplierAndCustomerLookups.vb:262)
            Next
            session.Db.CloseDB() ' which leaves the program's connection open
            boxes.Texts.Clear()
            Click(screen, "cmdSave_Click")
            Assert.Equal(94.0, CDbl(session.Scalar("SELECT Supp_Balance FROM Supplier_Statement WHERE Supp_Code = 'S1'")))
            Assert.Equal(10.0, CDbl(session.Scalar("SELECT Supp_Debit FROM Supplier_Statement WHERE Supp_Code = 'S1'")))
            ' the save then asks for the bills to pay, which the supplier's pick lists (it stopped above)
            Assert.StartsWith("Msg_Purchase_NoBill|", boxes.Texts.Single())

            ' Void sets the payment's revision VOID and adds the payment to the list on the left under
            ' the columns its update writes (the list's table and columns named RevTxnNo, TxnDateTime
            ' and lastRevisionNo where the update writes txnStatus, Date and LastRevisionNo: it threw)
            boxes.Texts.Clear()
            Assert.Null(Record.Exception(Sub() Click(screen, "cmdVoid_Click")))
            Assert.StartsWith("Msg_COM_VOID_OKAY|", boxes.Texts.Single())
            Dim left = MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "GridViewTxnList")
            Assert.Equal({pay.MasterRow.strTxnNo & "|VOID|" & rev & "|" & Today.ToString()}, Enumerable.Range(0, left.RowCount).Select(Function(i) left.GetRowCellValue(i, "TxnNo") & "|" & left.GetRowCellValue(i, "txnStatus") & "|" & left.GetRowCellValue(i, "lastRevisionNo") & "|" & left.GetRowCellValue(i, "Date")))
            Assert.Equal("VOID", CStr(session.Scalar("SELECT RecordStatus FROM tblPurchasePayTxn_Revision_Master WHERE PurchasePaytRevisionNo = @p0", rev)))
            ' and the tab locks the voided payment under its void case (SALES_STATUS_VOID, which held
            ' only its own name where the void shows VOID: Save and Auto Fill stayed open)
            Assert.False(button("cmdSave").Enabled Or button("cmdAutoFill").Enabled)
            ' its revision box stays open for the void (the lock set it back closed right after)
            Assert.True(MasterDataJobsTests.Member(Of Control)(screen, "txtRevision").Enabled)
            ' past the supplier (a payment without one, dated as a later revision writes it) the load
            ' fills the header from the columns the save writes (it read PurchasePaytTxnDate, which the
            ' payment's view lacked, and threw there; then CurrencyCode, PaymentType, TotalBillAmount,
            ' and DueAmount for the balance); the lines then load and their totals stop
            session.Execute("UPDATE tblPurchasePayTxn_Revision_Master SET SuppCode = '', TxnDate = @p1 WHERE PurchasePaytRevisionNo = @p0", rev, New Date(2021, 3, 4))
            pick = Record.Exception(Sub() GetType(XtraFrmPurchasePayment).GetMethod("GetTxnMasterRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {listed}))
            Assert.Contains("CalculateNetAmount", pick.InnerException.StackTrace) ' the lines' totals read another design's grid columns (PayAmtChange)
            Assert.Equal({"2021-03-04", "THB", "30", "10", "3"}, {CDate(MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "dtTxnDate").EditValue).ToString("yyyy-MM-dd")}.Concat(
                {"glkCurrency", "glkPaymentType", "txtTotalBillAmount", "txtBalance"}.Select(Function(n) CStr(MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, n).EditValue))))
            ' the bill button of the loaded line opens its bill read-only (it read BillTxnNo and BillRevNo,
            ' which no line carries, where the lines and the save have BillNo and BillNoRevNo: it threw)
            Dim opened As InitScreenInfo = Nothing
            boxes.OnDialog = Sub(d) If TypeOf d Is XtraFrmPurchaseBill Then opened = CType(d, XtraFrmPurchaseBill).m_InitScreenInfo
            Dim billButton = MasterDataJobsTests.Member(Of DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)(screen, "RepBillNo")
            MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "gv").FocusedRowHandle = 0
            GetType(XtraFrmPurchasePayment).GetMethod("RepBillNo_ButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {billButton, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(billButton.Buttons(0))})
            Assert.Equal({bill.MasterRow.strTxnNo, CStr(bill.MasterRow.intRevTxnNo)}, {opened.TxnNo, CStr(opened.RevTxnNo)})
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' A goods return to the supplier, saved as the return screen's save builds it: numbered, its
    ' revision and the returned line of the receipt.
    <Fact>
    Public Sub GoodsReturnToTheSupplierIsSavedWithItsLine()
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            session.Execute("INSERT INTO tblCurrency (Code, DESC_1, CompanyID) VALUES ('THB', 'Baht', @p0)", Globals.g_CompanyID)
            Dim main = MainWindow()
            main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find("cmdGoodsReturn", True)(0).Text)
            Application.DoEvents()
            Dim screen = main.CtrlFrmGoodsReturn
            ' the tab's save builds the header with the ship-to its ship-to box writes into the header
            ' (ShipTo, ShipToSame; it read strShipTo and bShipToSame, which the header has not, and threw)
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "MemoAddress").Text = "1 Dock Road"
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "ChkShipSameBill").Checked = True
            Dim built As New clsNewGoodsReturn.GoodsReturnRevRelTable
            GetType(XtraFrmGoodsReturn).GetMethod("ConstructValueForMasterRev", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {built, 1.0})
            Assert.Equal({"1 Dock Road", "True"}, {built.strShipTo, CStr(built.bShipToSame)})
            Dim ret As New clsNewGoodsReturn(session.Db)
            ret.MasterRow = New clsNewGoodsReturn.GoodsReturnMasterTable With {.intCompanyID = Globals.g_CompanyID}
            ret.AddMasterRev(New clsNewGoodsReturn.GoodsReturnRevRelTable With {
                .strRevisionNo = "", .strStatus = "Draft", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin", .dtModDate = Today,
                .strSuppCode = "S1", .strSuppName = "Supplier One", .strBillTo = "", .strContact = "", .strTelNo = "", .strFaxNo = "",
                .strShipTo = "", .strRemark = "", .intCompanyID = Globals.g_CompanyID, .returnamount = 4, .cratio = 1, .strcurrency = "THB"})
            ret.AddRevDetail(New clsNewGoodsReturn.GoodsReturnRevRelDetailTable With {
                .GrnNo = "GR-1", .GRNRevTxnNo = 1, .strItemCode = "BOLT", .strItemDesc = "Bolt", .strSuppItemCode = "SB-1", .ReceiveQty = 5,
                .ReceiveUOM = "PCS", .LocCode = "A1", .SerialNo = "", .ReturnQty = 2, .ReturnUOM = "PCS", .Reason = "Broken",
                .IntCompanyID = Globals.g_CompanyID, .ItemType = "I"})
            ret.FromConvertToInfo = New PurchaseModuleConvertToInfo With {.StrPONO = "PO-1", .FromTxnNo = "GR-1", .FromRevNo = 1, .FromType = "GRN"}
            Assert.True(ret.Save())
            Dim rev = ret.MasterRow.intRevTxnNo
            Assert.Equal(rev, CInt(session.Scalar("SELECT RevTxnNo FROM eStockCard_PurchaseReturn WHERE TxnNo = @p0", ret.MasterRow.strTxnNo)))
            ' its revision keeps the return's number and status (it took the company id and a supplier lookup's answer)
            Assert.Equal({ret.MasterRow.strTxnNo, "Draft"}, {"TxnNo", "Status"}.Select(Function(c) CStr(session.Scalar("SELECT " & c & " FROM eStockCard_PurchaseReturn_rev WHERE RevTxnNo = @p0", rev))))
            Assert.Equal(2.0, CDbl(session.Scalar("SELECT ReturnQty FROM eStockCard_PurchaseReturn_rev_release_Det WHERE RevTxnNo = @p0 AND ItemCode = 'BOLT'", rev)))
            ' picked in the return tab's list: its lines stop at the line number no detail query returns
            ' (XtraFrmGoodsReturn.ConvertFromGoodsReceivingAndInit.vb:120); with none, its (empty) attachments load
            ' the serial scan's search lists the serials in stock (it passed "SerialNo", which lists
            ' nothing, where the dialog's type is "SERIAL"); the picked serial then goes to the receipt
            ' lines' query as the quoted list "'SN1'" where it takes one serial, from tables of another
            ' design the schema lacks (XtraFrmGoodsReturn.ConfirmSearchAndPrint.vb:191, clsNewGoodsReturn.vb:307-311)
            session.Execute("INSERT INTO StockTable (CompanyID, SerialNo, ItemCode, ItemUOM, LocationCode, Quantity, Status) VALUES (@p0, 'SN1', 'BOLT', 'PCS', 'A1', 1, 0)", Globals.g_CompanyID)
            Dim listed As New List(Of String)
            boxes.OnDialog = Sub(dialog)
                                 CType(dialog.GetType().GetProperty("txtKeyword", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog), Control).Text = "SN"
                                 dialog.GetType().GetMethod("doSearch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dialog, Nothing)
                                 listed.AddRange(CType(dialog.GetType().GetProperty("chklist", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog), CheckedListBox).Items.Cast(Of Object).Select(Function(i) i.ToString()))
                                 Click(dialog, "cmdAccept_Click")
                             End Sub
            Click(screen, "cmdMultiScan_Click")
            Assert.Equal({"All", "SN1 | BOLT"}, listed)
            Assert.Equal("SN1", CType(GetType(XtraFrmGoodsReturn).GetProperty("glkSerial", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DevExpress.XtraEditors.GridLookUpEdit).Properties.NullText)
            Dim load = GetType(XtraFrmGoodsReturn).GetMethod("GetTxnMasterRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim picked As New DataTable : picked.Columns.AddRange({New DataColumn("gr_no"), New DataColumn("rev_txn_no"), New DataColumn("PoNo")})
            picked.Rows.Add(ret.MasterRow.strTxnNo, rev, "PO-1")
            Dim halt = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() load.Invoke(screen, {picked.Rows(0)}))
            Assert.Contains("'No' does not belong", halt.InnerException.Message)
            ' its lines, as the return's detail read returns them, show their item, supplier item code,
            ' received unit and reason in the columns the save and the cell handlers read (the grid's
            ' columns were named Item, SuppPartNo, ReceivedUOM, LctCode and ReturnReason: blank)
            Dim detail = ret.GetTransactionDetail(New clsNewGoodsReturn.GetTxnCriteria With {.IntRevTxnNo = rev, .GReturnNo = ret.MasterRow.strTxnNo, .PoNo = "PO-1", .strType = clsNewGoodsReturn.TransactionMaster})
            Record.Exception(Sub() GetType(XtraFrmGoodsReturn).GetMethod("PopulateTxnDetailData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {detail}))
            Dim lines = MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "gv")
            Assert.Equal({"BOLT", "SB-1", "PCS", "Broken"}, {"gcItem", "gcSuppPartNo", "gcReceivedUOM", "gcReturnReason"}.Select(Function(n) lines.GetRowCellDisplayText(0, MasterDataJobsTests.Member(Of DevExpress.XtraGrid.Columns.GridColumn)(screen, n))))
            ' the tab's Save of a line without its return unit is refused with the unit message and writes
            ' nothing (the check read the line's unit as UOM, which no return line carries, and threw)
            Record.Exception(Sub() MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkSupplier").EditValue = "S1")
            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, "glkCurrency").EditValue = "THB"
            lines.SetRowCellValue(0, "ReturnUOM", DBNull.Value)
            boxes.Texts.Clear()
            Click(screen, "cmdSave_Click")
            Assert.StartsWith("Msg_UOM_NOT_FOUND|", boxes.Texts.Last())
            Assert.Equal(1, CInt(session.Scalar("SELECT COUNT(*) FROM eStockCard_PurchaseReturn")))
            session.Execute("DELETE FROM eStockCard_PurchaseReturn_rev_release_Det WHERE RevTxnNo = @p0", rev)
            load.Invoke(screen, {picked.Rows(0)})
            ' a return left without lines no longer shows the lines loaded before it (it kept them: XtraFrmGoodsReturn.TxnDisplay.vb:51)
            Assert.Equal(0, lines.RowCount)
            Assert.Equal(0, CType(GetType(XtraFrmGoodsReturn).GetProperty("TempAttachment", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DataTable).Rows.Count)
            ' Void, answered Yes, sets the return's revision VOID (its COMMIT had no BEGIN, so the tab showed it failed)
            SetMember(screen, "strTxnNo", ret.MasterRow.strTxnNo)
            SetMember(screen, "intRevision", rev)
            boxes.Answer = DialogResult.Yes
            boxes.Texts.Clear()
            Record.Exception(Sub() Click(screen, "cmdVoid_Click"))
            Assert.StartsWith("Msg_COM_VOID_OKAY|", boxes.Texts.Last())
            Assert.Equal("VOID", CStr(session.Scalar("SELECT Status FROM eStockCard_PurchaseReturn_rev WHERE RevTxnNo = @p0", rev)))
            ' Clear leaves a new return, numbered by the save, in the fields the save, Void, Confirm
            ' and Print read (the clearing and two pieces kept copies of their own): Confirm on it
            ' does nothing
            Click(screen, "cmdClear_Click")
            Assert.Equal({clsNewGoodsReturn.AutoNo, "-1"}, {"strTxnNo", "intRevision"}.Select(Function(n) CStr(GetType(XtraFrmGoodsReturn).GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen))))
            boxes.Texts.Clear()
            Click(screen, "cmdConfirm_Click")
            Assert.Empty(boxes.Texts)
            screen.FindForm().Dispose()

        End Using
    End Sub

    ' The checks the saves and the void rest on: a void answered No changes nothing, and a receipt or
    ' bill without a company is refused before anything is written.
    <Fact>
    Public Sub VoidAnsweredNoAndDocumentsWithoutACompanyChangeNothing()
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            Dim main = MainWindow()
            main.CallPurchaseOrderToTabPage(XtraFrmMain.PurchaseModule.ViewPurchaseOrder, main.CtrlFrmPurchaseOrder, main.TpPurchaseOrder)
            Application.DoEvents()
            Dim po = SavedOrder(session.Db)
            SetMember(main.CtrlFrmPurchaseOrder, "mstrTxnNo", po.MasterRow.strTxnNo)
            SetMember(main.CtrlFrmPurchaseOrder, "mintRevTxnNo", po.MasterRow.intRevTxnNo)
            boxes.Answer = DialogResult.No
            Click(main.CtrlFrmPurchaseOrder, "cmdVoid_Click")
            Assert.Equal(1, CInt(session.Scalar("SELECT Status FROM purchasemasterrev WHERE RevTxnNo = @p0", po.MasterRow.intRevTxnNo)))

            Dim grn As New clsNewGoodsReceiving(session.Db)
            grn.MasterRow = New clsNewGoodsReceiving.GoodsReceivingMasterTable With {.strTxnNo = "", .intCompanyID = 0, .intRevTxnNo = -1}
            Assert.False(grn.Save())
            Dim bill As New clsPurchaseBill(session.Db)
            bill.MasterRow = New clsPurchaseBill.PurchaseBillMasterTable With {.strTxnNo = "", .intCompanyID = 0, .intRevTxnNo = -1}
            Assert.False(bill.Save())
            Assert.Equal(0, CInt(session.Scalar("SELECT COUNT(*) FROM tblTrnTransactionHd")) + CInt(session.Scalar("SELECT COUNT(*) FROM PurchaseBill")))
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' The order's Confirm: the screen's Confirm acts on the order its save left open. An order whose
    ' revision is not the one purchasemaster points at is refused as closed (I10000208); the open
    ' one (a new order's purchasemaster.Status is the draft's) is set 'GD' in both tables, and the
    ' screen shows it confirmed and keeps it for a conversion.
    <Fact>
    Public Sub ConfirmOfASavedOrderSetsItConfirmedAndRefusesAnOldRevision()
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            Dim main = MainWindow()
            main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find("cmdPO", True)(0).Text)
            Application.DoEvents()
            Dim screen = main.CtrlFrmPurchaseOrder
            Dim po = SavedOrder(session.Db)
            Dim rev = po.MasterRow.intRevTxnNo
            SetMember(screen, "strTxnNo", po.MasterRow.strTxnNo)
            SetMember(screen, "intRevTxnNo", rev + 1)
            Click(screen, "cmdConfirm_Click")
            Assert.Contains("I10000208", boxes.Texts.Last())

            SetMember(screen, "intRevTxnNo", rev)
            Click(screen, "cmdConfirm_Click")
            Assert.Contains("Msg_COM_CONFIRM_OKAY", boxes.Texts.Last())
            Assert.Equal(2, CInt(session.Scalar("SELECT Status FROM purchasemasterrev WHERE RevTxnNo = @p0", rev)))
            Assert.Equal(2, CInt(session.Scalar("SELECT Status FROM purchasemaster WHERE RevTxnNo = @p0", rev)))
            Assert.Equal("Confirmed", CType(GetType(XtraFrmPurchaseOrder).GetProperty("txtStatus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), Control).Text)
            Dim convert = CType(GetType(XtraFrmPurchaseOrder).GetField("m_infoConvertTo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), PurchaseModuleConvertToInfo)
            Assert.Equal({rev.ToString(), "PO"}, {convert.FromRevNo.ToString(), convert.FromType})

            ' Convert To's menu entry (its tag "CONV_TO_PI", the case its handler opens the receiving
            ' for) goes on past the earlier-conversion check (a query for "PI" only) to the balance
            ' check, which reads a table of another schema nothing writes (CheckExistReference.vb:370)
            GetType(XtraFrmPurchaseOrder).GetMethod("mnuConvertToPurchaseInvoiceClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {New ToolStripMenuItem With {.Tag = "CONV_TO_PI"}, EventArgs.Empty})
            Assert.Contains("Msg_NO_BALANCE_TO_CONVERT", boxes.Texts.Last())
            ' an open receiving tab handed the order (as the handler does past its checks) takes it as
            ' an order to receive ("PO"); it stops at the order lookup nothing fills (XtraFrmGoodsReceiving.LoadAndConvertFromPurchaseOrder.vb:344)
            main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find("cmdGoodsReceive", True)(0).Text)
            Application.DoEvents()
            Dim halt = Record.Exception(Sub() main.CallGoodsReceivingToTabPage(XtraFrmMain.PurchaseModule.ViewGoodsReceiving, main.CtrlFrmGoodsReceiving, main.TpGoodsReceiving, convert, ""))
            Assert.IsType(Of NullReferenceException)(halt)
            Assert.Contains("InitConvertFromData", halt.StackTrace)
            main.CtrlFrmGoodsReceiving.FindForm().Dispose()
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' The bill's Confirm: the bill tab's Confirm (its load stops at hidden unit table names,
    ' XtraFrmPurchaseBill.EnableEntryAndSaveCheck.vb:176) on a saved bill. A revision that is no bill's is refused; the
    ' saved bill is open ('O', its revision's TxnNo and Status written by the insert), its revision
    ' is completed, the paid amounts go to the orders of PurchaseOrder (another design's table no
    ' order save writes: no row, clsPurchaseBill.vb:1530) and the lines' delivery numbers to the
    ' stock movements (none: the save writes no DONo, :1610); the confirm commits. The tab posts the
    ' statement of the supplier its box shows (none, as its load stopped: refused), says confirmed
    ' and stops at its list, which its load never built (hidden names, XtraFrmPurchaseBill.EnableEntryAndSaveCheck.vb:386).
    <Fact>
    Public Sub SupplierBillIsConfirmedFromItsTabPastTheOrdersPaidAmounts()
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            Dim main = MainWindow()
            main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find("cmdPurchaseBill", True)(0).Text)
            Application.DoEvents()
            Dim screen = main.CtrlFrmPurchaseBill
            Dim bill = SavedBill(session.Db, SavedOrder(session.Db))
            Dim rev = bill.MasterRow.intRevTxnNo
            SetMember(screen, "m_TxnNo", bill.MasterRow.strTxnNo)
            SetMember(screen, "m_RevTxnNo", rev + 1)
            Click(screen, "cmdConfirm_Click")
            Assert.Contains("Msg_TXN_NO_LONGER_AVAILABLE", boxes.Texts.Last())

            SetMember(screen, "m_RevTxnNo", rev)
            boxes.Texts.Clear()
            Dim halt = Record.Exception(Sub() Click(screen, "cmdConfirm_Click")).InnerException
            Assert.Contains("Supplier Statement cannot be update", boxes.Texts.First())
            Assert.Contains("Msg_COM_CONFIRM_OKAY", boxes.Texts.Last())
            Assert.Equal("C", CStr(session.Scalar("SELECT Status FROM PurchaseBillRev WHERE RevTxnNo = @p0", rev)))
            Assert.IsType(Of NullReferenceException)(halt)
            Assert.Contains("UpdateBackTOLHSList", halt.StackTrace)
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' Each tab's attachment link starts the dialog from the table the screen's save sends
    ' and hands the files back to it (the links kept tables of their own that nothing created; the
    ' order's started with columns of its own, so the dialog's Load, which adds its columns to a table
    ' without any, stopped at CreateUserID). The
    ' return's and the bill's advanced search fill the criteria their list search reads (they were
    ' three objects each, the dialog's never created) and the return's ship-to box writes the
    ' header's columns; the receiving's More Info opens on the note's header (its own set was never set). The receiving tab's list on the left takes its designer's columns; its load
    ' then stops at the header table built with other column names (XtraFrmGoodsReceiving.InitAndClearScreen.vb:292).
    <Fact>
    Public Sub AttachmentLinksHandTheirFilesToTheSaveAndTheReturnsAdvancedSearchFillsItsCriteria()
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            boxes.OnDialog = Sub(dialog)
                                 If TypeOf dialog Is XtraFrmAddAttachment Then
                                     Dim files = CType(dialog, XtraFrmAddAttachment).AttachmentInfo.dtAttachment
                                     If Not files.Columns.Contains("FileName") Then files.Columns.Add("FileName")
                                     Dim row = files.NewRow() : row("FileName") = "offer.pdf" : files.Rows.Add(row)
                                 ElseIf TypeOf dialog Is XtraFrmAdvancedSearchP Then
                                     CType(dialog.GetType().GetField("m_CriteriaInfo", flags).GetValue(dialog), clsResultAdvancedSearchPurchase).CreatorUser = "clerk"
                                 End If
                             End Sub
            For Each entry In {({"cmdPO", "dsAttachment"}), ({"cmdGoodsReceive", "m_dtAttachment"}), ({"cmdGoodsReturn", "TempAttachment"}),
                               ({"cmdPurchaseBill", "mdtAttachment"}), ({"cmdPurchasePayment", "dsAttachmentTable"})}
                Dim main = MainWindow()
                main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find(entry(0), True)(0).Text)
                Application.DoEvents()
                Dim screen As Form = If(CType(main.CtrlFrmPurchaseOrder, Form), If(CType(main.CtrlFrmGoodsReceiving, Form),
                    If(CType(main.CtrlFrmGoodsReturn, Form), If(CType(main.CtrlFrmPurchaseBill, Form), main.CtrlFrmPurchasePayment))))
                Click(screen, "HyperLinkEditAttachment_Click")
                Dim saved = CType(If(screen.GetType().GetField(entry(1), flags)?.GetValue(screen), screen.GetType().GetProperty(entry(1), flags).GetValue(screen)), DataTable)
                Assert.Equal("offer.pdf", CStr(saved.Rows.Cast(Of DataRow).Single()("FileName")))
                If TypeOf screen Is XtraFrmGoodsReceiving Then Click(screen, "HyperLinkAddMoreInfo_Click") ' opens on the note's header
                If TypeOf screen Is XtraFrmGoodsReturn OrElse TypeOf screen Is XtraFrmPurchaseBill Then
                    Click(screen, "cmdASearch_Click")
                    Assert.Equal("clerk", CType(screen.GetType().GetProperty(If(TypeOf screen Is XtraFrmGoodsReturn, "objAdvanceSearch", "m_FormInformation"), flags).GetValue(screen), clsResultAdvancedSearchPurchase).CreatorUser)
                End If
                If TypeOf screen Is XtraFrmGoodsReturn Then
                    ' "ship to the billing address" copies the address into the header's ShipTo
                    CType(screen.GetType().GetProperty("MemoAddress", flags).GetValue(screen), Control).Text = "1 Dock Road"
                    CType(screen.GetType().GetProperty("ChkShipSameBill", flags).GetValue(screen), DevExpress.XtraEditors.CheckEdit).Checked = True
                    Dim header = CType(screen.GetType().GetField("mDsMaster", flags).GetValue(screen), DataSet).Tables(0).Rows(0)
                    Assert.Equal({"1 Dock Road", "True"}, {CStr(header("ShipTo")), CStr(header("ShipToSame"))})
                End If
                screen.FindForm().Dispose()
            Next
            Assert.Equal({"XtraFrmAddAttachment", "XtraFrmAddAttachment", "XtraFrmCustAddMoreInfo", "XtraFrmAddAttachment", "XtraFrmAdvancedSearchP", "XtraFrmAddAttachment", "XtraFrmAdvancedSearchP", "XtraFrmAddAttachment"}, boxes.Texts.Where(Function(t) t.StartsWith("XtraFrm")))
            Assert.DoesNotContain(boxes.Texts, Function(t) t.Contains("PurchasePaymentDetail")) ' the payment's custom field captions are read
            Assert.DoesNotContain(failures, Function(f) f.StackTrace.Contains("XtraFrmAddAttachment")) ' the dialog's Load builds its columns (the order's table came with others)
            Assert.Contains(failures, Function(f) f.Message.Contains("'POTxnNo' does not belong to table TB_GOODS_RECEIVING_MASTER") AndAlso f.StackTrace.Contains("ClearGridDetail"))
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' The supplier pick of each tab lists the suppliers the supplier editor wrote (T_Supplier,
    ' a view over them) for the search type every tab now passes (the dialog's "SUPPLIER"; four tabs
    ' passed "Supplier", which lists nothing) and hands the chosen one to the tab's supplier box. The
    ' supplier's details are then read by LookupSupplier, whose SQL the first commit leaves empty
    ' (Common.ReportSupplierAndCustomerLookups.vb:262).
    <Fact>
    Public Sub SupplierPickOfEachTabHandsTheChosenSupplierToItsSupplierBox()
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            session.Execute("INSERT INTO Chronos_Supplier (strSuppCode, strSuppName, intCompanyID, intStatusID) VALUES ('S1', 'Supplier One', @p0, 1)", Globals.g_CompanyID)
            session.Execute("INSERT INTO Chronos_Supplier (strSuppCode, strSuppName, intCompanyID, intStatusID) VALUES ('S2', 'Other Company', @p0, 1)", Globals.g_CompanyID + 1)
            Dim listed As New List(Of String)
            boxes.OnDialog = Sub(dialog)
                                 If TypeOf dialog Is XtraFrmCommonSearch Then
                                     CType(dialog.GetType().GetProperty("txtKeyword", flags).GetValue(dialog), Control).Text = "S"
                                     dialog.GetType().GetMethod("doSearch", flags).Invoke(dialog, Nothing)
                                     Dim list = CType(dialog.GetType().GetProperty("chklist", flags).GetValue(dialog), CheckedListBox)
                                     listed.AddRange(list.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                                     list.SetSelected(1, True)
                                     Click(dialog, "cmdAccept_Click")
                                 End If
                             End Sub
            For Each entry In {"cmdPO", "cmdGoodsReceive", "cmdGoodsReturn", "cmdPurchaseBill", "cmdPurchasePayment"}
                Dim main = MainWindow()
                main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find(entry, True)(0).Text)
                Application.DoEvents()
                Dim screen As Form = If(CType(main.CtrlFrmPurchaseOrder, Form), If(CType(main.CtrlFrmGoodsReceiving, Form),
                    If(CType(main.CtrlFrmGoodsReturn, Form), If(CType(main.CtrlFrmPurchaseBill, Form), main.CtrlFrmPurchasePayment))))
                Dim halt = Record.Exception(Sub() Click(screen, "cmdSupplierFil_Click"))
                Assert.Contains("LookupSupplier", halt.InnerException.StackTrace)
                Dim supplierBox = CType(screen.GetType().GetProperty("glkSupplier", flags).GetValue(screen), DevExpress.XtraEditors.GridLookUpEdit)
                Assert.Equal("S1", CStr(supplierBox.EditValue))
                ' the box's add-new row ("-Create New-", ResourceCommon.PopulateSupplierLookup) opens the supplier
                ' form where the tab compares that value (the receiving and the bill compared "<Not in list>" and
                ' Msg_ADD_NEW_ENTRY; the order's "<ADD NEW>" and the payment's "ADDNEW" differ): it stops at the
                ' form's blank schema SQL (Common.ReportSupplierAndCustomerLookups.vb:222)
                Dim addNew = Record.Exception(Sub() supplierBox.EditValue = "-Create New-")
                Assert.Equal(entry & ":" & (entry <> "cmdPO" AndAlso entry <> "cmdPurchasePayment"), entry & ":" & (addNew IsNot Nothing AndAlso addNew.StackTrace.Contains("AddNewSupplierOnFly")))
                screen.FindForm().Dispose()
            Next
            Assert.Equal(5, boxes.Texts.Where(Function(t) t = "XtraFrmCommonSearch").Count)
            Assert.Equal({"---", "S1 | Supplier One"}, listed.Take(2))
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' The goods return, supplier bill and supplier payment from their screens: the return, bill and payment buttons of the purchase menu
    ' open their tabs; Save with no supplier chosen (the supplier lookup's SQL is blank in the first
    ' commit, Common.ReportSupplierAndCustomerLookups.vb:181) is refused by each screen's own check and writes nothing.
    <Fact>
    Public Sub ReturnBillAndPaymentTabsOpenFromTheMenuAndRefuseASaveWithoutSupplier()
        ' The loads stop part way (return and payment: the supplier lookup's blank SQL, Common.ReportSupplierAndCustomerLookups.vb:181,
        ' bill: hidden unit table names, XtraFrmPurchaseBill.EnableEntryAndSaveCheck.vb:176); the program's start hands such
        ' exceptions to its handler (modStartup.vb:87) and the screen stays in its tab, as here.
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            For Each entry In {({"cmdGoodsReturn", "Msg_ENTER_SUPPLIER"}), ({"cmdPurchaseBill", "Msg_SO_ENTER_CUSTOMER_NAME"}), ({"cmdPurchasePayment", "Msg_COM_SupplierNK"})}
                Dim main = MainWindow()
                main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find(entry(0), True)(0).Text)
                Application.DoEvents()
                Dim screen As Form = If(CType(main.CtrlFrmGoodsReturn, Form), If(CType(main.CtrlFrmPurchaseBill, Form), main.CtrlFrmPurchasePayment))
                Assert.IsType(Of DevExpress.XtraTab.XtraTabPage)(screen.Parent)
                boxes.Texts.Clear()
                Click(screen, "cmdSave_Click")
                Assert.StartsWith(entry(1) & "|", boxes.Texts.Single())
                screen.FindForm().Dispose() ' no half-loaded screen is left to paint after the handler goes
            Next
            ' the return's and the payment's lists and placeholder rows are built up to the supplier lookup
            Assert.Contains("LookupSupplierBasic", failures.First().StackTrace)
            Assert.Contains("LookupSupplierBasic", failures.Last().StackTrace)
            Assert.Equal(0, CInt(session.Scalar("SELECT COUNT(*) FROM eStockCard_PurchaseReturn")) + CInt(session.Scalar("SELECT COUNT(*) FROM PurchaseBill")) +
                         CInt(session.Scalar("SELECT COUNT(*) FROM tblPurchasePayTxn_Revision_Master")))
        End Using
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

    ' Each tab's extra number and date fields are saved, locked and cleared from their own
    ' boxes (the five tabs' copied lines named boxes 11 and 12 and one date box twice: boxes 13 and 14
    ' stayed open on a voided document and kept their text on Clear, the save wrote boxes 11 and 12
    ' into columns 13 and 14, and Clear left one of the two dates as it was).
    <Fact>
    Public Sub EachTabSavesLocksAndClearsItsExtraFieldsFromTheirOwnBoxes()
        Const flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim failures As New List(Of Exception)
        Dim recordFailure As Threading.ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
        AddHandler Application.ThreadException, recordFailure
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB") ' the culture of the program's date format (dd/MM/yyyy)
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            boxes.Answer = DialogResult.Yes
            For Each button In {"cmdPO", "cmdGoodsReceive", "cmdGoodsReturn", "cmdPurchaseBill", "cmdPurchasePayment"}
                Dim main = MainWindow()
                main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find(button, True)(0).Text)
                Application.DoEvents()
                Dim screen As Form = If(CType(main.CtrlFrmPurchaseOrder, Form), If(CType(main.CtrlFrmGoodsReceiving, Form), If(CType(main.CtrlFrmGoodsReturn, Form), If(CType(main.CtrlFrmPurchaseBill, Form), main.CtrlFrmPurchasePayment))))
                Dim box = Function(name As String) MasterDataJobsTests.Member(Of DevExpress.XtraEditors.BaseEdit)(screen, name)
                box("spnReserveCol13").EditValue = 13 : box("spnReserveCol14").EditValue = 14
                box("dtpReserveCol9").EditValue = #2/3/2001# : box("dtpReserveCol10").EditValue = #2/3/2001#
                Dim build = screen.GetType().GetMethod("ConstructValueForMasterRev", flags)
                Dim args = build.GetParameters().Select(Function(p) If(p.ParameterType.GetElementType() Is Nothing OrElse p.ParameterType.GetElementType() Is GetType(Double), CObj(1.0), Activator.CreateInstance(p.ParameterType.GetElementType()))).ToArray()
                build.Invoke(screen, args)
                Assert.Equal({13.0, 14.0}, {"dblReservecol13", "dblReservecol14"}.Select(Function(n) CDbl(args(0).GetType().GetField(n).GetValue(args(0)))))
                screen.GetType().GetMethod("EnableEntry", flags).Invoke(screen, {False, ""}) ' as a void or confirm locks the tab
                Assert.Equal(button & ":", button & ":" & String.Join(",", {"dtpReserveCol9", "dtpReserveCol10", "spnReserveCol13", "spnReserveCol14"}.Where(Function(n) box(n).Enabled)))
                Record.Exception(Sub() Click(screen, "cmdClear_Click")) ' the receiving's Clear goes on to stop at its line table's POTxnNo (ClearGridDetail)
                Assert.Equal(button & "||||" & Today, button & "|" & box("spnReserveCol13").Text & "|" & box("spnReserveCol14").Text & "|" & box("dtpReserveCol9").Text & "|" & CType(box("dtpReserveCol10"), DevExpress.XtraEditors.DateEdit).DateTime)
                screen.FindForm().Dispose()
            Next
        End Using
        Threading.Thread.CurrentThread.CurrentCulture = culture
        RemoveHandler Application.ThreadException, recordFailure
    End Sub

End Class
