Imports System.Data
Imports System.Reflection
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' The master-data jobs as a user runs them: the main window's navigation entry opens the
' list (XtraUserCtrlGeneralViewer) or the screen, its buttons open the editor, the editor saves,
' and the list and the look-ups of the other screens read the rows back.
Public Class MasterDataJobsTests

    ''' <summary>The logged-in session (ProgramSession) with the edition's counts, the base currency and the main window.</summary>
    Friend Shared Function LogIn(session As ProgramSession) As XtraFrmMain
        Globals.g_BaseCurrency = "MYR"
        session.Execute("INSERT INTO tblCurrency (Code, DESC_1, CompanyID) VALUES ('MYR', 'Ringgit', @p0)", Globals.g_CompanyID)
        Globals.gUserProgramData = session.Server.DataFolder
        Globals.g_ProductArray = New ProductEditionLimitControl("")
        Globals.g_MainForm = New XtraFrmMain
        Return Globals.g_MainForm
    End Function

    ''' <summary>A member of a form that only the form's own code reaches (controls, fields).</summary>
    Friend Shared Function Member(Of T)(owner As Object, name As String) As T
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
    ''' (message boxes are closed, or given answer, their texts kept in messages).
    ''' </summary>
    Friend Shared Sub WhileModal(press As Action, act As Action(Of Form), messages As List(Of String), Optional answer As DialogResult = DialogResult.None)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)()) ' only the windows the press opens
        Dim ticker As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler ticker.Tick, Sub()
                                   For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If frm.IsDisposed OrElse Not frm.Visible OrElse seen.Contains(frm) Then Continue For
                                       seen.Add(frm)
                                       If frm.GetType().Name.Contains("MessageBox") Then
                                           messages.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)))
                                           Dim box = frm
                                           frm.BeginInvoke(Sub() If answer = DialogResult.None Then box.Close() Else box.DialogResult = answer)
                                       Else
                                           messages.Add(frm.GetType().Name)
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
    Public Sub CustomerIsAddedEditedAndVoided()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            Click(main, "nvCustomer")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucCOG")
            Dim grid = Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData")
            Dim messages As New List(Of String)
            Dim groups As String() = Nothing
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                       Sub(frm)
                           Dim editor = TryCast(frm, XtraFrmCustomer)
                           If editor Is Nothing Then Exit Sub
                           ' A group typed into the group box, answered Yes, joins the groups the box lists.
                           Dim box = Member(Of DevExpress.XtraEditors.LookUpEdit)(editor, "LookUpCustGroup")
                           Try
                               box.Text = "Local"
                           Catch ex As NullReferenceException
                               messages.Add(ex.Message)
                           End Try
                           groups = CType(box.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r("Description"))).ToArray()
                           Member(Of Control)(editor, "txtcustCode").Text = "C001"
                           Member(Of Control)(editor, "txtCustName").Text = "First Customer"
                           Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "LookUpCurrency").EditValue = "MYR"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           If editor.Visible Then Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdClose").PerformClick()
                       End Sub, messages, DialogResult.Yes)
            Assert.True({"", "Local"}.SequenceEqual(If(groups, {})), String.Join(" | ", messages))
            ' The save mirrors the new customer into the list the grid shows.
            Dim list = CType(grid.DataSource, DataView)
            Assert.True(messages.Contains("Msg_COM_SAVE_OK"), String.Join(" | ", messages))
            Assert.Equal({"C001 First Customer"}, list.Cast(Of DataRowView).Select(Function(r) r("customer_code").ToString() & " " & r("customer_name").ToString()).ToArray())
            ' Modify opens the editor on the focused customer, filled from its row; a new name is saved
            ' and shown in the list. Its item sell price, now in US dollars, is saved at the dollar's
            ' rate of the day (Common.getTodayCurrencyRate), not another currency's of the same date.
            session.Execute("INSERT INTO tblCurrency (Code, DESC_1, CompanyID) VALUES ('USD', 'US dollar', @p0)", Globals.g_CompanyID)
            For Each pair In {"'SGD', 3.1", "'USD', 4.2"}
                session.Execute("INSERT INTO tbCurrencyConvert (strFromCurrency, dblConvertRatio, strToCurrency, dtFromDate, dtToDate, intCompanyID) VALUES (" & pair & ", 'MYR', @p0, @p1, @p2)", Today.AddDays(-10), Today.AddDays(60), Globals.g_CompanyID)
            Next
            session.Execute("INSERT INTO CustomerItemInfo (intItemID, LocalItemPrice, intCompanyID, intCustID, ItemUOM) SELECT 1, 7.25, intCompanyID, intCustID, '3' FROM CustomerInfo WHERE strCustCode = 'C001'")
            Dim shown As String = Nothing
            messages.Clear()
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData").FocusedRowHandle = 0
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdModify").PerformClick(),
                       Sub(frm)
                           Dim editor = TryCast(frm, XtraFrmCustomer)
                           If editor Is Nothing Then Exit Sub
                           shown = Member(Of Control)(editor, "txtcustCode").Text & " " & Member(Of Control)(editor, "txtCustName").Text & " " & CStr(Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "LookUpCurrency").EditValue)
                           Member(Of Control)(editor, "txtCustName").Text = "Renamed Customer"
                           Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "LookUpCurrency").EditValue = "USD"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           If editor.Visible Then Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdClose").PerformClick()
                       End Sub, messages)
            Assert.Equal("C001 First Customer MYR", shown)
            Assert.True(messages.Contains("Msg_COM_SAVE_OK"), String.Join(" | ", messages))
            Assert.Equal("Renamed Customer", CStr(session.Scalar("SELECT strCustName FROM CustomerInfo WHERE strCustCode = 'C001'")))
            Assert.Equal({"Renamed Customer"}, list.Cast(Of DataRowView).Select(Function(r) r("customer_name").ToString()).ToArray())
            ' The edit saves the item sell-price rows again under the customer, read from CustomerInfo as the
            ' new customer's are (clsCustomer.Update read the migration's table Customer: no customer).
            Assert.Equal(0, CInt(session.Scalar("SELECT COUNT(*) FROM CustomerItemInfo WHERE intCustID IS NULL")))
            Assert.Equal(7.25 * 4.2, CDbl(session.Scalar("SELECT MAX(LocalItemPrice) FROM CustomerItemInfo")), 6)
            ' Void (for a user with the customer file's privilege) voids the focused customer: the row
            ' leaves the active list and stays out of it when the list is read again.
            session.Execute("INSERT INTO Privileges (Code, Name) VALUES ('Customer', 'Customer')")
            session.Execute("INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Code) VALUES (@p0, @p1, 'Administrator', 'Customer')", Globals.g_CurrentUser.UserID, Globals.g_CompanyID)
            Globals.g_CurrentUser.ReadPrivileges(Globals.g_CompanyID)
            Click(main, "nvCustomer")
            messages.Clear()
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData").FocusedRowHandle = 0
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdVoid").PerformClick(), Sub(frm) frm.Close(), messages)
            Assert.True(-10 = CInt(session.Scalar("SELECT intStatusID FROM CustomerInfo WHERE strCustCode = 'C001'")), String.Join(" | ", messages))
            Assert.Equal(0, CType(grid.DataSource, DataView).Count)
            Click(main, "nvCustomer")
            Assert.Equal(0, CType(grid.DataSource, DataView).Count)
            ' Reuse on the void tab opens the editor on the void customer (its code kept); saving it makes
            ' it active again, in the active list.
            Member(Of DevExpress.XtraTab.XtraTabControl)(viewer, "XtraTabCtrlViewer").SelectedTabPage = Member(Of DevExpress.XtraTab.XtraTabPage)(viewer, "XtraTabPageVoidList")
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewVoidItemList").FocusedRowHandle = 0
            messages.Clear()
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdReuse").PerformClick(),
                       Sub(frm)
                           Dim editor = TryCast(frm, XtraFrmCustomer)
                           If editor Is Nothing Then Exit Sub
                           shown = Member(Of Control)(editor, "txtcustCode").Text
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           If editor.Visible Then Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdClose").PerformClick()
                       End Sub, messages)
            Assert.True("C001" = shown, String.Join(" | ", messages))
            Assert.True(1 = CInt(session.Scalar("SELECT intStatusID FROM CustomerInfo WHERE strCustCode = 'C001'")), String.Join(" | ", messages))
            Assert.Equal({"C001"}, CType(grid.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CStr(r("customer_code"))).ToArray())
        End Using
    End Sub

    ' A customer without a code, or with a code the company already has, is not saved: the editor
    ' shows its hint and stays open.
    <Fact>
    Public Sub CustomerWithoutCodeOrWithATakenCodeIsNotSaved()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID, intStatusID) VALUES ('C001', 'First', @p0, 1)", Globals.g_CompanyID)
            Click(main, "nvCustomer")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucCOG")
            Dim stayedOpen As New List(Of Boolean)
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                       Sub(frm)
                           Dim editor = TryCast(frm, XtraFrmCustomer)
                           If editor Is Nothing Then Exit Sub
                           Member(Of Control)(editor, "txtCustName").Text = "No Code"
                           Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "LookUpCurrency").EditValue = "MYR"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           stayedOpen.Add(editor.Visible)
                           Member(Of Control)(editor, "txtcustCode").Text = "c001"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           stayedOpen.Add(editor.Visible)
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdClose").PerformClick()
                       End Sub, New List(Of String))
            Assert.Equal({True, True}, stayedOpen.ToArray())
            Assert.Equal(1, CInt(session.Scalar("SELECT COUNT(*) FROM CustomerInfo")))
        End Using
    End Sub

    ' Copy opens the editor filled from the focused customer; under the same code it is refused, under
    ' a new code it is saved as a new customer and listed beside the first, with the first's item sell
    ' price (its customer is read from CustomerInfo, where the save writes the new customer; it read the
    ' migration's table Customer and the price was kept with no customer).
    <Fact>
    Public Sub CopiedCustomerIsSavedUnderItsNewCode()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO CustomerInfo (strCustCode, strCustName, strCustCurr, intCompanyID, intStatusID) VALUES ('C001', 'First', 'MYR', @p0, 1)", Globals.g_CompanyID)
            session.Execute("INSERT INTO CustomerItemInfo (intItemID, LocalItemPrice, intCompanyID, intCustID, ItemUOM) VALUES (7, 12.5, @p0, 1, '1')", Globals.g_CompanyID)
            Click(main, "nvCustomer")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucCOG")
            Dim messages As New List(Of String)
            Dim stayedOpen As Boolean
            Dim shownPrice As String = Nothing
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData").FocusedRowHandle = 0
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdCopy").PerformClick(),
                       Sub(frm)
                           Dim editor = TryCast(frm, XtraFrmCustomer)
                           If editor Is Nothing Then Exit Sub
                           shownPrice = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(editor, "GridViewItemSell").GetRowCellDisplayText(0, "LocalItemPrice")
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           stayedOpen = editor.Visible
                           Member(Of Control)(editor, "txtcustCode").Text = "C002"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           If editor.Visible Then Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdClose").PerformClick()
                       End Sub, messages)
            Assert.True(stayedOpen)
            ' The editor's price column shows the price to the currency places (its format read "f2}").
            Assert.Equal(12.5.ToString("f" & Globals.g_CurrencyPlace), shownPrice)
            Assert.True(messages.Contains("Msg_COM_SAVE_OK"), String.Join(" | ", messages))
            Assert.Equal("First", CStr(session.Scalar("SELECT strCustName FROM CustomerInfo WHERE strCustCode = 'C002'")))
            Assert.Equal("7|12.5|1", CStr(session.Scalar("SELECT CAST(intItemID AS nvarchar(9)) + '|' + CAST(LocalItemPrice AS nvarchar(9)) + '|' + ItemUOM FROM CustomerItemInfo WHERE intCustID = (SELECT intCustID FROM CustomerInfo WHERE strCustCode = 'C002')")))
            Dim list = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView)
            Assert.Equal({"C001", "C002"}, list.Cast(Of DataRowView).Select(Function(r) CStr(r("customer_code"))).ToArray())
            ' New after the copy opens a customer without the copied one's item sell prices (the list hands
            ' New the row Copy picked), and saves none under the new customer.
            Dim newPrices As Integer = -1
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                       Sub(frm)
                           Dim editor = TryCast(frm, XtraFrmCustomer)
                           If editor Is Nothing Then Exit Sub
                           newPrices = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(editor, "GridViewItemSell").RowCount
                           Member(Of Control)(editor, "txtcustCode").Text = "C003"
                           Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "LookUpCurrency").EditValue = "MYR"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           If editor.Visible Then Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdClose").PerformClick()
                       End Sub, messages)
            Assert.Equal(0, newPrices)
            Assert.Equal(0, CInt(session.Scalar("SELECT COUNT(*) FROM CustomerItemInfo WHERE intItemID = 7 AND intCustID = (SELECT intCustID FROM CustomerInfo WHERE strCustCode = 'C003')")))
        End Using
    End Sub

    ' The payment terms of the resource centre's tree: New opens the general editor, which saves
    ' the term (clsPaymentTerm); the list and the customer screen's payment-term box list it.
    <Fact>
    Public Sub PaymentTermIsAddedInTheGeneralEditorAndListed()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            main.CallSettingsScreen("String_COM_Payment_Term_Text")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "frmCtrlTerm")
            Dim messages As New List(Of String)
            Dim hinted As String = Nothing
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                       Sub(frm)
                           Dim editor = TryCast(frm, XtraFrmGeneralEditor)
                           If editor Is Nothing Then Exit Sub
                           ' A term without a code is refused with the empty-code hint (it gave the taken-code one).
                           Member(Of Control)(editor, "txtDesc").Text = "Net 30 days"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           hinted = Member(Of Control)(Member(Of ToolTip)(Member(Of Object)(editor, "ToolTipGeneral"), "_tip"), "tooltip_window").Text & "|" & CStr(session.Scalar("SELECT COUNT(*) FROM tbPaymentTerm"))
                           Member(Of Control)(editor, "txtCode").Text = "N30"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           If editor.Visible Then Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdClose").PerformClick()
                       End Sub, messages)
            main.CallSettingsScreen("String_COM_Payment_Term_Text")
            Dim list = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView)
            Assert.True(list.Count = 1, String.Join(" | ", messages))
            Assert.EndsWith("Msg_GENERAL_EDITOR_CODE_CANNOT_EMPTY|0", hinted)
            Assert.Equal("N30", CStr(list(0)("Code")))
            ' The box's list starts with an empty choice.
            Assert.Equal({"", "N30"}, Common.LookupPaymentTerm(session.Db).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("Code").ToString()).ToArray())
        End Using
    End Sub

    ' Units and item groups as the general editor's classes write them (tbUOM, tblItemGroup), and item
    ' categories as the migration writes them (item_category; clsItemCategory's SQL is blank in the first
    ' commit): their lists in the resource centre and the look-ups read them. The first unit (ID 1) is the one the unit list leaves out.
    <Fact>
    Public Sub UnitsAndItemGroupsAreListed()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO tbUOM (strUOMCode, strDescription, intCompanyID) VALUES ('UNIT', 'Unit', @p0), ('PCS', 'Pieces', @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tblItemGroup (strCode, strDesc, intStatusID, intCompanyID) VALUES ('TOOLS', 'Tools', 1, @p0), ('OLD', 'Old', 0, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO item_category (code, company_id) VALUES ('HW', @p0)", Globals.g_CompanyID)
            For Each screen In {New With {.Node = "String_FrmMain_tvRC_ndItem_nd14_Text", .Viewer = "frmUOMMaint", .Code = "PCS"},
                                New With {.Node = "String_FrmMain_tvRC_ndItem_nd09_Text", .Viewer = "frmItemGroupMint", .Code = "TOOLS"},
                                New With {.Node = "String_FrmMain_tvRC_ndItem_nd10_Text", .Viewer = "frmCtrgMaintenance", .Code = "HW"}}
                main.CallSettingsScreen(screen.Node)
                Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, screen.Viewer)
                Dim list = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView)
                Assert.Equal(screen.Code, CStr(list(0)(1)))
            Next
            ' Void in the category list hands the focused category's key (item_category_id, clsItemCategory's name
            ' for it) to clsItemCategory.Void, whose statement is blank around the id in the first commit (clsItemCategory.vb:279):
            ' the server is sent the bare id.
            Dim categories = Member(Of XtraUserCtrlGeneralViewer)(main, "frmCtrgMaintenance")
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(categories, "GridViewData").FocusedRowHandle = 0
            Dim blank = Assert.Throws(Of SqlClient.SqlException)(Sub() WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(categories, "cmdVoid").PerformClick(), Sub(f) f.Close(), New List(Of String)))
            Assert.StartsWith("Incorrect syntax near '1'", blank.Message)
            ' Modify in the category list opens the general editor on the focused category, its code locked (the list
            ' names the description Desc and the key "Item Category ID", as the editor reads them).
            Dim locked As String = Nothing
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(categories, "cmdModify").PerformClick(),
                       Sub(frm)
                           If Not TypeOf frm Is XtraFrmGeneralEditor Then Exit Sub
                           Dim code = Member(Of Control)(frm, "txtCode")
                           locked = code.Text & "|" & code.Enabled.ToString()
                           frm.Close()
                       End Sub, New List(Of String))
            Assert.Equal("HW|False", locked)
            Assert.Equal("PCS", CStr(Common.LookupUOM(session.Db, Globals.g_CompanyID, "pcs", True)("UOM_code")))
            ' The group list and the group boxes (ActiveRecord True) list the active groups only: the voided OLD led the list (Common.ShippingCustomerAndItemGroupLookups.vb:297).
            Assert.Equal({"TOOLS"}, Common.LookupItemGroup(session.Db, Globals.g_CompanyID, True).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("item_group_code"))).ToArray())
        End Using
    End Sub

    ' A unit (resource centre's unit node), a transaction type (its operation-task node) and a shipping method (its shipper node) are added in the
    ' general editor and listed, their editors' boxes captioned for their kind (named as setFormControls compares it,
    ' "Unit"/"TxnTask", not iEditor's "UOM"/"SR_TYPE"). The unit's and the type's saves are told as saved; the shipping method's save writes the
    ' row and then stops: its SQL commits a transaction it never began (clsShippingMethod.vb:188). Left so:
    ' past it the editor's custom fields go to table "ShippingMethod" (XtraFrmGeneralEditor.Save.vb:548), the
    ' list's own table, whose DELETE (clsCustomInfoOp.vb:65) would empty the list after every save.
    <Fact>
    Public Sub UnitAndShippingMethodAreAddedInTheGeneralEditorAndListed()
        Dim settings = AdminTests.ProgramSettings()
        Dim language = settings("language")
        settings("language") = "English" ' the language in which the editor keeps the box caption its kind gives
        Using session = ProgramSession.Start(), putBack As New AdminTests.DisposeAction(Sub() settings("language") = language)
            Dim main = LogIn(session)
            session.Execute("INSERT INTO tbUOM (strUOMCode, strDescription, intCompanyID) VALUES ('UNIT', 'Unit', @p0)", Globals.g_CompanyID)
            main.RebuildNavigation() ' the trees as the window's Load builds them: the shipper node is the item group's ninth
            Dim shipperNode = Member(Of TreeView)(main, "tvRC").Nodes(0).Nodes(8).Text
            For Each screen In {New With {.Node = "String_FrmMain_tvRC_ndItem_nd14_Text", .Viewer = "frmUOMMaint", .Code = "PCS", .Table = "tbUOM", .Box = "String_FrmGeneralEditor_UOM_Code_Desc_Text"},
                                New With {.Node = "String_FrmMain_tvRC_nd15_Text", .Viewer = "frmOperationTaskMaint", .Code = "RCV", .Table = "tblSrTxnType", .Box = "String_FrmGeneralEditor_Txn_Task_Desc_Text"},
                                New With {.Node = shipperNode, .Viewer = "frmCstmrMaint", .Code = "AIR", .Table = "ShippingMethod", .Box = ""}}
                main.CallSettingsScreen(screen.Node)
                Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, screen.Viewer)
                Dim messages As New List(Of String)
                WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                           Sub(frm)
                               Dim editor = TryCast(frm, XtraFrmGeneralEditor)
                               If editor Is Nothing Then Exit Sub
                               messages.Add(Member(Of DevExpress.XtraLayout.LayoutControlGroup)(editor, "grpBox").Text)
                               Member(Of Control)(editor, "txtCode").Text = screen.Code
                               Member(Of Control)(editor, "txtDesc").Text = "Desc " & screen.Code
                               Try
                                   Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                               Catch ex As SqlClient.SqlException
                                   messages.Add(ex.Message)
                               End Try
                               If editor.Visible Then Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdClose").PerformClick()
                           End Sub, messages)
                If screen.Code <> "AIR" Then Assert.True(messages.Contains("Msg_COM_SAVE_OK") AndAlso messages.Contains(screen.Box), String.Join(" | ", messages))
                Assert.True(1 = CInt(session.Scalar("SELECT COUNT(*) FROM " & screen.Table & " WHERE " & If(screen.Table = "tbUOM", "strUOMCode", "strCode") & " = @p0", screen.Code)), screen.Code & ": " & String.Join(" | ", messages))
                main.CallSettingsScreen(screen.Node)
                Dim list = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView)
                Assert.True(list.Cast(Of DataRowView).Any(Function(r) r.Row.ItemArray.Contains(screen.Code)), String.Join(" | ", messages))
            Next
            ' The shipping-method boxes find it by code.
            Assert.NotNull(Common.LookupShippingMethod(session.Db, Globals.g_CompanyID, "air", True))
            ' The item group's reason and price entries open their tabs with no list: the viewer has no case for Table11-14.
            For Each entry In {"7:frmReasnMaint", "9:frmProductPriceView", "10:frmMajorProductSetup", "11:frmPriceGroupSetup"}
                main.CallSettingsScreen(Member(Of TreeView)(main, "tvRC").Nodes(0).Nodes(CInt(entry.Split(":"c)(0))).Text)
                Assert.Null(Member(Of DevExpress.XtraGrid.GridControl)(Member(Of XtraUserCtrlGeneralViewer)(main, entry.Split(":"c)(1)), "GridCtrlData").DataSource)
            Next
        End Using
    End Sub

    ' The transaction types' navigation link lists them (the viewer's type Table5, as the tree's node sets it: the
    ' link set "TransactionType", which no list takes). Modify in the unit, payment-term, shipping-method, shipping-term, transaction-type and item-group lists opens the general editor on the focused entry (its code
    ' locked); a new description is saved (the payment terms' list names the description Desc and the key ID, as
    ' the editor reads them: it read DESC_1 and "PaymentTerm Id"; the shipping methods' list also names its code and
    ' description Code/Desc and the editor reads the key as the list names it, shipping_method_id, where it read
    ' "Shipping Method Id" (the shipping terms' likewise, shipping_term_id for "Shipping Term Id"); the transaction types' list names them Code/Desc too and the key is its RowNum, where
    ' the editor read "Sr Txn Type ID"; the method's save then stops at its COMMIT with no BEGIN, clsShippingMethod.vb:300); Copy in the unit list refuses the copied entry's own
    ' code (the code check skipped the copied row as if it were the entry edited) and saves the entry under a new code. The unit's save is told as saved; the item group's writes the
    ' row and then stops: it drops a procedure SP_UP_item_group that nothing makes or calls (clsItemGroup.vb:277;
    ' no shape follows from it, and a copy in the schema would be gone after the first save).
    <Fact>
    Public Sub UnitAndItemGroupAreModifiedInTheGeneralEditor()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO tbUOM (strUOMCode, strDescription, intCompanyID) VALUES ('UNIT', 'Unit', @p0), ('PCS', 'Pieces', @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tblItemGroup (strCode, strDesc, intStatusID, intCompanyID) VALUES ('TOOLS', 'Tools', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tbPaymentTerm (strCode, strDesc, intStatusID, intCompanyID) VALUES ('N30', 'Net 30', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO ShippingMethod (strCode, strDesc, intStatusID, IntCompany) VALUES ('AIR', 'Air', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tblSrTxnType (strCode, strDesc, intStatusID, intCompanyID) VALUES ('ISS', 'Issue', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tbShippingTerm (ShippingTermCode, ShippingTermDescription, ShippingTermVoid, IntCompany) VALUES ('FOB', 'Free on board', 0, @p0)", Globals.g_CompanyID)
            Dim terms As New XtraUserCtrlGeneralViewer With {.TableName = "SHIPPINGTERM"} ' no navigation entry gives it
            terms.InitScreen()
            Click(main, "nvSrTxnType") ' the navigation's transaction-type link lists them as the tree's node does
            Assert.Equal({"ISS"}, CType(Member(Of DevExpress.XtraGrid.GridControl)(Member(Of XtraUserCtrlGeneralViewer)(main, "ucProduct"), "GridCtrlData").DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CStr(r("Code"))).ToArray())
            For Each screen In {New With {.Node = "String_FrmMain_tvRC_ndItem_nd14_Text", .Viewer = "frmUOMMaint", .Shown = "PCS|Pieces|False", .Sql = "SELECT strDescription FROM tbUOM WHERE strUOMCode = 'PCS'"},
                                New With {.Node = "String_FrmMain_tvRC_ndItem_nd21_Text", .Viewer = "frmCstmrMaint", .Shown = "AIR|Air|False", .Sql = "SELECT strDesc FROM ShippingMethod WHERE strCode = 'AIR'"},
                                New With {.Node = "String_FrmMain_tvRC_nd15_Text", .Viewer = "frmOperationTaskMaint", .Shown = "ISS|Issue|False", .Sql = "SELECT strDesc FROM tblSrTxnType WHERE strCode = 'ISS'"},
                                New With {.Node = "String_COM_Payment_Term_Text", .Viewer = "frmCtrlTerm", .Shown = "N30|Net 30|False", .Sql = "SELECT strDesc FROM tbPaymentTerm WHERE strCode = 'N30'"},
                                New With {.Node = "String_FrmMain_tvRC_ndItem_nd09_Text", .Viewer = "frmItemGroupMint", .Shown = "TOOLS|Tools|False", .Sql = "SELECT strDesc FROM tblItemGroup WHERE strCode = 'TOOLS'"},
                                New With {.Node = "", .Viewer = "", .Shown = "FOB|Free on board|False", .Sql = "SELECT ShippingTermDescription FROM tbShippingTerm WHERE ShippingTermCode = 'FOB'"}}
                If screen.Node <> "" Then main.CallSettingsScreen(screen.Node)
                Dim viewer = If(screen.Node = "", terms, Member(Of XtraUserCtrlGeneralViewer)(main, screen.Viewer))
                Dim shown As String = Nothing
                Dim messages As New List(Of String)
                Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData").FocusedRowHandle = 0
                WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdModify").PerformClick(),
                           Sub(frm)
                               If Not TypeOf frm Is XtraFrmGeneralEditor Then Exit Sub
                               Dim code = Member(Of Control)(frm, "txtCode")
                               shown = code.Text & "|" & Member(Of Control)(frm, "txtDesc").Text & "|" & code.Enabled.ToString()
                               Member(Of Control)(frm, "txtDesc").Text = "Changed"
                               Try
                                   Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                               Catch ex As SqlClient.SqlException
                                   messages.Add(ex.Message)
                               End Try
                               If frm.Visible Then frm.Close()
                           End Sub, messages)
                Assert.Equal(screen.Shown, shown)
                Assert.True("Changed" = CStr(session.Scalar(screen.Sql)), String.Join(" | ", messages))
                Assert.Contains(If(screen.Viewer = "frmItemGroupMint", "SP_UP_item_group", If(screen.Viewer = "frmCstmrMaint", "COMMIT", "Msg_COM_SAVE_OK")), String.Join(" | ", messages))
            Next
            ' Copy in the unit list opens the editor on the focused unit (its code open to change); saved
            ' under a new code, it is a new unit with the description the list row holds (the list, in no
            ' shown window here, was not refreshed after the Modify: Pieces).
            Dim units = Member(Of XtraUserCtrlGeneralViewer)(main, "frmUOMMaint")
            Dim copied As New List(Of String)
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(units, "GridViewData").FocusedRowHandle = 0
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(units, "cmdCopy").PerformClick(),
                       Sub(frm)
                           If Not TypeOf frm Is XtraFrmGeneralEditor Then Exit Sub
                           Dim code = Member(Of Control)(frm, "txtCode")
                           copied.Add(code.Text & "|" & code.Enabled.ToString())
                           Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                           copied.Add("open " & frm.Visible.ToString())
                           code.Text = "BOX"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                           If frm.Visible Then frm.Close()
                       End Sub, copied)
            Assert.Equal({"XtraFrmGeneralEditor", "PCS|True", "open True", "Msg_COM_SAVE_OK"}, copied.Take(4).ToArray())
            Assert.Equal("Pieces|3", CStr(session.Scalar("SELECT strDescription + '|' + CAST((SELECT COUNT(*) FROM tbUOM) AS nvarchar(9)) FROM tbUOM WHERE strUOMCode = 'BOX'")))
        End Using
    End Sub

    ' The packings' navigation link lists the packings clsPacking writes (Packing, read as tblPacking);
    ' New in the list adds one in the general editor with a custom field and date, Modify changes its name and keeps
    ' them (the list carries the custom fields the editor loads and its save writes back; the date, kept as text,
    ' came back as no date and the save dropped it).
    <Fact>
    Public Sub PackingIsAddedAndModifiedInTheGeneralEditor()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB") ' the culture of the program's date format (dd/MM/yyyy), as its start sets it
        Using session = ProgramSession.Start(), putBack As New AdminTests.DisposeAction(Sub() Threading.Thread.CurrentThread.CurrentCulture = culture)
            Dim main = LogIn(session)
            Dim messages As New List(Of String)
            For Each press In {New With {.Button = "cmdNew", .Name = "Box of 10"}, New With {.Button = "cmdModify", .Name = "Carton of 10"}}
                Click(main, "nvPacking")
                Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucDoor")
                Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData").FocusedRowHandle = 0
                WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, press.Button).PerformClick(),
                           Sub(frm)
                               If Not TypeOf frm Is XtraFrmGeneralEditor Then Exit Sub
                               If press.Button = "cmdNew" Then Member(Of Control)(frm, "txtCode").Text = "BX10" : Member(Of Control)(frm, "reserve_col1").Text = "Gold" : Member(Of DevExpress.XtraEditors.DateEdit)(frm, "reserve_col11").DateTime = New Date(2020, 3, 14)
                               Member(Of Control)(frm, "txtDesc").Text = press.Name
                               Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                               If frm.Visible Then frm.Close()
                           End Sub, messages)
                Click(main, "nvPacking")
                Dim list = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView)
                Assert.True({"BX10 " & press.Name}.SequenceEqual(list.Cast(Of DataRowView).Select(Function(r) r("PackCode").ToString() & " " & r("PackName").ToString())), String.Join(" | ", messages))
            Next
            Assert.Equal(2, messages.Where(Function(m) m = "Msg_COM_SAVE_OK").Count())
            Assert.Equal("Gold|14/03/2020", CStr(session.Scalar("SELECT ReserveCol1 + '|' + COALESCE(ReserveCol11, '') FROM Packing")))
        End Using
    End Sub

    ' Under a culture whose decimal separator is a comma (as the French language setting gives), a
    ' packing whose number field holds a fraction is saved with it (clsPacking wrote "1,5" into its value
    ' list: one value too many, and the save stopped).
    <Fact>
    Public Sub PackingWithAFractionIsSavedUnderACommaCulture()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Dim comma = CType(New Globalization.CultureInfo("en-GB").Clone(), Globalization.CultureInfo)
        comma.NumberFormat.NumberDecimalSeparator = ","
        comma.NumberFormat.NumberGroupSeparator = " "
        Threading.Thread.CurrentThread.CurrentCulture = comma
        Using session = ProgramSession.Start(), putBack As New AdminTests.DisposeAction(Sub() Threading.Thread.CurrentThread.CurrentCulture = culture)
            Dim main = LogIn(session)
            Dim messages As New List(Of String)
            Click(main, "nvPacking")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucDoor")
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                       Sub(frm)
                           If Not TypeOf frm Is XtraFrmGeneralEditor Then Exit Sub
                           Member(Of Control)(frm, "txtCode").Text = "BX10"
                           Member(Of Control)(frm, "txtDesc").Text = "Box of 10"
                           Member(Of DevExpress.XtraEditors.SpinEdit)(frm, "reserve_col13").Value = 1.5D
                           Try
                               Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                           Catch ex As SqlClient.SqlException
                               messages.Add(ex.Message)
                           End Try
                           If frm.Visible Then frm.Close()
                       End Sub, messages)
            Dim stored = session.Scalar("SELECT ReserveCol13 FROM Packing WHERE PackCode = 'BX10'")
            Assert.True(TypeOf stored Is Double AndAlso CDbl(stored) = 1.5, String.Join(" | ", messages))
            Assert.Contains("Msg_COM_SAVE_OK", messages)
        End Using
    End Sub

    ' A transaction type added on the fly (the type box of the stock screens, XtraFrmRetrieve.TxnTypeAndCurrency.vb:133)
    ' is queued with its text fields unset, so clsSrTxnType's save stops; it left its transaction open on
    ' the shared connection, and the unit saved next on that connection was rolled back with it.
    <Fact>
    Public Sub AFailedTransactionTypeSaveDoesNotTakeTheNextSaveWithIt()
        Using session = ProgramSession.Start()
            Dim types As New clsSrTxnType(session.Db)
            types.AddRow(New clsSrTxnType.SrTxnTypeTable With {.strCode = "RCV", .strDesc = "RCV", .intCompanyID = Globals.g_CompanyID, .dtReserveCol11 = String.Empty, .dtReserveCol12 = String.Empty, .intStatusID = 1})
            Try
                types.Save()
            Catch ex As NullReferenceException
            End Try
            Dim units As New clsUOM(session.Db)
            units.AddRow(New clsUOM.UOMTable With {.strCode = "BOX", .strDesc = "Box", .intStatusID = 1, .intCompanyID = Globals.g_CompanyID,
                                                   .StrReserveCol1 = "", .StrReserveCol2 = "", .StrReserveCol3 = "", .StrReserveCol4 = "", .StrReserveCol5 = "",
                                                   .StrReserveCol6 = "", .StrReserveCol7 = "", .StrReserveCol8 = "", .dtReserveCol11 = "", .dtReserveCol12 = "", .StrReserveCol15 = ""})
            Assert.Equal("Saved", units.Save())
            SqlClient.SqlConnection.ClearAllPools() ' the pooled connections end, as at the program's exit
            Assert.Equal(1, CInt(session.Scalar("SELECT COUNT(*) FROM tbUOM WHERE strUOMCode = 'BOX'")))
        End Using
    End Sub

    ' Void in the unit, item-group, packing, payment-term, shipping-term, shipping-method and
    ' transaction-type lists voids the focused entry: the list reads each class's own success answer (not
    ' "T", which none gives; clsItemGroup's was inverted) and moves the entry to the void tab (the void
    ' list's own table); the row is written void (a unit's
    ' status starts at 0 for Void to add 128 to; a voided term is status 3, as clsPaymentTerm writes it).
    <Fact>
    Public Sub LookupListEntriesAreVoidedFromTheirLists()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO tbUOM (strUOMCode, strDescription, intCompanyID) VALUES ('UNIT', 'Unit', @p0), ('PCS', 'Pieces', @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO Packing (PackCode, PackName, StatusID, CompanyID) VALUES ('BX', 'Box', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tbPaymentTerm (strCode, strDesc, intStatusID, intCompanyID) VALUES ('N30', 'Net 30', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tbShippingTerm (ShippingTermCode, ShippingTermDescription, ShippingTermVoid, IntCompany) VALUES ('FOB', 'Free on board', 0, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tblItemGroup (strCode, strDesc, intStatusID, intCompanyID) VALUES ('TOOLS', 'Tools', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO ShippingMethod (strCode, strDesc, intStatusID, IntCompany) VALUES ('AIR', 'Air', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tblSrTxnType (strCode, strDesc, intStatusID, intCompanyID) VALUES ('ISS', 'Issue', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO Privileges (Code, Name) VALUES ('UOM', 'UOM')")
            session.Execute("INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Code) VALUES (@p0, @p1, 'Administrator', 'UOM')", Globals.g_CurrentUser.UserID, Globals.g_CompanyID)
            Globals.g_CurrentUser.ReadPrivileges(Globals.g_CompanyID)
            Dim listed = Function(node As String, name As String) As XtraUserCtrlGeneralViewer
                             main.CallSettingsScreen(node)
                             Return Member(Of XtraUserCtrlGeneralViewer)(main, name)
                         End Function
            For Each list In {New With {.Open = CType(Function() listed("String_FrmMain_tvRC_ndItem_nd14_Text", "frmUOMMaint"), Func(Of XtraUserCtrlGeneralViewer)), .Said = "Msg_GENERAL_VIEWER_VOID_UOM", .Sql = "SELECT COUNT(*) FROM tbUOM WHERE Void = 1"},
                              New With {.Open = CType(Function() listed("String_COM_Payment_Term_Text", "frmCtrlTerm"), Func(Of XtraUserCtrlGeneralViewer)), .Said = "Msg_GENERAL_VIEWER_VOID_PAYMENT_TERM", .Sql = "SELECT COUNT(*) FROM tblPaymentTermStatus"}}
                Dim viewer = list.Open.Invoke()
                Dim active = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView)
                Dim void = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlVoidItem").DataSource, DataView)
                Dim voidBefore = void.Count
                Dim messages As New List(Of String)
                Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData").FocusedRowHandle = 0
                WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdVoid").PerformClick(), Sub(f) f.Close(), messages)
                Assert.Equal({list.Said}, messages.ToArray())
                Assert.Equal({0, voidBefore + 1, 1}, {active.Count, void.Count, CInt(session.Scalar(list.Sql))})
            Next
            ' The packing, item group, shipping term, shipping method and transaction type are voided and said
            ' so (clsShippingMethod answers "" and clsSrTxnType "OK" when their update ran); moving them to the
            ' void tab then stops: the void lists' given SQL reads the active rows too (Common.ItemPackingAndLocationLookups.vb:165-170,
            ' Common.ShippingCustomerAndItemGroupLookups.vb:298-301, 64-65, 163-164), so the entry is there already; the transaction types' selects
            ' six of the active list's nine columns (Common.UserTxnTypeAndSerialLookups.vb:79 and 99), so the row does not fit.
            Dim terms As New XtraUserCtrlGeneralViewer With {.TableName = "SHIPPINGTERM"} ' no navigation entry gives it
            For Each list In {New With {.Open = CType(Function()
                                                          Click(main, "nvPacking")
                                                          Return Member(Of XtraUserCtrlGeneralViewer)(main, "ucDoor")
                                                      End Function, Func(Of XtraUserCtrlGeneralViewer)), .Said = "Msg_GENERAL_VIEWER_VOID_PACKING", .Sql = "SELECT COUNT(*) FROM Packing WHERE StatusID = 8", .Fault = CType(Nothing, Type)},
                              New With {.Open = CType(Function() listed("String_FrmMain_tvRC_ndItem_nd09_Text", "frmItemGroupMint"), Func(Of XtraUserCtrlGeneralViewer)), .Said = "Msg_GENERAL_VIEWER_VOID_ITEM_GROUP", .Sql = "SELECT COUNT(*) FROM tblItemGroup WHERE intStatusID = 0", .Fault = CType(Nothing, Type)},
                              New With {.Open = CType(Function() listed("String_FrmMain_tvRC_ndItem_nd21_Text", "frmCstmrMaint"), Func(Of XtraUserCtrlGeneralViewer)), .Said = "Msg_GENERAL_VIEWER_VOID_SHIP_METHOD", .Sql = "SELECT COUNT(*) FROM ShippingMethod WHERE intStatusID = 0", .Fault = CType(Nothing, Type)},
                              New With {.Open = CType(Function() listed("String_FrmMain_tvRC_nd15_Text", "frmOperationTaskMaint"), Func(Of XtraUserCtrlGeneralViewer)), .Said = "Msg_GENERAL_VIEWER_VOID_TXN_TASK", .Sql = "SELECT COUNT(*) FROM tblSrTxnType WHERE Deleted = 1", .Fault = GetType(ArgumentException)},
                              New With {.Open = CType(Function()
                                                          terms.InitScreen()
                                                          Return terms
                                                      End Function, Func(Of XtraUserCtrlGeneralViewer)), .Said = "Msg_GENERAL_VIEWER_VOID_SHIP_TERM", .Sql = "SELECT COUNT(*) FROM tbShippingTerm WHERE ShippingTermVoid = 1", .Fault = CType(Nothing, Type)}}
                Dim viewer = list.Open.Invoke()
                Dim said As New List(Of String)
                Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData").FocusedRowHandle = 0
                Assert.Throws(If(list.Fault, GetType(ConstraintException)), Sub() WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdVoid").PerformClick(), Sub(f) f.Close(), said))
                Assert.Equal({list.Said}, said.ToArray())
                Assert.Equal(1, CInt(session.Scalar(list.Sql)))
            Next
        End Using
    End Sub

    ' Reuse on the void tab opens the general editor on the voided entry; its save (as an edit) brings
    ' a voided packing or payment term back (status 1) and the list takes it off the void tab, matching the entry by its
    ' code (Code). A reused unit is saved but stays void: clsUOM.Update writes no record status (Void adds
    ' 128 to it), and its custom fields go to table UOM, the migration's unit table (XtraFrmGeneralEditor.Save.vb:327).
    <Fact>
    Public Sub VoidedEntryIsReusedFromTheVoidTab()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO tbUOM (strUOMCode, strDescription, intCompanyID) VALUES ('UNIT', 'Unit', @p0), ('PCS', 'Pieces', @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO Packing (PackCode, PackName, StatusID, CompanyID) VALUES ('BX', 'Box', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tbPaymentTerm (strCode, strDesc, intStatusID, intCompanyID) VALUES ('N30', 'Net 30', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO Privileges (Code, Name) VALUES ('UOM', 'UOM')")
            session.Execute("INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Code) VALUES (@p0, @p1, 'Administrator', 'UOM')", Globals.g_CurrentUser.UserID, Globals.g_CompanyID)
            Globals.g_CurrentUser.ReadPrivileges(Globals.g_CompanyID)
            For Each list In {New With {.Open = CType(Sub() Click(main, "nvPacking"), Action), .Viewer = "ucDoor", .Code = "BX", .Sql = "SELECT StatusID FROM Packing", .Left = 0},
                              New With {.Open = CType(Sub() main.CallSettingsScreen("String_FrmMain_tvRC_ndItem_nd14_Text"), Action), .Viewer = "frmUOMMaint", .Code = "PCS", .Sql = "SELECT CAST(Void AS int) FROM tbUOM WHERE strUOMCode = 'PCS'", .Left = 1},
                              New With {.Open = CType(Sub() main.CallSettingsScreen("String_COM_Payment_Term_Text"), Action), .Viewer = "frmCtrlTerm", .Code = "N30", .Sql = "SELECT intStatusID FROM tbPaymentTerm", .Left = 0}}
                list.Open.Invoke()
                Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, list.Viewer)
                Dim messages As New List(Of String)
                Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData").FocusedRowHandle = 0
                Try ' the packing's move into the void tab stops (see LookupListEntriesAreVoidedFromTheirLists)
                    WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdVoid").PerformClick(), Sub(f) f.Close(), messages)
                Catch ex As ConstraintException
                End Try
                Member(Of DevExpress.XtraTab.XtraTabControl)(viewer, "XtraTabCtrlViewer").SelectedTabPage = Member(Of DevExpress.XtraTab.XtraTabPage)(viewer, "XtraTabPageVoidList")
                Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewVoidItemList").FocusedRowHandle = 0
                Dim shown As String = Nothing
                WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdReuse").PerformClick(),
                           Sub(frm)
                               If Not TypeOf frm Is XtraFrmGeneralEditor Then Exit Sub
                               shown = Member(Of Control)(frm, "txtCode").Text
                               Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                               If frm.Visible Then frm.Close()
                           End Sub, messages)
                Assert.Contains("Msg_COM_SAVE_OK", messages)
                Assert.Equal({list.Code, "1"}, {shown, CStr(session.Scalar(list.Sql))})
                ' The payment term leaves the void tab when its list is read again (the editor's save reloads the
                ' list of a shown main window; none is shown here).
                If list.Viewer = "frmCtrlTerm" Then list.Open.Invoke()
                Assert.Equal(list.Left, CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlVoidItem").DataSource, DataView).Count)
            Next
            ' The transaction types' void tab (it lists the voided types, Common.UserTxnTypeAndSerialLookups.vb:83) names the code and description
            ' Code/Desc, as the active list does: Reuse opens the editor on the type and its save is told as saved.
            session.Execute("INSERT INTO tblSrTxnType (strCode, strDesc, intStatusID, intCompanyID, Deleted) VALUES ('ISS', 'Issue', 1, @p0, 1)", Globals.g_CompanyID)
            Click(main, "nvSrTxnType")
            Dim types = Member(Of XtraUserCtrlGeneralViewer)(main, "ucProduct")
            Member(Of DevExpress.XtraTab.XtraTabControl)(types, "XtraTabCtrlViewer").SelectedTabPage = Member(Of DevExpress.XtraTab.XtraTabPage)(types, "XtraTabPageVoidList")
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(types, "GridViewVoidItemList").FocusedRowHandle = 0
            Dim said As New List(Of String)
            Dim reused As String = Nothing
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(types, "cmdReuse").PerformClick(),
                       Sub(frm)
                           If Not TypeOf frm Is XtraFrmGeneralEditor Then Exit Sub
                           reused = Member(Of Control)(frm, "txtCode").Text & "|" & Member(Of Control)(frm, "txtDesc").Text
                           Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                           If frm.Visible Then frm.Close()
                       End Sub, said)
            Assert.Equal("ISS|Issue", reused)
            Assert.Contains("Msg_COM_SAVE_OK", said)
        End Using
    End Sub

    ' New in the items' list opens the item screen (its unit, category and group boxes loaded); an item
    ' without a type is refused and not written. With a type the checks read the unit matrix the grid shows
    ' and refuse an item without units (XtraFrmProduct.ValidationAndUpdate.vb:132); a new item's matrix has no rows, and the
    ' unit button stops at OriginallDs, which nothing fills (XtraFrmProduct.PriceAndLinkButtons.vb:112).
    <Fact>
    Public Sub ItemScreenOpensFromTheItemsListAndRefusesAnItemWithoutType()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO tbUOM (strUOMCode, strDescription, intCompanyID) VALUES ('UNIT', 'Unit', @p0), ('PCS', 'Pieces', @p0)", Globals.g_CompanyID)
            Click(main, "nvItemMaster")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucStockStatus")
            Dim messages As New List(Of String)
            Dim stayedOpen As Boolean
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                       Sub(frm)
                           Dim editor = TryCast(frm, XtraFrmProduct)
                           If editor Is Nothing Then Exit Sub
                           Member(Of Control)(editor, "txtItemCode").Text = "I1"
                           Member(Of Control)(editor, "txtItemdesc").Text = "Bolt"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           stayedOpen = editor.Visible
                           Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "cmbItemType").EditValue = "MERCHANDISE"
                           Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                           editor.Close()
                       End Sub, messages)
            Assert.True(stayedOpen, String.Join(" | ", messages))
            ' The list's wait window (XtrafrmProgress) is seen or not, as it closes before or after the watcher looks.
            Assert.Equal({"XtraFrmProduct", "Msg_UOM_CNT_BLANK"}, messages.Where(Function(m) m <> "XtrafrmProgress").ToArray())
            Assert.Equal(0, CInt(session.Scalar("SELECT COUNT(*) FROM ITEM_MASTER_INFO")))
        End Using
    End Sub

    ' The items' navigation link lists the items clsItemMaster keeps (a voided one on the void tab).
    ' Modify opens the item screen filled from the list's row; its details' load then stops at
    ' LookupItemDetail's given SQL (Common.LabelAndItemLookups.vb:386: alias d joined nowhere, in_ictrn_c/in_soptemp written by nothing).
    ' Void reads clsItemMaster's own answer (Data has been void) and moves the item to the void tab; Reuse
    ' there opens the item screen and then looks for the item in the list's own table (ITEM).
    <Fact>
    Public Sub ItemLinkListsTheItems()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, strItemSpec, strItemUOM, intCompanyID, bVoid) VALUES ('I1', 'Bolt', 'M8', 'PCS', @p0, 0), ('I2', 'Nut', '', 'PCS', @p0, 1)", Globals.g_CompanyID)
            Click(main, "nvItemMaster")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucStockStatus")
            Dim active = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView)
            Dim void = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlVoidItem").DataSource, DataView)
            Assert.Equal({"I1"}, active.Cast(Of DataRowView).Select(Function(r) CStr(r(1))).ToArray())
            Assert.Equal({"I2"}, void.Cast(Of DataRowView).Select(Function(r) CStr(r(1))).ToArray())
            Dim shown As String = Nothing
            Dim faults As New List(Of Exception)
            Dim keep As Threading.ThreadExceptionEventHandler = Sub(o, ev) faults.Add(ev.Exception)
            AddHandler Application.ThreadException, keep
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData").FocusedRowHandle = 0
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdModify").PerformClick(),
                       Sub(frm)
                           If Not TypeOf frm Is XtraFrmProduct Then Exit Sub
                           shown = String.Join("|", {"txtItemCode", "txtItemdesc", "txtItemSpec"}.Select(Function(n) Member(Of Control)(frm, n).Text))
                           frm.Close()
                       End Sub, New List(Of String))
            RemoveHandler Application.ThreadException, keep
            Assert.Equal("I1|Bolt|M8", shown)
            Assert.Contains("in_ictrn_c", Assert.IsType(Of SqlClient.SqlException)(faults.Single().GetBaseException()).Message)
            ' Void moves the item to the void tab with who voided it and when.
            session.Execute("INSERT INTO Privileges (Code, Name) VALUES ('Item', 'Item')")
            session.Execute("INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Code) VALUES (@p0, @p1, 'Administrator', 'Item')", Globals.g_CurrentUser.UserID, Globals.g_CompanyID)
            Globals.g_CurrentUser.ReadPrivileges(Globals.g_CompanyID)
            Dim said As New List(Of String)
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdVoid").PerformClick(), Sub(f) f.Close(), said)
            Assert.Equal({"Msg_GENERAL_VIEWER_VOID_ITEM"}, said.ToArray())
            Assert.Equal({0, 2, 1}, {active.Count, void.Count, CInt(session.Scalar("SELECT COUNT(*) FROM ITEM_MASTER_INFO WHERE strItemCode = 'I1' AND bVoid = 1"))})
            ' Reuse on the void tab opens the item screen on the voided item; closed unsaved, the item stays void.
            Member(Of DevExpress.XtraTab.XtraTabControl)(viewer, "XtraTabCtrlViewer").SelectedTabPage = Member(Of DevExpress.XtraTab.XtraTabPage)(viewer, "XtraTabPageVoidList")
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewVoidItemList").FocusedRowHandle = 0
            AddHandler Application.ThreadException, keep
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdReuse").PerformClick(),
                       Sub(frm)
                           If Not TypeOf frm Is XtraFrmProduct Then Exit Sub
                           shown = Member(Of Control)(frm, "txtItemCode").Text
                           frm.Close()
                       End Sub, said)
            RemoveHandler Application.ThreadException, keep
            Assert.Equal({"I2", "2"}, {shown, CStr(void.Count)})
        End Using
    End Sub

    ' The item search (XtraFrmSearchItem, here from the OUT screen's advanced search) lists the
    ' items clsItemMaster writes (T_Item; not a voided one) and hands the picked one back. Its inventory
    ' filter reads the item type's group (T_ItemType: MERCHANDISE in group INV).
    <Fact>
    Public Sub ItemSearchListsTheItemsAndHandsThePickOn()
        Using session = ProgramSession.Start()
            LogIn(session)
            session.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, StrItemType, intCompanyID, bVoid) VALUES ('A100', 'Bolt', 'MERCHANDISE', @p0, 0), ('A200', 'Nut', 'MERCHANDISE', @p0, 1)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tblItemGroup (strCode, strDesc, intStatusID, intCompanyID) VALUES ('HW', 'Hardware', 1, @p0)", Globals.g_CompanyID)
            Dim adv As New XtraFrmAdvancedSearch With {.TableMode = "SHOWMODE", .m_AdvancedSearchResult = New AdvancedSearchResult}
            Dim listed As New List(Of String)
            Dim groups As String = Nothing
            Dim faults As New List(Of Exception)
            Dim search = Function() As List(Of String)
                             Dim said As New List(Of String)
                             listed.Clear()
                             WhileModal(Sub() adv.GetType().GetMethod("txtItemCode_ButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(adv, {adv, Nothing}),
                                        Sub(frm)
                                            If Not TypeOf frm Is XtraFrmSearchItem Then Exit Sub
                                            groups = String.Join("|", Member(Of CheckedListBox)(frm, "chkListGroup").Items.Cast(Of Object))
                                            Member(Of Control)(frm, "txtKeyword").Text = "A"
                                            frm.GetType().GetMethod("txtKeyword_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, New KeyPressEventArgs(ChrW(13))})
                                            listed.AddRange(Member(Of CheckedListBox)(frm, "chklistItemCode").Items.Cast(Of Object).Select(Function(o) o.ToString))
                                            Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdAccept").PerformClick()
                                            If frm.Visible Then
                                                Member(Of RadioButton)(frm, "radAdvSearch").Checked = True
                                                Try
                                                    Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSearch").PerformClick()
                                                Catch ex As Exception
                                                    faults.Add(ex)
                                                End Try
                                                frm.Close()
                                            End If
                                        End Sub, said)
                             Return said
                         End Function
            Assert.Equal({"XtraFrmSearchItem"}, search().ToArray())
            Assert.Equal({"[All]|HW | Hardware", "[All]|A100 | Bolt"}, {groups, String.Join("|", listed)})
            Assert.Empty(faults)
            Assert.Equal({"A100", "A100"}, {Member(Of Control)(adv, "txtItemCode").Text, adv.m_AdvancedSearchResult.m_strDisplayItemCodeFilter.ToString})
        End Using
    End Sub

    ' The locations' navigation link shows the maintenance screen, whose Load reads the locations
    ' clsLocation writes (tblLocation) and relates them to a parent-child copy (dsParentChild) that no
    ' line fills, by a locParentID no list has (XtraFrmLocationMaintenance.LocationMapAndRacks.vb:158): the screen stops there.
    <Fact>
    Public Sub LocationLinkStopsAtTheParentChildRelation()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO nDownLoad_Location (strLocationCode, strLocationDesc, intStatus) VALUES ('A01', 'Aisle 1', 1)")
            Dim faults As New List(Of Exception)
            Dim keep As Threading.ThreadExceptionEventHandler = Sub(o, ev) faults.Add(ev.Exception)
            AddHandler Application.ThreadException, keep
            Try
                Click(main, "nvLocation")
            Finally
                RemoveHandler Application.ThreadException, keep
            End Try
            Dim fault = Assert.IsType(Of NullReferenceException)(faults.Single())
            Assert.Contains("InstantiateParentChildRelation", fault.StackTrace)
            Assert.Equal({"A01"}, Member(Of DataSet)(main.frmLocationMaintenance, "dsLocation").Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("locCode"))).ToArray())
            main.frmLocationMaintenance.Dispose() ' its closing would stop at the same unfilled relation
            ' A rack's context menu on the map (InitLocationMapCtrl; the maps' tables Codes and drawinglocation,
            ' in no schema, stand empty): Remove Racking asks before it removes the rack, and No keeps it.
            session.Execute("CREATE TABLE Codes (id int, Code nvarchar(50))")
            session.Execute("CREATE TABLE drawinglocation (drawingid int, locationid int, companyid int, DrawingIDNew int)")
            Using maint As New XtraFrmLocationMaintenance
                Dim drawing = Member(Of XtraUserCtrlLocationMap)(maint, "LocationMap")
                drawing.AddNewTabPage()
                Dim rack As New Chronos.CPM.Controls.PTextBox
                drawing.GetSelectedCanvas().Controls.Add(rack)
                maint.GetType().GetMethod("InitLocationMapCtrl", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(maint, Nothing)
                Dim said As New List(Of String)
                WhileModal(Sub() rack.ContextMenu.MenuItems(2).PerformClick(), Sub(f) f.Close(), said, DialogResult.No)
                Assert.DoesNotContain("XtraFrmAddLocationCode", said)
                Assert.Single(said)
                Assert.Contains(rack, drawing.GetSelectedCanvas().Controls.Cast(Of Control)())
                ' Add Rack Column opens the add dialog for a column (its code list as the dialog reads it).
                Dim codes As New DataSet
                codes.Tables.Add().Columns.Add("taGNameCodeLabel")
                maint.GetType().GetField("dsLocation", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(maint, codes)
                Dim part As String = Nothing
                WhileModal(Sub() rack.ContextMenu.MenuItems(1).PerformClick(), Sub(f)
                                                                                    part = CType(f, XtraFrmAddLocationCode).AddToWhichPart
                                                                                    f.DialogResult = DialogResult.Cancel
                                                                                End Sub, said, DialogResult.No)
                Assert.Equal("AddRackColumn", part)
            End Using
            ' Behind it, the save's map step (clsLocation.InsertLocationMap) stores a tab's drawing.
            Dim map As New clsLocation(session.Db)
            map.AddLocationMap(New clsLocation.LocationMapTable With {.lngdrawingId = 7, .intCompanyID = Globals.g_CompanyID, .intSeq = 1, .StrDrawName = "Hall"})
            Assert.Equal("Successful Insert Location Map.", map.InsertLocationMap())
            Assert.Equal("Hall", session.Scalar("SELECT strDrawName FROM tbllocationmap WHERE lngdrawingID = 7"))
        End Using
    End Sub

    ' The company profile's navigation link lists the companies in the viewer's company list; Void there
    ' removes a company (clsCompanyProfile.Void deletes its row) and moves it to the void tab; Reuse there
    ' finds the entry by its code (Code, as the profile reads it).
    <Fact>
    Public Sub CompanyProfileLinkListsTheCompanies()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO tblCompany (StrCompanyCode, StrCompanyName) VALUES ('OLD', 'Old Company')")
            session.Execute("INSERT INTO Privileges (Code, Name) VALUES ('Company', 'Company')")
            session.Execute("INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Code) VALUES (@p0, @p1, 'Administrator', 'Company')", Globals.g_CurrentUser.UserID, Globals.g_CompanyID)
            Globals.g_CurrentUser.ReadPrivileges(Globals.g_CompanyID)
            Click(main, "nvCompanyProfile")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucLcoationMerge")
            Dim list = CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView)
            Assert.Contains(Globals.g_CompanyID, list.Cast(Of DataRowView).Select(Function(r) CInt(r("ID"))))
            ' Void removes the focused company (clsCompanyProfile.Void deletes it and answers so) and moves it to the void tab.
            Dim grid = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewData")
            grid.FocusedRowHandle = Enumerable.Range(0, grid.DataRowCount).First(Function(h) CStr(grid.GetDataRow(h)("ID")) <> CStr(Globals.g_CompanyID))
            Dim said As New List(Of String)
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdVoid").PerformClick(), Sub(f) f.Close(), said)
            Assert.Equal({"Msg_GENERAL_VIEWER_VOID_COMPANY"}, said.ToArray())
            Assert.Equal({1, 1, 0}, {list.Count, CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlVoidItem").DataSource, DataView).Count, CInt(session.Scalar("SELECT COUNT(*) FROM tblCompany WHERE StrCompanyCode = 'OLD'"))})
            ' Reuse on the void tab opens the profile on it and its save is told as an update, but the row is gone
            ' (Void deletes it, the reuse's save updates it), so it stays on the void tab.
            Member(Of DevExpress.XtraTab.XtraTabControl)(viewer, "XtraTabCtrlViewer").SelectedTabPage = Member(Of DevExpress.XtraTab.XtraTabPage)(viewer, "XtraTabPageVoidList")
            Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(viewer, "GridViewVoidItemList").FocusedRowHandle = 0
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdReuse").PerformClick(),
                       Sub(frm)
                           If Not TypeOf frm Is XtraFrmCompanyProfile Then Exit Sub
                           said.Add(Member(Of Control)(frm, "txtcompanyCode").Text)
                           Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                           If frm.Visible Then frm.Close()
                       End Sub, said)
            Assert.Equal({"OLD", "Msg_COMPANY_ADD_COMPANY_OK_UPDATE"}, said.Skip(2).ToArray())
            Assert.Equal(1, CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlVoidItem").DataSource, DataView).Count)
        End Using
    End Sub

    ' New in the company list opens an empty profile; the saved company is given its first user
    ' (ClsAddNewUser) and the list shows it. The user's login check joins the group privileges
    ' (VerifyGroupForUser, ClsUserManager.vb:145), which nothing writes for a new company.
    <Fact>
    Public Sub NewCompanyIsSavedWithItsFirstUser()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            Click(main, "nvCompanyProfile")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucLcoationMerge")
            Dim messages As New List(Of String)
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                       Sub(frm)
                           Dim fields = If(TypeOf frm Is XtraFrmCompanyProfile, {"txtcompanyCode", "NC", "txtcompanyName", "New Co"},
                                        If(TypeOf frm Is ClsAddNewUser, {"txtUserId", "boss", "txtRealName", "The Boss", "txtPassword", "secret1", "txtRetypePassword", "secret1"}, Nothing))
                           If fields Is Nothing Then Exit Sub
                           ' A company without a code is refused with the company's empty-code message (it gave the customer's).
                           If TypeOf frm Is XtraFrmCompanyProfile Then Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                           For i = 0 To fields.Length - 1 Step 2
                               Member(Of Control)(frm, fields(i)).Text = fields(i + 1)
                           Next
                           Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                           If TypeOf frm Is XtraFrmCompanyProfile AndAlso frm.Visible Then frm.Close()
                       End Sub, messages)
            Dim id = Common.getCompanyID(session.Db, "New Co")
            Assert.True(1 = CInt(session.Scalar("SELECT COUNT(*) FROM [User] WHERE UserID = 'boss' AND CompanyID = @p0", id)), String.Join(" | ", messages))
            Dim said = messages.Where(Function(m) m <> "XtrafrmProgress").ToList()
            Assert.Equal("Msg_COMPANY_CODE_CANNOT_EMPTY", said(said.IndexOf("XtraFrmCompanyProfile") + 1))
            Assert.Contains(id, CType(Member(Of DevExpress.XtraGrid.GridControl)(viewer, "GridCtrlData").DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CInt(r("ID"))))
        End Using
    End Sub

    ' A new user's password is saved trimmed, so its six-character minimum counts it trimmed:
    ' "abc" typed with spaces after it is refused and no user is written.
    <Fact>
    Public Sub NewUserPasswordShortOnceTrimmedIsRefused()
        Using session = ProgramSession.Start()
            Dim messages As New List(Of String)
            WhileModal(Sub() ClsAddNewUser.AddUserToGroupOnFly(Globals.g_CompanyID),
                       Sub(frm)
                           If Not TypeOf frm Is ClsAddNewUser Then Exit Sub
                           Member(Of Control)(frm, "txtUserId").Text = "kid"
                           Member(Of Control)(frm, "txtPassword").Text = "abc   "
                           Member(Of Control)(frm, "txtRetypePassword").Text = "abc   "
                           Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                           If frm.Visible Then frm.Close()
                       End Sub, messages)
            Assert.Equal({"ClsAddNewUser", "Msg_SET_USER_PASS_LENGTH_NOT_OK"}, messages)
            Assert.Equal(0, CInt(session.Scalar("SELECT COUNT(*) FROM [User] WHERE UserID = 'kid'")))
        End Using
    End Sub

    ' The resource centre's company-profile node opens the current company's profile; an emptied
    ' name is refused, the changed fields and a new logo are saved to tblCompany (the old logo's tblImage
    ' row removed) and the profile opened again shows them (the load shows the logo when Note, its id, is set).
    <Fact>
    Public Sub CompanyProfileIsEditedSavedAndReadBack()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            Dim messages As New List(Of String)
            Dim seen As New List(Of String)
            Dim oldLogo = session.Scalar("INSERT INTO tblImage (ImgData) VALUES (@p0); SELECT CAST(SCOPE_IDENTITY() AS bigint)", clsPublic.ConvertImageToByteArray(New Drawing.Bitmap(2, 2)))
            session.Execute("UPDATE tblCompany SET btImag = @p0 WHERE intCompanyID = @p1", oldLogo, Globals.g_CompanyID)
            For Each change In {True, False}
                WhileModal(Sub() main.CallSettingsScreen("String_FrmMain_tvRC_ndSYS_nd19_Text"),
                           Sub(frm)
                               If Not TypeOf frm Is XtraFrmCompanyProfile Then Exit Sub
                               Dim field = Function(name As String) Member(Of Control)(frm, name)
                               seen.Add(String.Join("|", {"txtcompanyCode", "txtcompanyName", "txtCity", "txtPhoneStart", "txtPhoneNo"}.Select(Function(n) field(n).Text)) & "|" & (Member(Of DevExpress.XtraEditors.PictureEdit)(frm, "PicLogo").Image IsNot Nothing).ToString())
                               Dim save = Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave")
                               If change Then
                                   field("txtcompanyName").Text = "" : save.PerformClick()
                                   field("txtcompanyName").Text = "Test Company Sdn Bhd" : field("txtCity").Text = "Ipoh"
                                   field("txtPhoneStart").Text = "05" : field("txtPhoneNo").Text = "2541234"
                                   Member(Of DevExpress.XtraEditors.PictureEdit)(frm, "PicLogo").Image = New Drawing.Bitmap(4, 4)
                               End If
                               Member(Of DevExpress.XtraEditors.SimpleButton)(frm, If(change, "cmdSave", "cmdClose")).PerformClick()
                           End Sub, messages)
            Next
            Assert.Equal({"TC|Test Company||||True", "TC|Test Company Sdn Bhd|Ipoh|05|2541234|True"}, seen) ' the logo is shown again
            Assert.Equal({0, 1}, {CInt(session.Scalar("SELECT COUNT(*) FROM tblImage WHERE ImgID = @p0", oldLogo)), CInt(session.Scalar("SELECT COUNT(*) FROM tblImage"))})
            ' The wait window (XtrafrmProgress) is seen or not, by timing.
            Assert.Equal({"XtraFrmCompanyProfile", "Msg_COMPANY_NAME_CANNOT_EMPTY", "Msg_COMPANY_ADD_COMPANY_OK_UPDATE", "XtraFrmCompanyProfile"}, messages.Where(Function(m) m <> "XtrafrmProgress").ToArray())
        End Using
    End Sub

End Class
