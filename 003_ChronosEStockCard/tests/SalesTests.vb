Imports System.Data
Imports System.IO
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' Sales documents (J27-J36): each opens in a tab of the main window through its CallSales*ToTabPage
' opener; its buttons save, confirm and convert; the rows are read back from the database.
Public Class SalesTests

    ''' <summary>
    ''' The main window of a logged-in session (ProgramSession) and the message boxes its screens
    ''' show, answered (and kept) as they appear.
    ''' </summary>
    Private NotInheritable Class Session
        Implements IDisposable
        Public ReadOnly Program As ProgramSession = ProgramSession.Start()
        Public ReadOnly Main As XtraFrmMain
        Public ReadOnly Messages As New List(Of String)
        Public Answer As DialogResult = DialogResult.Yes
        Private WithEvents Closer As New Timer With {.Interval = 50}

        Public Sub New()
            Globals.g_BaseCurrency = "THB"
            Main = New XtraFrmMain
            Globals.g_MainForm = Main
            Closer.Start()
        End Sub

        Public ReadOnly Property Db As DBsetting
            Get
                Return Program.Db
            End Get
        End Property

        ''' <summary>The logged-in company.</summary>
        Public ReadOnly Property Co As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Sub Exec(sql As String)
            Program.Execute(sql)
        End Sub

        Public Function Rows(sql As String) As DataTable
            Dim ds = Common.SelectCommand(Db, sql)
            Db.CloseDB()
            Return ds.Tables(0)
        End Function

        Public Function Unsupported() As String
            Dim f = Path.Combine(Program.Server.DataFolder, "unsupported.log")
            Return If(File.Exists(f), File.ReadAllText(f), "")
        End Function

        Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f.GetType().Name.Contains("MessageBox") AndAlso f.Visible Then
                    Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                    f.DialogResult = Answer
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Closer.Stop()
            Main.Dispose()
            Program.Dispose()
        End Sub
    End Class

    Private Shared Sub Dump(s As Session)
        Console.WriteLine(String.Join(vbLf, s.Messages))
        Console.WriteLine(s.Unsupported())
    End Sub

    ' The sales tree's entries (XtraFrmMain.CallSalesModuleScreen) each open their document screen in
    ' a tab of its own; choosing an entry again brings its tab forward.
    <Fact>
    Public Sub SalesTreeOpensEachDocumentInItsTab()
        Using s As New Session()
            Dim entries = {"ใบเสนอราคา", "ใบสั่งขายและเบิกสินค้า", "ใบเบิกสินค้า", "ใบจัดสินค้า", "ใบส่งสินค้า", "ใบสั่งจำหน่าย",
                           "บันทึกขายพร้อมใบกำกับภาษี", "รับคืนสินค้าจากการขาย", "ใบรับชำระค่าสินค้า", "ขายสด/ชำระเงินสด"}
            For Each entry In entries
                s.Main.CallSalesModuleScreen(entry)
            Next
            Dim screens As Form() = {s.Main.CtrlFrmSalesQuote, s.Main.CtrlFrmSalesOrder, s.Main.CtrlFrmSalesPicking, s.Main.CtrlFrmSalesPackList,
                                     s.Main.CtrlFrmSalesShipping, s.Main.CtrlFrmSalesDeliveryOrder, s.Main.CtrlFrmSalesInvoice,
                                     s.Main.CtrlFrmSalesReturn, s.Main.CtrlFrmSalesReceivePay, s.Main.CtrlFrmCashSales}
            Assert.All(screens, Sub(f) Assert.IsType(Of DevExpress.XtraTab.XtraTabPage)(f.Parent))
            Assert.Equal(10, screens.Select(Function(f) f.Parent).Distinct().Count())
            s.Main.CallSalesModuleScreen("ใบเสนอราคา")
            Assert.Same(s.Main.CtrlFrmSalesQuote.Parent, CType(s.Main.Controls.Find("XtraTabControlMain", True).Single(), DevExpress.XtraTab.XtraTabControl).SelectedTabPage)
        End Using
    End Sub

    ' J27: the quotation tab opens from the sales tree; its save numbers the quotation and writes
    ' header, revision and lines; confirm marks the revision confirmed.
    <Fact>
    Public Sub QuotationIsNumberedSavedAndConfirmed()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("ใบเสนอราคา")
                Assert.NotNull(s.Main.CtrlFrmSalesQuote)
                Dim q As New clsSalesQuotation(s.Db)
                q.MasterRow = New clsSalesQuotation.SalesQuoteMasterTable With {.strTxnNo = clsSystemConstant.TxnNo.AutoTxnNo, .intCompanyID = s.Co, .intRevTxnNo = -1}
                q.AddMasterRev(New clsSalesQuotation.SalesQuoteRevRelTable With {
                    .strRevisionNo = "1", .strStatus = "Draft", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin",
                    .dtModDate = Today, .strCustCode = "C1", .strCustName = "Customer One", .strBillTo = "", .strContact = "",
                    .strTelNo = "", .strFaxNo = "", .strPayTerm = "30", .strSalesRep = "", .strCurrency = "THB", .strShipTo = "",
                    .strRemark = "", .intCompanyID = s.Co, .dtRequestDeliveryDate = Today, .cRatio = 1, .dblNetAmount = 20})
                q.AddRevDetail(New clsSalesQuotation.SalesQuoteRevRelDetailTable With {
                    .strItemCode = "BOLT", .dlbQty = 4, .strUOM = "PCS", .dblItemPrice = 5, .dblLineTotal = 20, .dblLocalLineTotal = 20,
                    .strFromCurr = "THB", .strToCurr = "THB", .dblCurrRatio = 1, .TaxScheme = "", .IntCompanyID = s.Co})
                Assert.True(q.Save())
                Dim rev = q.MasterRow.intRevTxnNo
                Assert.Equal(rev, CInt(s.Rows("SELECT intRevTxnNo FROM SQuote_Tran_aue WHERE strTxnNo = '" & q.MasterRow.strTxnNo & "'").Rows(0)(0)))
                Assert.Equal("C1", CStr(s.Rows("SELECT strCustCode FROM SQuote_Tran_Rev_aue WHERE intRevTxnNo = " & rev).Rows(0)(0)))
                Assert.Equal(20.0, CDbl(s.Rows("SELECT dblLineTotal FROM SQuote_Tran_Rev_Rel_MItemDetail_aue WHERE intRevTxnNo = " & rev).Rows(0)(0)))

                Assert.True(q.ConfirmTxn(New ConfirmInfo With {.strType = "SALES_QUOTATION", .intRevTxnNo = rev}))
                Assert.Equal("2", CStr(s.Rows("SELECT strStatus FROM SQuote_Tran_Rev_aue WHERE intRevTxnNo = " & rev).Rows(0)(0)))

                ' A quotation without lines is refused and leaves nothing behind.
                q.MasterRow = New clsSalesQuotation.SalesQuoteMasterTable With {.strTxnNo = clsSystemConstant.TxnNo.AutoTxnNo, .intCompanyID = s.Co, .intRevTxnNo = -1}
                q.ClearRevDetail()
                Assert.False(q.Save())
                Assert.Equal(1, CInt(s.Rows("SELECT COUNT(*) FROM SQuote_Tran_aue").Rows(0)(0)))
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' The rule delivery order and invoice lines rest on (J32, J33): a line may take an item up to what
    ' the sales order revision ordered, less what its delivery orders delivered or its invoices
    ' invoiced already.
    <Fact>
    Public Sub SalesOrderBalanceLimitsDeliveriesAndInvoices()
        Using s As New Session()
            s.Exec("INSERT INTO SalesOrder (CompanyID, TxnNo, RevTxnNo) VALUES (1, 'SO-1', 7)")
            s.Exec("INSERT INTO SalesOrderDetail (RevTxnNo, CompanyID, ItemCode, Qty) VALUES (7, 1, 'BOLT', 10)")
            s.Exec("INSERT INTO PUR_SDR_RELATION_B (FromSONO, FromRevNo, ToTxnNo, ToRevNo, CompanyID) VALUES ('SO-1', 7, 'DO-1', 20, 1)")
            s.Exec("INSERT INTO PUR_SDR_B_TXNRELPARTY (sah_company_id, sdrr_revision_no, prd_product_id, sdrr_product_qty, sdrr_product_uom) VALUES (1, 20, 'BOLT', 6, 'PCS')")
            s.Exec("INSERT INTO arrevdetail (txnno, ItemCode, Qty, UOM, CompanyID, GroupCode) VALUES (30, 'BOLT', 10, 'PCS', 1, 'SO-1')")

            Assert.False(clsNewSalesOrder.IsSalesOrderOverDelivered(s.Db, 1, 4, "BOLT", "PCS", "7"))
            Assert.True(clsNewSalesOrder.IsSalesOrderOverDelivered(s.Db, 1, 5, "BOLT", "PCS", "7"))
            Assert.True(clsNewSalesOrder.IsSalesOrderOverInvoiced(s.Db, 1, 1, "BOLT", "PCS", "7"))
            Assert.False(clsNewSalesOrder.IsSalesOrderOverInvoiced(s.Db, 1, 0, "BOLT", "PCS", "7"))
        End Using
    End Sub

    ' J35: a customer payment against an invoice is numbered and saved with its lines.
    <Fact>
    Public Sub ReceivePaymentIsSaved()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("ใบรับชำระค่าสินค้า")
                Assert.NotNull(s.Main.CtrlFrmSalesReceivePay)
                Dim r As New clsNewSalesReceivePayment(s.Db)
                r.MasterRow = New clsNewSalesReceivePayment.SalesReceivePaymentMasterTable With {.strTxnNo = "NEW", .intCompanyID = s.Co, .intRevTxnNo = -1}
                r.AddMasterRev(New clsNewSalesReceivePayment.SalesReceivePaymentRevRelTable With {
                    .strRevisionNo = "1", .strStatus = "Draft", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin",
                    .dtModDate = Today, .MultipleSoNo = "", .strCustCode = "C1", .strCustName = "Customer One", .strBillTo = "",
                    .strContact = "", .strTelNo = "", .strFaxNo = "", .strCustPoNo = "", .strPayType = "CASH", .strBankName = "",
                    .strCurrency = "THB", .strChequeNo = "", .strRemark = "", .InvoiceDate = Today, .NetAmount = 20, .DueAmount = 20,
                    .ReceiveAmt = 20, .intCompanyID = s.Co, .cratio = 1})
                r.AddRevDetail(New clsNewSalesReceivePayment.SalesReceivePaymentRevRelDetailTable With {
                    .intIdx = 1, .FromCurrency = "THB", .SystemCurrency = "THB", .Ratio = 1, .InvoiceNo = "SI-1", .InvoicedAmount = 20,
                    .DueAmount = 20, .ReceiveAmount = 20, .InvoicedDate = Today, .CompanyID = s.Co})
                r.AttachmentTable = New DataTable
                r.FromConvertToInfo = New SalesModuleConvertToInfo
                Assert.True(r.Save())
                Dim rev = r.MasterRow.intRevTxnNo
                Assert.Equal(rev, CInt(s.Rows("SELECT txns_srp_rev_no FROM txns_srp_master WHERE txns_srp_no = '" & r.MasterRow.strTxnNo & "'").Rows(0)(0)))
                Assert.Equal("SI-1", CStr(s.Rows("SELECT txns_srp_rev_rel_dtl_SINo FROM txns_srp_rev_rel_dtl WHERE txns_srp_rev_rel_dtl_rev_txn_no = " & rev).Rows(0)(0)))
                Assert.Equal(1, CInt(s.Rows("SELECT COUNT(*) FROM AuditTrailMain WHERE TxnNo = '" & r.MasterRow.strTxnNo & "'").Rows(0)(0)))
                Assert.Empty(s.Messages)
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' J33's customer statement (SalesComm.AddCustomerStatement, posted when an invoice or a cash sale
    ' is confirmed): each posting adds an entry whose balance carries on from the customer's last.
    <Fact>
    Public Sub CustomerStatementCarriesTheBalance()
        Using s As New Session()
            s.Exec("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID) VALUES ('C1', 'Customer One', " & s.Co & ")")
            Using conn As New SqlClient.SqlConnection(s.Program.Server.ConnectionString())
                Assert.True(SalesComm.AddCustomerStatement(conn, "C1", 100, 0, 0, "SI-1", "Invoice", True))
                Assert.True(SalesComm.AddCustomerStatement(conn, "C1", 0, 30, 0, "RP-1", "Payment", True))
            End Using
            Dim rows = s.Rows("SELECT RefNo, Balance FROM tblCusterStatement ORDER BY ID")
            Assert.Equal({"SI-1", "RP-1"}, rows.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
            Assert.Equal(70.0, CDbl(rows.Rows(1)(1)))
            Assert.Equal(1, CInt(s.Rows("SELECT EN FROM tblSy_RunningNumber WHERE ModuleID = '019'").Rows(0)(0)))
        End Using
    End Sub

End Class
