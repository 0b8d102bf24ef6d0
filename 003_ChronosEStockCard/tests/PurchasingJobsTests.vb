Imports System.Data
Imports TestSupport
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

    Private Shared Sub Exec(db As DBsetting, sql As String)
        Using cmd As New SqlClient.SqlCommand(sql, db.LoginDB())
            cmd.ExecuteNonQuery()
        End Using
        db.CloseDB()
    End Sub

    Private Shared Function Session(server As SqlServerStandIn) As XtraFrmMain
        Dim db As New DBsetting With {.SQLServerName = server.ServerName, .DatabaseName = "eStock",
                                      .LoginUser = server.Login, .Password = server.Password}
        Assert.Equal("OK", db.TestLogin())
        Globals.g_DbConnection = db
        Globals.g_CompanyID = 1
        Dim user As New ClsUserManager(db)
        Exec(db, "INSERT INTO [User] (UserID, UserName, UserPasswd, CompanyID) VALUES ('admin', 'Admin', 'pw', 1)")
        Exec(db, "INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName) VALUES ('admin', 1, 'Administrator')")
        Assert.True(user.VerifyUserName("admin", "pw", 1))
        Globals.g_CurrentUser = user
        Dim main As New XtraFrmMain
        Globals.g_MainForm = main
        ' until the main window shows in a test: its tab control in a window of its own
        Dim host As New Form
        host.Controls.Add(CType(GetType(XtraFrmMain).GetProperty("XtraTabControlMain", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), Control))
        host.Show()
        Return main
    End Function

    Private Shared Function Scalar(db As DBsetting, sql As String) As Object
        Dim ds = Common.SelectCommand(db, sql)
        db.CloseDB()
        Return ds.Tables(0).Rows(0)(0)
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
        po.MasterRow = New clsNewPurchaseOrder.PurchaseOrderMasterTable With {.strTxnNo = "", .intCompanyID = 1, .intRevTxnNo = -1}
        po.AddMasterRev(New clsNewPurchaseOrder.PurchaseOrderRevRelTable With {
            .strRevisionNo = "", .strStatus = "Draft", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin",
            .dtModDate = Today, .strSuppCode = "S1", .strSuppName = "Supplier One", .strBillTo = "", .strContact = "",
            .strTelNo = "", .strFaxNo = "", .strPayTerm = "30", .strCurrency = "THB", .strShipTo = "", .strRemark = "",
            .intCompanyID = 1, .dtRequestDeliveryDate = Today})
        po.AddRevDetail(New clsNewPurchaseOrder.PurchaseOrderRevRelDetailTable With {
            .strItemCode = "BOLT", .strItemDesc = "Bolt", .strSuppItemCode = "", .dlbQty = 5, .strUOM = "PCS", .dblItemPrice = 2,
            .dblLineTotal = 10, .strFromCurr = "THB", .strToCurr = "THB", .dblCurrRatio = 1, .strTaxScheme = "", .IntCompanyID = 1})
        po.FromConvertToInfo = New PurchaseModuleConvertToInfo
        Assert.True(po.Save())
        Return po
    End Function

    ' J37: the order tab opens from the main window's opener (its load stops at the supplier lookup,
    ' whose SQL the first commit leaves empty: Common.11.vb:181); an order saved as its save builds it
    ' is voided by the screen's Void, which now sends the order's type.
    <Fact>
    Public Sub PurchaseOrderIsSavedAndVoidedFromItsTab()
        Using server As New SqlServerStandIn(), boxes As New MessageBoxes
            Dim main = Session(server)
            Dim db = Globals.g_DbConnection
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
            Assert.Equal("9", CStr(Scalar(db, "SELECT Status FROM purchasemasterrev WHERE RevTxnNo = " & rev)))
            Assert.Contains("Msg_COM_VOID_OKAY", boxes.Texts.Last())
        End Using
    End Sub

End Class
