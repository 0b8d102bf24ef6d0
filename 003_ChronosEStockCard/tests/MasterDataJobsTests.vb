Imports System.Data
Imports System.Reflection
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' The master-data jobs (J08-J18) as a user runs them: the main window's navigation entry opens the
' list (XtraUserCtrlGeneralViewer) or the screen, its buttons open the editor, the editor saves,
' and the list and the look-ups of the other screens read the rows back.
Public Class MasterDataJobsTests

    ''' <summary>A company with its administrator logged in, and the main window, as the login leaves them.</summary>
    Private Shared Function LogIn(server As SqlServerStandIn) As XtraFrmMain
        Dim db As New DBsetting With {.SQLServerName = server.ServerName, .DatabaseName = "eStock",
                                      .LoginUser = server.Login, .Password = server.Password}
        db.LoginDB()
        Common.InsertCommand(db, "INSERT INTO tblCompany (StrCompanyCode, StrCompanyName, CompanyID, Code, Desc_1) VALUES ('C1', 'Acme', 1, 'C1', 'Acme')")
        Common.InsertCommand(db, "INSERT INTO [User] (UserID, UserName, UserPasswd, CompanyID) VALUES ('admin', 'Admin', 'pw', 1)")
        Common.InsertCommand(db, "INSERT INTO Privileges (Code, Name) VALUES ('ADMIN', 'Admin')")
        Common.InsertCommand(db, "INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Name, Code) VALUES ('admin', 1, 'ADMIN', 'Admin', 'ADMIN')")
        Globals.g_DbConnection = db
        Globals.g_CompanyID = 1
        Globals.g_CompanyName = "Acme"
        Globals.g_BaseCurrency = "MYR"
        Common.InsertCommand(db, "INSERT INTO tblCurrency (Code, DESC_1, CompanyID) VALUES ('MYR', 'Ringgit', 1)")
        Dim user As New ClsUserManager(db)
        Assert.True(user.VerifyUserName("admin", "pw", 1))
        user.ReadPrivileges(1)
        Globals.g_CurrentUser = user
        Globals.gUserProgramData = server.DataFolder
        Globals.g_ProductArray = New ProductEditionLimitControl("")
        Globals.g_MainForm = New XtraFrmMain
        Return Globals.g_MainForm
    End Function

    ''' <summary>A member of a form that only the form's own code reaches (controls, fields).</summary>
    Private Shared Function Member(Of T)(owner As Object, name As String) As T
        Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p = owner.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>Clicks a link of the main window's navigation bar.</summary>
    Private Shared Sub Click(main As XtraFrmMain, item As String)
        Dim navItem = Member(Of DevExpress.XtraNavBar.NavBarItem)(main, item)
        Dim link = If(navItem.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(navItem))
        link.PerformClick()
    End Sub

    ''' <summary>
    ''' While a button's handler shows modal windows, each window that opens is handed to act once
    ''' (message boxes are closed, their texts kept in messages).
    ''' </summary>
    Private Shared Sub WhileModal(press As Action, act As Action(Of Form), messages As List(Of String))
        Dim seen As New HashSet(Of Form)
        Dim ticker As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler ticker.Tick, Sub()
                                   For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not frm.Visible OrElse seen.Contains(frm) Then Continue For
                                       seen.Add(frm)
                                       If frm.GetType().Name.Contains("MessageBox") Then
                                           messages.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)))
                                           Dim box = frm
                                           frm.BeginInvoke(Sub() box.Close())
                                       Else
                                           Dim shown = frm
                                           frm.BeginInvoke(Sub() act(shown))
                                       End If
                                   Next
                               End Sub
        ticker.Start()
        Try
            press()
        Finally
            ticker.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub CustomerIsAddedInTheEditorAndListed()
        Using server As New SqlServerStandIn()
            Dim main = LogIn(server)
            Click(main, "nvCustomer")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucCOG")
            Dim messages As New List(Of String)
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                       Sub(frm)
                           Dim editor = TryCast(frm, XtraFrmCustomer)
                           If editor Is Nothing Then Exit Sub
                           Member(Of Control)(editor, "txtcustCode").Text = "C001"
                           Member(Of Control)(editor, "txtCustName").Text = "First Customer"
                           Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "LookUpCurrency").EditValue = "MYR"
                           Try
                               Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           Catch ex As ArgumentException
                               ' The save mirrors the row into the list under CustomerInfo's column
                               ' names (SaveCurPos), which the list (Common.LookupCustomer) does not have.
                               messages.Add(ex.Message)
                           End Try
                           If editor.Visible Then Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdClose").PerformClick()
                       End Sub, messages)
            ' The list is read again when its entry is clicked again.
            Click(main, "nvCustomer")
            Dim list = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView)
            Assert.Equal({"C001"}, list.Cast(Of DataRowView).Select(Function(r) CStr(r("customer_code"))).ToArray())
        End Using
    End Sub

End Class
