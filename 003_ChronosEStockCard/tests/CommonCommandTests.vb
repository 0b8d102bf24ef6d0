Imports System.Data
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' Common.InsertCommand and Common.SelectCommand, the shared statements every screen runs, through
' the program's DBsetting against the SQL Server stand-in (with the product's schema).
Public Class CommonCommandTests

    Private Shared Function Connect(server As SqlServerStandIn) As DBsetting
        Dim db As New DBsetting With {.SQLServerName = server.ServerName, .DatabaseName = "eStock",
                                      .LoginUser = server.Login, .Password = server.Password}
        Assert.Equal("OK", db.TestLogin())
        Return db
    End Function

    <Fact>
    Public Sub InsertedRowsAreSelectedBack()
        Using server As New SqlServerStandIn()
            Dim db = Connect(server)
            Assert.Equal(2, Common.InsertCommand(db, "INSERT INTO UOM (code, company_id) VALUES ('PCS', 7), ('BOX', 7)"))
            Dim ds = Common.SelectCommand(db, "SELECT code FROM UOM WHERE company_id = 7 ORDER BY code")
            db.CloseDB()
            Assert.Equal({"BOX", "PCS"}, ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("code"))).ToArray())
        End Using
    End Sub

    ' A statement the server rejects comes back as Nothing from SelectCommand and -1 from
    ' InsertCommand, which is what the screens test for.
    <Fact>
    Public Sub RejectedStatementsGiveNothingAndMinusOne()
        Using server As New SqlServerStandIn()
            Dim db = Connect(server)
            Assert.Null(Common.SelectCommand(db, "SELECT code FROM NoSuchTable"))
            Assert.Equal(-1, Common.InsertCommand(db, "INSERT INTO NoSuchTable (code) VALUES ('X')"))
            db.CloseDB()
        End Using
    End Sub

    ' The void task list holds only the voided task, and no defined location is not enough
    ' locations.
    <Fact>
    Public Sub StatusLookupsListOnlyTheRowsOfThatStatus()
        Using session = ProgramSession.Start()
            Dim db = session.Db
            session.Execute("INSERT INTO tblSrTxnType (strCode, strDesc, Deleted, intCompanyID) VALUES ('GR', 'Receiving', 0, 1), ('WO', 'Write-off', 1, 1)")
            Dim voided = Common.LookupSRTxnTypeByStatus(db, 1, True).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Code")))
            Assert.Equal({"WO"}, voided.ToArray())
            Assert.False(Common.IsEnoughLocation(db))
            session.Execute("INSERT INTO setLocation (fbintDeleted, fbstrLocationID) VALUES (0, 'L1')")
            Assert.True(Common.IsEnoughLocation(db))
        End Using
    End Sub

End Class
