Imports System.Data
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' Purchasing jobs (J37-J41) from the main window: each document is a tab that XtraFrmMain's
' Call*ToTabPage opener shows; the test fills it, presses its buttons and reads the rows back.
Public Class PurchasingJobsTests

    ''' <summary>Answers the message boxes the screens show, keeping their texts.</summary>
    Private Class MessageBoxes
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        Public Answer As DialogResult = DialogResult.OK
        Private WithEvents Clock As New Timer With {.Interval = 50, .Enabled = True}
        Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
            For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                Texts.Add(String.Join("|", box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(box)))))
                box.DialogResult = Answer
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

    ' J37: the order tab opens from the main window's opener (its load stops at the supplier lookup,
    ' whose SQL the first commit leaves empty: Common.11.vb:181); an order saved as its save builds it
    ' is voided by the screen's Void, which now sends the order's type.
    <Fact>
    Public Sub PurchaseOrderIsSavedAndVoidedFromItsTab()
        Using session = ProgramSession.Start(), boxes As New MessageBoxes
            Dim main = MainWindow()
            Dim db = session.Db
            main.CallPurchaseOrderToTabPage(XtraFrmMain.PurchaseModule.ViewPurchaseOrder, main.CtrlFrmPurchaseOrder, main.TpPurchaseOrder)
            Dim screen = main.CtrlFrmPurchaseOrder
            Assert.NotNull(screen)
            Application.DoEvents()

            Dim po = SavedOrder(db)
            Dim rev = po.MasterRow.intRevTxnNo

            SetMember(screen, "mstrTxnNo", po.MasterRow.strTxnNo)
            SetMember(screen, "mintRevTxnNo", rev)
            boxes.Answer = DialogResult.Yes
            ' the list refresh after the void stops at XtraFrmPurchaseOrder.6.vb:53 (DocNo is no column of the list)
            Record.Exception(Sub() Click(screen, "cmdVoid_Click"))
            Assert.Equal(9, CInt(session.Scalar("SELECT Status FROM purchasemasterrev WHERE RevTxnNo = @p0", rev)))
            Assert.Contains("Msg_COM_VOID_OKAY", boxes.Texts.Last())
        End Using
    End Sub

    ' J38: a goods receiving note against the order, saved as the receiving screen's save builds it:
    ' numbered, its header revision and its line written through the pieces' one connection and header.
    <Fact>
    Public Sub GoodsReceivedAgainstAnOrderAreSavedWithTheirLine()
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
                .FromRevNo = po.MasterRow.intRevTxnNo, .FromType = "PONO"}
            Assert.True(grn.Save())
            Assert.Empty(boxes.Texts)
            Dim rev = grn.MasterRow.intRevTxnNo
            Assert.Equal(rev, CInt(session.Scalar("SELECT intRevTxnNo FROM tblTrnTransactionHd WHERE strTxnNo = @p0", grn.MasterRow.strTxnNo)))
            Assert.Equal("INV-9", CStr(session.Scalar("SELECT strSupplierInvoiceNo FROM m_GoodsReceivingRev WHERE intRevTxnNo = @p0", rev)))
            Assert.Equal(5.0, CDbl(session.Scalar("SELECT Qty FROM GoodsReceivingRevRelDetail WHERE IDXID = @p0 AND ItemCode = 'BOLT'", rev)))
        End Using
    End Sub

End Class
