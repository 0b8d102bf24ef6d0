Imports System.Data
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' A report of the report tree, as clsReports runs its query: the stock transfer details report
' lists the lines of the company's transfer documents, which it tells from other documents by the
' document codes application_settings lists for transfers.
Public Class ReportQueryTests

    <Fact>
    Public Sub StockTransferDetailListsOnlyTransferDocumentLines()
        Using server As New SqlServerStandIn()
            Dim db As New DBsetting With {.SQLServerName = server.ServerName, .DatabaseName = "eStock",
                                          .LoginUser = server.Login, .Password = server.Password}
            db.LoginDB()
            Common.InsertCommand(db, "INSERT INTO company (company_name) VALUES ('A')")
            Common.InsertCommand(db, "INSERT INTO document_label (company_id, label) VALUES (1, 'L')")
            Common.InsertCommand(db, "INSERT INTO document_codes (document_label_id, code) VALUES (1, 'PO'), (1, 'TR')")
            Common.InsertCommand(db, "INSERT INTO application_settings (trans_type_purchase_order, trans_type_stock_transfer) VALUES ('1', '2')")
            Common.InsertCommand(db, "INSERT INTO document_data (document_codes_id, company_id, document_no, document_date) VALUES (1, 1, 'PO-1', '2024-01-02'), (2, 1, 'TR-1', '2024-01-03')")
            Common.InsertCommand(db, "INSERT INTO document_data_child (document_data_id, item_code, quantity) VALUES (1, 'I1', 10), (2, 'I2', 3)")

            RAFramework.eStockCard.GlobalVariable.ev = False
            Dim ds = New clsReports().GetStockTransferDetail(db, 1, New DataSet)

            Assert.False(RAFramework.eStockCard.GlobalVariable.ev)
            Dim rows = ds.Tables("StockTransferDetail").Rows.Cast(Of DataRow).ToList()
            Assert.Equal({"TR-1"}, rows.Select(Function(r) CStr(r("document_no"))).ToArray())
            Assert.Equal(3.0, CDbl(rows(0)("quantity")))
        End Using
    End Sub

End Class
