' Checks that saving a new purchase order through clsNewPurchaseOrder numbers it and writes its
' header, revision and line rows, then reads those rows back with plain SQL. Connect opens the
' eStock database on the test server and fails the test unless the login check answers "OK".
' Scalar returns the first cell of a query and closes the connection after each read.
Imports System.Data
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' Purchase order: saving an order through clsNewPurchaseOrder numbers it from the company's
' PO sequence and writes its header, its first revision and its lines in one transaction.
Public Class PurchasingTests

    ''' <summary>
    ''' The test fails here, at connecting, if the login does not succeed, rather than at its first
    ''' query.
    ''' </summary>
    Private Shared Function Connect(server As SqlServerStandIn) As DBsetting
        Dim db As New DBsetting With {.SQLServerName = server.ServerName, .DatabaseName = "eStock",
                                      .LoginUser = server.Login, .Password = server.Password}
        Assert.Equal("OK", db.TestLogin())
        Return db
    End Function

    ''' <summary>
    ''' The query must return at least one row; an empty result throws at Rows(0) instead of
    ''' returning Nothing.
    ''' </summary>
    Private Shared Function Scalar(db As DBsetting, sql As String) As Object
        Dim ds = Common.SelectCommand(db, sql)
        db.CloseDB()
        Return ds.Tables(0).Rows(0)(0)
    End Function

    <Fact>
    Public Sub NewOrderIsNumberedAndSavedWithItsLines()
        Using server As New SqlServerStandIn()
            Dim db = Connect(server)
            Dim po As New clsNewPurchaseOrder(db)
            ' Save replaces the empty number and the -1 revision, and the checks below read both
            ' back.
            po.MasterRow = New clsNewPurchaseOrder.PurchaseOrderMasterTable With {.strTxnNo = "", .intCompanyID = 1, .intRevTxnNo = -1}
            po.AddMasterRev(New clsNewPurchaseOrder.PurchaseOrderRevRelTable With {
                .strRevisionNo = "", .strStatus = "Draft", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin",
                .dtModDate = Today, .strSuppCode = "S1", .strSuppName = "Supplier One", .strBillTo = "", .strContact = "",
                .strTelNo = "", .strFaxNo = "", .strPayTerm = "30", .strCurrency = "THB", .strShipTo = "", .strRemark = "",
                .intCompanyID = 1, .dtRequestDeliveryDate = Today})
            po.AddRevDetail(New clsNewPurchaseOrder.PurchaseOrderRevRelDetailTable With {
                .strItemCode = "BOLT", .strItemDesc = "Bolt", .strSuppItemCode = "", .dlbQty = 5, .strUOM = "PCS", .dblItemPrice = 2,
                .dblLineTotal = 10, .dblLocalLineTotal = 20, .strFromCurr = "USD", .strToCurr = "THB", .dblCurrRatio = 2, .strTaxScheme = "", .IntCompanyID = 1})
            po.FromConvertToInfo = New PurchaseModuleConvertToInfo

            Assert.True(po.Save())
            ' On a new database, the company's first order takes sequence number 1, giving PO-1.
            Assert.Equal("PO-1", po.MasterRow.strTxnNo)
            Dim rev = po.MasterRow.intRevTxnNo
            Assert.Equal(rev, CInt(Scalar(db, "SELECT revtxnno FROM purchasemaster WHERE txnno = 'PO-1'")))
            Assert.Equal("S1", CStr(Scalar(db, "SELECT SuppCode FROM purchasemasterrev WHERE RevTxnNo = " & rev)))
            ' The line total of 10 is the quantity 5 times the price 2.
            Assert.Equal(10.0, CDbl(Scalar(db, "SELECT Linetotal FROM purchasemasterdetail WHERE RevTxnNo = " & rev & " AND ItemCode = 'BOLT'")))
            ' the line keeps its local total, its pending quantity and its currency rate (they took the line
            ' total, the rate and the local total)
            Dim line = Common.SelectCommand(db, "SELECT LocalLinetotal, qtyPending, CurrencyRate FROM purchasemasterdetail WHERE RevTxnNo = " & rev).Tables(0).Rows(0)
            ' SelectCommand is called directly here, not through Scalar, so the connection is
            ' closed by hand.
            db.CloseDB()
            ' The local total of 20 is the line total 10 at rate 2, and the pending quantity
            ' equals the ordered 5.
            Assert.Equal({20.0, 5.0, 2.0}, {CDbl(line(0)), CDbl(line(1)), CDbl(line(2))})
        End Using
    End Sub

End Class
