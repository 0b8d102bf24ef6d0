Imports System.Data
Imports System.Data.SqlClient
Imports System.Reflection
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' Alerts and labels: in a logged-in session (company 1), each screen opened as the main
' window's entry opens it, filled, its buttons pressed, and the rows read back.
Public Class AlertsLabelsTests

    Private Shared Function Rows(server As SqlServerStandIn, sql As String) As DataTable
        Dim table As New DataTable
        Using da As New SqlDataAdapter(sql, server.ConnectionString())
            da.Fill(table)
        End Using
        Return table
    End Function

    Private Shared Sub Exec(server As SqlServerStandIn, sql As String)
        Using cn As New SqlConnection(server.ConnectionString()), cmd As New SqlCommand(sql, cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A control of the screen by its name.</summary>
    Private Shared Function Ctl(Of T As Control)(frm As Control, name As String) As T
        Dim found = frm.Controls.Find(name, True)
        If found.Length > 0 Then Return CType(found(0), T)
        Return CType(frm.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(frm), T)
    End Function

    ''' <summary>
    ''' Runs what the user does while each modal window it opens is answered: a screen of the
    ''' program by onScreen (once), a message or input box by typing the answer into its text box
    ''' and pressing reply. Returns the message and input boxes' texts.
    ''' </summary>
    Private Shared Function Answering(action As Action, Optional answer As String = Nothing,
                                      Optional reply As DialogResult = DialogResult.OK,
                                      Optional onScreen As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If Not f.Modal OrElse handled.Contains(f) OrElse Not f.IsHandleCreated Then Continue For
                        handled.Add(f)
                        If TypeOf f Is DevExpress.XtraEditors.XtraForm AndAlso onScreen IsNot Nothing Then
                            f.BeginInvoke(Sub() onScreen(f))
                            Continue For
                        End If
                        Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        seen.Add(f.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(f))))
                        Dim box = f.Controls.OfType(Of TextBox).FirstOrDefault()
                        If box IsNot Nothing AndAlso answer IsNot Nothing Then box.Text = answer
                        f.DialogResult = reply
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return seen
    End Function

    ' The alert settings are saved with the password encoded, read back on the next opening,
    ' and the test mail goes out through the SMTP server on screen.
    <Fact>
    Public Sub AlertSettingsAreSavedAndTheTestMailIsSent()
        Using session = ProgramSession.Start(), smtp As New SmtpStandIn()
            Dim server = session.Server
            Dim frm As New XtraFrmAlertConfiguration With {.FromScreen = "XtraFrmAlertModule"}
            frm.Show()
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(frm, "chkEnableAlertEmail").Checked = True
            Ctl(Of DevExpress.XtraEditors.TimeEdit)(frm, "updScanTime").Time = Today.AddHours(8.5)
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtSMTP").Text = "127.0.0.1"
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtPort").Text = smtp.Port.ToString
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtEmailAddress").Text = "alerts@example.test"
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtDisplayName").Text = "eStockCard"
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtEmailSubject").Text = "Stock alerts"
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtUserID").Text = "mailer"
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtPwd").Text = "SECRET42"
            Dim said = Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick())
            Assert.Equal(1, said.Count)

            Dim row = Rows(server, "SELECT * FROM tbleStockAlertOption WHERE intCompanyId = 1").Rows(0)
            Assert.Equal("127.0.0.1", row("strSMTPServer"))
            Assert.NotEqual("SECRET42", row("strPassword"))
            Assert.Equal("SECRET42", New clsEncode_Decode().Decode(CStr(row("strPassword"))))
            frm.Close()

            Dim again As New XtraFrmAlertConfiguration With {.FromScreen = "XtraFrmAlertModule"}
            again.Show()
            Assert.Equal("SECRET42", Ctl(Of DevExpress.XtraEditors.TextEdit)(again, "txtPwd").Text)
            Assert.Equal("Stock alerts", Ctl(Of DevExpress.XtraEditors.TextEdit)(again, "txtEmailSubject").Text)
            ' Saved again as shown, the scan time the time box took back keeps its time of day (the
            ' box holds a time with no date), which the alert service (004) reads.
            Assert.Single(Answering(Sub() Ctl(Of Button)(again, "cmdSave").PerformClick()))
            Assert.Equal(New TimeSpan(8, 30, 0), CDate(Rows(server, "SELECT dtmScanTime FROM tbleStockAlertOption").Rows(0)(0)).TimeOfDay)
            Answering(Sub() Ctl(Of Button)(again, "cmdSendTestMail").PerformClick(), "buyer@example.test")
            Dim mail = Assert.Single(smtp.Messages())
            Assert.Contains("buyer@example.test", mail)
            Assert.Contains("Subject: Stock alerts", mail)
            again.Close()
        End Using
    End Sub

    ' The alert viewer (the operations tree's alert entry) lists the week's messages while
    ' workstation alerts are on (the switch the alert settings save); Delete on the inventory tab copies the
    ' ticked one to the archive and deletes the live row, which drops out of the list (the UPDATE
    ' without SET that follows, clsAlertMsg.vb:392, fails). The shelf-life tab's Delete finds its tab by the
    ' caption the localizer gives it (String_TP_ShelfLife) and archives its ticked message likewise;
    ' so does the reservation tab's.
    <Fact>
    Public Sub AlertMessagesAreListedAndArchived()
        Using session = ProgramSession.Start()
            Dim server = session.Server
            Exec(server, "INSERT INTO tbleStockAlertOption (intCompanyId, bEnableMailSend, bEnableWkstnSend) VALUES (1, 0, 1)")
            Dim yesterday = Today.AddDays(-1).AddHours(9).ToString("yyyy-MM-dd HH:mm:ss")
            For Each code In {"A100", "B200"}
                Exec(server, "INSERT INTO alert_message_Inventory (create_date, last_update, alert_type, alert_company_id, alert_description, alert_kind, ref1, ref2, ref3, ref4, ref5) " &
                             "VALUES ('" & yesterday & "', '" & yesterday & "', 'LOWSTOCK', 1, 'Low stock', 'Inventory', '1', '" & code & "', '2.5', '10', '2')")
            Next
            For Each kind In {"ShelfLife", "Reserve"}
                Exec(server, "INSERT INTO alert_message_" & kind & " (create_date, last_update, alert_type, alert_company_id, alert_description, ref1, ref2) " &
                             "VALUES ('" & yesterday & "', '" & yesterday & "', 'ALERT', 1, 'Alert', '2', '" & kind & "')")
            Next
            Dim frm As New XtraFrmAlertMessageViewer
            Globals.g_DecimalPlace = 3 ' the quantity places, as the login reads decimalallowed
            frm.InitScreen()
            Globals.g_DecimalPlace = 2
            frm.Show()
            Dim grid = Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcInv")
            Dim shown = CType(grid.DataSource, DataView)
            Assert.Equal(2, shown.Count)
            Assert.Equal("2.500", CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).GetRowCellDisplayText(0, "current_qty"))
            shown.Cast(Of DataRowView).Single(Function(r) CStr(r("item_code")) = "A100")("fl_select") = True
            Dim said = Answering(Sub() Ctl(Of Button)(frm, "cmdDelete").PerformClick())
            Assert.Equal(1, said.Count)
            Assert.Equal("A100", Rows(server, "SELECT ref2 FROM alert_message_archive_Inventory").Rows.Cast(Of DataRow).Single()(0))
            ' The copy went through, so the archive goes on to the live row's UPDATE, stripped.
            Assert.Contains("UPDATE alert_message_Inventory", IO.File.ReadAllText(IO.Path.Combine(server.DataFolder, "unsupported.log")))
            Assert.Equal({"B200"}, CType(grid.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CStr(r("item_code"))).ToArray())
            For Each page In {({"XtraTabPage2", "gcShelfLife", "ShelfLife"}), ({"XtraTabPage3", "gcItemReserve", "Reserve"})}
                Ctl(Of DevExpress.XtraTab.XtraTabControl)(frm, "tc").SelectedTabPage = Ctl(Of DevExpress.XtraTab.XtraTabPage)(frm, page(0))
                CType(Ctl(Of DevExpress.XtraGrid.GridControl)(frm, page(1)).DataSource, DataView)(0)("fl_select") = True
                Assert.Equal(1, Answering(Sub() Ctl(Of Button)(frm, "cmdDelete").PerformClick()).Count)
                Assert.Equal(page(2), Rows(server, "SELECT ref2 FROM alert_message_archive_" & page(2)).Rows.Cast(Of DataRow).Single()(0))
            Next
            frm.Close()
            ' Deleted by its id, a message leaves the live table.
            Dim id = Rows(server, "SELECT alert_message_id FROM alert_message_Inventory WHERE ref2 = 'B200'").Rows(0)(0)
            Call New clsAlertMsg().DeleteAlertMessageInventory(Globals.g_DbConnection, New ArrayList From {id})
            Assert.Equal(0, Rows(server, "SELECT COUNT(*) FROM alert_message_Inventory WHERE ref2 = 'B200'").Rows(0)(0))
        End Using
    End Sub

    ' The operations tree's alert entry opens the viewer in a tab of the main window; its
    ' Close closes the tab.
    <Fact>
    Public Sub AlertViewerTabOpensAndCloses()
        Using session = ProgramSession.Start()
            Dim main = MasterDataJobsTests.LogIn(session)
            Dim host As New Form
            host.Controls.Add(CType(GetType(XtraFrmMain).GetProperty("XtraTabControlMain", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), Control))
            host.Show()
            main.CallOperationScreenByName("string_alert_event")
            Dim frm = MasterDataJobsTests.Member(Of XtraFrmAlertMessageViewer)(main, "frmOpAlerMsgViewer")
            Assert.True(frm.Visible)
            Ctl(Of Button)(frm, "cmdClose").PerformClick()
            Assert.Null(MasterDataJobsTests.Member(Of XtraFrmAlertMessageViewer)(main, "frmOpAlerMsgViewer"))
            Assert.Equal(0, CType(host.Controls(0), DevExpress.XtraTab.XtraTabControl).TabPages.Count)
            host.Dispose()
        End Using
    End Sub

    ' The alert settings, label summary and label reprint tabs close from the main
    ' window's tab close and from their own Close, and open again from their tree nodes.
    <Fact>
    Public Sub AlertSettingsAndLabelSummaryTabsOpenAgainAfterTheyAreClosed()
        Using session = ProgramSession.Start()
            Dim main = MasterDataJobsTests.LogIn(session)
            Dim tabs = CType(GetType(XtraFrmMain).GetProperty("XtraTabControlMain", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), DevExpress.XtraTab.XtraTabControl)
            Dim host As New Form
            host.Controls.Add(tabs)
            host.Show()
            main.RebuildNavigation() ' the trees as the window's Load builds them
            Dim util = MasterDataJobsTests.Member(Of TreeView)(main, "tvUtil")
            For Each screen In {New With {.Open = CType(Sub() main.CallSettingsScreen("String_FrmMain_tvRC_ndAlert_nd24_Text"), Action), .Field = "frmAlertConfiguration"},
                                New With {.Open = CType(Sub() GetType(XtraFrmMain).GetMethod("tvUtil_ClickNode", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {util.Nodes(1).Nodes(0)}), Action), .Field = "frmLabelSummary"},
                                New With {.Open = CType(Sub() GetType(XtraFrmMain).GetMethod("tvUtil_ClickNode", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {util.Nodes(4).Nodes(0)}), Action), .Field = "frmLabelReprint"}}
                For Each time In {1, 2}
                    screen.Open.Invoke()
                    Dim frm = MasterDataJobsTests.Member(Of Form)(main, screen.Field)
                    Assert.Same(frm.Parent, tabs.SelectedTabPage)
                    ' The second time each closes from its own Close button.
                    If time = 2 Then
                        Ctl(Of Button)(frm, "cmdClose").PerformClick()
                    Else
                        main.XtraTabControlMain_CloseButtonClick(tabs, EventArgs.Empty)
                    End If
                    Assert.True(frm.IsDisposed)
                    Assert.Equal(0, tabs.TabPages.Count)
                Next
            Next
            ' With every tab closed, the main window's Preview has nothing to preview.
            GetType(XtraFrmMain).GetMethod("XtraBtnPreview_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {MasterDataJobsTests.Member(Of Button)(main, "cmdPreview"), EventArgs.Empty})
            host.Dispose()
        End Using
    End Sub

    ' In the alert module (the utilities tree's alert node) an event is picked from the
    ' catalogue (and is offered no more); its limit and the users' addresses picked from the
    ' address book are saved for it.
    <Fact>
    Public Sub AlertEventIsPickedAndItsLimitAndRecipientsSaved()
        Using session = ProgramSession.Start()
            Dim server = session.Server
            Exec(server, "INSERT INTO [User] (UserID, RealName, CompanyID, AlertEmailAddress) VALUES ('buyer', 'Buyer', 1, 'buyer@example.test')")
            Dim frm As New XtraFrmAlertModule
            frm.InitScreen()
            frm.Show()
            Answering(Sub() Ctl(Of Button)(frm, "cmdAddAlert").PerformClick(),
                      onScreen:=Sub(picker)
                                    Ctl(Of DevExpress.XtraEditors.ImageListBoxControl)(picker, "lstEvents").SelectedIndex = 0
                                    Ctl(Of Button)(picker, "cmdMove").PerformClick()
                                    Ctl(Of Button)(picker, "cmdOk").PerformClick()
                                End Sub)
            Dim alert = Rows(server, "SELECT Alert_ID, EventCode FROM tbl_Alert WHERE Company_ID = 1").Rows.Cast(Of DataRow).Single()
            Assert.Equal("Item", alert("EventCode"))
            Dim grid = Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcAlertSum")
            Dim events = CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(1, events.RowCount)
            ' An event defined once is no longer offered.
            Dim offered = -1
            Answering(Sub() Ctl(Of Button)(frm, "cmdAddAlert").PerformClick(),
                      onScreen:=Sub(picker)
                                    offered = Ctl(Of DevExpress.XtraEditors.ImageListBoxControl)(picker, "lstEvents").Items.Count
                                    Ctl(Of Button)(picker, "cmdCancel").PerformClick()
                                End Sub)
            Assert.Equal(0, offered)
            ' An item ticked in the item search is listed for the focused event.
            Exec(server, "INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, intCompanyID) VALUES ('A100', 'Bolt', 1)")
            events.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
            events.FocusedRowHandle = 0
            ' The item is ticked in the item search as its list shows it (the search's inventory
            ' filter lists items by their type's group, Common.KeywordSearches.vb:174; this item has no type).
            Answering(Sub() Ctl(Of Button)(frm, "cmdAddItem").PerformClick(),
                      onScreen:=Sub(search)
                                    Dim list = Ctl(Of CheckedListBox)(search, "chklistItemCode")
                                    list.Items.Add("[All]", CheckState.Unchecked)
                                    list.Items.Add("A100", CheckState.Checked)
                                    Ctl(Of Button)(search, "cmdAccept").PerformClick()
                                End Sub)
            Assert.Equal(1, CType(Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcItemDetails").DataSource, DataView).Count)

            ' A limit that is not a number is reported and nothing is saved.
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtParameter").Text = "ten"
            Assert.Equal(1, Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick()).Count)
            Assert.Equal(0, Rows(server, "SELECT Parameter1 FROM tbl_AlertParameter").Rows.Count)
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtParameter").Text = "10"
            Answering(Sub() Ctl(Of Button)(frm, "cmdAddress").PerformClick(),
                      onScreen:=Sub(book) Ctl(Of Button)(book, "cmdOK").PerformClick())
            Dim said = Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick())
            Assert.Equal(1, said.Count)

            Dim id = CInt(alert("Alert_ID"))
            Assert.Equal(10.0, CDbl(Rows(server, "SELECT Parameter1 FROM tbl_AlertParameter WHERE Alert_ID = " & id).Rows(0)(0)))
            Dim link = Rows(server, "SELECT userid, email FROM tbl_AlertUserEmailLink WHERE Alert_ID = " & id).Rows.Cast(Of DataRow).Single()
            Assert.Equal("buyer", link("userid"))
            Assert.Equal("buyer@example.test", link("email"))
            Assert.Equal(1, Rows(server, "SELECT ItemCode FROM tbl_AlertItem WHERE ItemCode = 'A100' AND Item_ID > 0 AND Alert_ID = " & id).Rows.Count)
            ' Focused again, the event shows the item read back from the database.
            events.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
            events.FocusedRowHandle = 0
            Dim items = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcItemDetails").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal({"A100", "Bolt"}, {items.GetRowCellDisplayText(0, "item_code"), items.GetRowCellDisplayText(0, items.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).Single(Function(c) c.Name = "item_desc"))})
            ' and its recipient under the user and address columns.
            Dim recipients = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcAlertEmail").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal({"buyer", "buyer@example.test"}, recipients.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).Select(Function(c) recipients.GetRowCellDisplayText(0, c)).ToArray())
            ' Each layout's customization window opens centred on the screen.
            Ctl(Of Button)(frm, "cmdShowCustForm").PerformClick()
            Ctl(Of Button)(frm, "cmdShowCustFormDP").PerformClick()
            For Each lyc In {"lycMain", "lycSummary"}
                Assert.Equal(FormStartPosition.CenterScreen, Ctl(Of DevExpress.XtraLayout.LayoutControl)(frm, lyc).CustomizationForm.StartPosition)
                Ctl(Of DevExpress.XtraLayout.LayoutControl)(frm, lyc).HideCustomizationForm()
            Next
            ' The settings the Config button opens close from their own Close button.
            Dim closed As Boolean
            Answering(Sub() Ctl(Of Button)(frm, "cmdConfig").PerformClick(),
                      onScreen:=Sub(cfg)
                                    Ctl(Of Button)(cfg, "cmdClose").PerformClick()
                                    closed = Not cfg.Visible
                                    If Not closed Then cfg.DialogResult = DialogResult.Cancel
                                End Sub)
            Assert.True(closed)
            ' Saved, the module closes without asking.
            Assert.Empty(Answering(AddressOf frm.Close))
        End Using
    End Sub

    ' The alert module opened in its tab from the utilities tree shows each event's
    ' activation in its check column, where a click switches it; a recipient edited to an address
    ' already saved for the event is reported; Delete removes the ticked event with its rows, and Close asks
    ' before it drops a parameter typed but not saved.
    <Fact>
    Public Sub AlertEventIsDeletedAndTheModuleTabClosed()
        Using session = ProgramSession.Start()
            Dim server = session.Server
            Dim main = MasterDataJobsTests.LogIn(session)
            Dim host As New Form
            host.Controls.Add(CType(GetType(XtraFrmMain).GetProperty("XtraTabControlMain", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), Control))
            host.Show()
            Exec(server, "INSERT INTO tbl_Alert (Activate, EventCode, EventName, CreatorUserID, Status_ID, Company_ID) VALUES (1, 'Item', 'Item stock', 'admin', 1, 1)")
            Exec(server, "INSERT INTO tbl_AlertParameter (Alert_ID, Parameter1, Status_ID, Company_ID) VALUES (1, 5, 1, 1)")
            Exec(server, "INSERT INTO tbl_AlertUserEmailLink (Alert_ID, userid, email, Status_ID, Company_ID) VALUES (1, 'buyer', 'buyer@example.test', 1, 1)")
            main.CallSettingsScreen("String_FrmMain_tvRC_ndAlert_nd16_Text")
            Dim frm = MasterDataJobsTests.Member(Of XtraFrmAlertModule)(main, "frmAlertModule")
            Dim events = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcAlertSum").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.True(CBool(events.GetRowCellValue(0, events.Columns(0))))
            ' A click on the check cell switches the event off at once.
            Dim cells = Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcAlertSum").Controls.OfType(Of DataGridView)().Single()
            GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cells, {New DataGridViewCellEventArgs(0, 0)})
            Assert.False(CBool(Rows(server, "SELECT Activate FROM tbl_Alert").Rows(0)(0)))
            Assert.Equal("5", Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtParameter").Text)
            Dim mails = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcAlertEmail").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            mails.FocusedRowHandle = 0
            mails.SetRowCellValue(0, "EMAIL", "buyer@example.test")
            Assert.Equal(1, Answering(Sub() mails.UpdateCurrentRow()).Count)
            Answering(Sub() Ctl(Of Button)(frm, "cmdDeleteEvent").PerformClick(), reply:=DialogResult.Yes)
            Assert.Equal(0, Rows(server, "SELECT COUNT(*) FROM tbl_Alert WHERE Company_ID = 1").Rows(0)(0))
            Assert.Equal(0, Rows(server, "SELECT COUNT(*) FROM tbl_AlertParameter").Rows(0)(0))
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtParameter").Text = "7"
            Assert.Equal(1, Answering(Sub() Ctl(Of Button)(frm, "cmdClose").PerformClick(), reply:=DialogResult.No).Count)
            Assert.Null(MasterDataJobsTests.Member(Of XtraFrmAlertModule)(main, "frmAlertModule"))
            host.Dispose()
        End Using
    End Sub

    ''' <summary>A label designed for an operation and assigned to it, as the designer and the summary save them.</summary>
    Private Shared Sub SeedLabel(server As SqlServerStandIn, operation As String)
        Exec(server, "INSERT INTO CPLABELLIBRARYFORMAT (intLabelID, intPosX, intPosY, intFontSize, intPaperWidth, intPaperHeight, intCharLimit, strOrientation, " &
                     "intPictureOid, strFreeText, bPrintbarCode, strName, strFontType, strLabelType, intCompanyID, strPrinterName, strPrintFuncType, lngLabelOID, " &
                     "strPaperSource, strPaperOrientation, strPrintItemType) VALUES (1, 10, 10, 10, 200, 100, 20, 'Horizontal', 0, '', 1, 'STOCKLBL', 'Arial', " &
                     "'TEXTBOX', 1, '', '" & operation & "', 0, '', 'PORTRAIT', 'LABELCODE')")
        Exec(server, "INSERT INTO CPLABELLIBRARY (strLabelName, intCompanyID, intStatus, strOperation) VALUES ('STOCKLBL', 1, 1, '" & operation & "')")
    End Sub

    ' The label reprint (the utilities tree's reprint node), by item, lists the stock on hand at
    ' the location picked, ticked, and Print lays out the label assigned to the reprint for each ticked row; its
    ' serial search lists the serials on hand.
    <Fact>
    Public Sub StockLabelsAreListedAndReprinted()
        Using session = ProgramSession.Start()
            Dim server = session.Server
            SeedLabel(server, "ITEMREPRINT")
            Exec(server, "INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (1, 'A100', 'PCS', 'R1', 5, 'SN1', 0)")
            Exec(server, "INSERT INTO nDownLoad_Location (strLocationCode, strLocationDesc, intStatus) VALUES ('R1', 'Rack one', 1)")
            Dim frm As New XtraFrmLabelReprint
            frm.Show()
            ' The location and serial boxes list the locations and the serials on hand after a blank row.
            Dim places = CType(Ctl(Of DevExpress.XtraEditors.GridLookUpEdit)(frm, "glkLocation").Properties.DataSource, DataTable)
            Assert.Equal({"", "R1"}, places.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Code"))).ToArray())
            Dim serials = CType(Ctl(Of DevExpress.XtraEditors.GridLookUpEdit)(frm, "glkSerial").Properties.DataSource, DataTable)
            Assert.Equal({"", "SN1"}, serials.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SN"))).ToArray())
            ' By item: the items' stock at the location picked in the one lookup this mode leaves open.
            Ctl(Of DevExpress.XtraEditors.RadioGroup)(frm, "rdPrint").EditValue = "Item"
            Assert.False(Ctl(Of Control)(frm, "glkItem").Enabled)
            Dim pick = Ctl(Of Control)(frm, "glkLocation")
            CType(pick, DevExpress.XtraEditors.BaseEdit).EditValue = "R1"
            GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pick, {EventArgs.Empty})
            Ctl(Of Button)(frm, "cmdSearch").PerformClick()
            Dim stock = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcStockInfo").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(1, stock.RowCount)
            Assert.Equal("SN1", stock.GetRowCellValue(0, "LabelCode"))
            Dim printed = Assert.Single(Answering(Sub() Ctl(Of Button)(frm, "cmdPrint").PerformClick()))
            Assert.True(CBool(stock.GetRowCellValue(0, "Select")))
            Assert.EndsWith(": " & CStr(GetType(XtraFrmMain).Assembly.GetType("Chronos.EStockCard.My.Resources.Resources").GetProperty("Msg_TOOLS_PRINTER_NOT_FOUND", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)), printed)
            ' What Print sends for the ticked row: the label assigned to the operation is found and
            ' laid out; the host has no printer installed.
            Dim info As New clsPrintLabelInfo With {.intCompanyID = 1, .strOperation = "ITEMREPRINT"}
            info.PrintValue = New Collections.Specialized.NameValueCollection From {{"LABELCODE", "SN1"}}
            Globals.g_DbConnection.OpenDB()
            Assert.Equal(clsLabelPrintingEngine.PrintStatus.PrinterNotFound, New clsLabelPrintingEngine().PrintLabelByName(Globals.g_DbConnection, info))
            Assert.Equal("LABELCODE", info.LabelFormat.Tables(0).Rows(0)("strLabelText"))
            Globals.g_DbConnection.CloseDB()
            ' By location: the stock-out search keeps only stock at locations LocationBalQtyLimit lists,
            ' which its one writer leaves out (clsOUT.vb:463-468 vs 1130): nothing is found and the grid
            ' keeps the item's list.
            Exec(server, "INSERT INTO company (company_name) VALUES ('Main Co')")
            Ctl(Of DevExpress.XtraEditors.RadioGroup)(frm, "rdPrint").EditValue = "Location"
            Dim listedBefore = Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcStockInfo").DataSource
            Ctl(Of Button)(frm, "cmdSearch").PerformClick()
            Assert.Same(listedBefore, Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gcStockInfo").DataSource)
            ' The serial search lists each serial with its item, and the ticked one fills the serial box.
            Dim listed As String() = Nothing
            Answering(Sub() Ctl(Of Button)(frm, "cmdMultiSerialNo").PerformClick(),
                      onScreen:=Sub(search)
                                    Ctl(Of Control)(search, "txtKeyword").Text = "SN"
                                    search.GetType().GetMethod("doSearch", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(search, Nothing)
                                    Dim found = Ctl(Of CheckedListBox)(search, "chklist")
                                    listed = found.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()
                                    found.SetItemChecked(0, False)
                                    found.SetItemChecked(1, True)
                                    Ctl(Of Button)(search, "cmdAccept").PerformClick()
                                End Sub)
            Assert.Equal("SN1 | A100", listed(1))
            Assert.Equal("SN1", Ctl(Of DevExpress.XtraEditors.GridLookUpEdit)(frm, "glkSerial").Properties.NullText)
            ' By item with two locations, as the multi-select button hands them on (its picker's Load
            ' stops here at the location map no drawing fills, XtraFrmSearchLocation.vb:340): the stock at both.
            Exec(server, "INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (1, 'A100', 'PCS', 'R2', 3, 'SN2', 0)")
            Ctl(Of DevExpress.XtraEditors.RadioGroup)(frm, "rdPrint").EditValue = "Item"
            frm.GetType().GetField("strLocationFilter", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, "R1','R2")
            Ctl(Of Button)(frm, "cmdSearch").PerformClick()
            Assert.Equal({"SN1", "SN2"}, Enumerable.Range(0, stock.RowCount).Select(Function(i) CStr(stock.GetRowCellValue(i, "LabelCode"))).OrderBy(Function(c) c).ToArray())
            frm.Close()
        End Using
    End Sub

    ' The label designer (the navigation bar's entry) opens with the operations a label can be
    ' designed for; a text field dragged from the tool box takes the print item, text, font and
    ' orientation set in the editors. The save then asks for a printer picked from the installed
    ' ones: this host has none (XtraFrmLabelDesigner.LoadLookups.vb:142), so nothing is saved; with a printer
    ' and paper named as if picked, the field is saved under its print item, which the printing
    ' engine looks its value up by; Clear after the save starts a new label.
    <Fact>
    Public Sub LabelFieldIsDesignedAndTheSaveAsksForAPrinter()
        Using session = ProgramSession.Start()
            Dim server = session.Server
            Dim frm As New XtraFrmLabelDesigner With {.TableMode = "New"}
            frm.Show()
            Dim validated = GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim operation = Ctl(Of DevExpress.XtraEditors.LookUpEdit)(frm, "OperationLookupEdit")
            Assert.Equal({"STORAGEIN", "OUT", "Location", "SO", "LOCATIONREPRINT", "ITEMREPRINT", "STOCKTAKE", "STOCKRESERVE"}, CType(operation.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Operation"))))
            operation.EditValue = "ITEMREPRINT"
            validated.Invoke(operation, {EventArgs.Empty})
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtLabelName").Text = "STOCKLBL"
            Dim canvas = Ctl(Of Chronos.CPM.Controls.PCanvas)(frm, "PCanvasLabel")
            Dim dragged As New DataObject(GetType(Chronos.CPM.Controls.PTextBox).FullName, Ctl(Of Chronos.CPM.Controls.PTextBox)(frm, "PTextBox1"))
            Dim at = canvas.PointToScreen(New Drawing.Point(20, 30))
            GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(canvas, {New DragEventArgs(dragged, 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.Copy)})
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(frm, "PrintItemLookupEdit").EditValue = "Free Text"
            Dim memo = Ctl(Of Control)(frm, "MemoFreeText")
            memo.Text = "STOCK"
            validated.Invoke(memo, {EventArgs.Empty})
            Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(frm, "FontType").EditValue = "Arial"
            Dim orientation = Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(frm, "cmbOrientation")
            orientation.EditValue = "Landscape"
            validated.Invoke(orientation, {EventArgs.Empty})
            Dim field = Assert.Single(canvas.TextBoxes.Cast(Of Chronos.CPM.Controls.PTextBox))
            Assert.Equal("STOCK", field.Text)
            Assert.Equal("Arial", field.GetStringProperty(Chronos.CPM.Controls.PTextBox.KEY_FONTNAME))
            Assert.Equal("Landscape", field.GetStringProperty(Chronos.CPM.Controls.PTextBox.KEY_ORIENTATION))
            Assert.Equal(0, Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(frm, "cmbPrinter").Properties.Items.Count)
            Assert.Equal(1, Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick()).Count)
            Assert.Equal(0, Rows(server, "SELECT COUNT(*) FROM CPLABELLIBRARYFORMAT").Rows(0)(0))
            Dim size = Ctl(Of Control)(frm, "txtFontSize")
            size.Text = "10"
            validated.Invoke(size, {EventArgs.Empty})
            validated.Invoke(Ctl(Of Control)(frm, "NMCharLength"), {EventArgs.Empty})
            ' The paper orientation is picked in its box, entered while still empty.
            Dim entered = GetType(Control).GetMethod("OnEnter", BindingFlags.NonPublic Or BindingFlags.Instance)
            entered.Invoke(Ctl(Of Control)(frm, "cmbPaperOrientation"), {EventArgs.Empty})
            Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(frm, "cmbPrinter").EditValue = "P1"
            Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(frm, "cmbPrinterPaper").EditValue = "A4"
            Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(frm, "cmbPaperOrientation").EditValue = "Landscape"
            validated.Invoke(Ctl(Of Control)(frm, "cmbPaperOrientation"), {EventArgs.Empty})
            Assert.Single(Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick()))
            Assert.Equal("Free Text", Rows(server, "SELECT strPrintItemType FROM CPLABELLIBRARYFORMAT").Rows(0)(0))
            ' Cleared after the save, the next label is added under an id of its own and the last
            ' one's saved layout stays.
            Ctl(Of Button)(frm, "cmdClear").PerformClick()
            Ctl(Of DevExpress.XtraEditors.TextEdit)(frm, "txtLabelName").Text = "SECOND"
            Assert.Single(Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick()))
            Dim labels = Rows(server, "SELECT intLabelID, lngLabelOID FROM CPLABELLIBRARYFORMAT ORDER BY strName DESC").Rows
            Assert.NotEqual(labels(0)(0), labels(1)(0))
            Assert.Equal(1, Rows(server, "SELECT COUNT(*) FROM tblBlob WHERE BlobID = " & CStr(labels(0)(1))).Rows(0)(0))
            ' A field added to the saved label with no orientation set stops the next save before the
            ' label's stored layout is replaced: the layout it has stays.
            Dim layout = Rows(server, "SELECT lngLabelOID FROM CPLABELLIBRARYFORMAT WHERE strName = 'SECOND'").Rows(0)(0)
            at = canvas.PointToScreen(New Drawing.Point(20, 80))
            GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(canvas, {New DragEventArgs(dragged, 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.Copy)})
            Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(frm, "FontType").EditValue = "Courier New"
            validated.Invoke(size, {EventArgs.Empty})
            validated.Invoke(Ctl(Of Control)(frm, "NMCharLength"), {EventArgs.Empty})
            Assert.Single(Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick()))
            Assert.Equal(1, Rows(server, "SELECT COUNT(*) FROM tblBlob WHERE BlobID = " & CStr(layout)).Rows(0)(0))
            ' Closed, the printer and paper boxes would read the named printer from the host.
            frm.Dispose()
        End Using
    End Sub

    ' The label summary (the utilities tree's label node: StartInitScreen) lists the company's
    ' designed labels and, on the right, each label under the operation it prints for; ">>" on a
    ' label links it to that operation and Save writes the link, which the printing engine then
    ' finds for the operation, and "<<" with Save drops it again; Modify opens the designer on the selected label. With no label yet, the screen builds its own empty operations list
    ' and "<<" asks for a highlighted row.
    <Fact>
    Public Sub LabelSummaryLinksTheLabelToItsOperation()
        Using session = ProgramSession.Start()
            Dim server = session.Server
            Dim frm As New XtraFrmLabelSummary
            frm.StartInitScreen()
            frm.Show()
            Dim operations = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "gridctrloperationLabel").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(0, operations.RowCount)
            Assert.NotNull(operations.Columns("OPERATION"))
            Assert.False(Ctl(Of Button)(frm, "cmdEditLabel").Enabled)
            Assert.Equal(1, Answering(Sub() Ctl(Of Button)(frm, "cmdRemovePrintingLabel").PerformClick()).Count)
            ' Save with nothing pending gives the pointer back.
            Ctl(Of Button)(frm, "cmdSave").PerformClick()
            Assert.Equal(Cursors.Default, frm.Cursor)
            frm.Dispose()

            SeedLabel(server, "ITEMREPRINT")
            Exec(server, "DELETE FROM CPLABELLIBRARY")
            Dim again As New XtraFrmLabelSummary
            again.StartInitScreen()
            again.Show()
            Dim library = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(again, "GridCtrlActiveLabel").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal("STOCKLBL", library.GetRowCellValue(0, "LABEL_NAME"))
            Assert.Equal("ITEMREPRINT", library.GetRowCellValue(0, "DISPLAY_NAME"))
            operations = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(again, "gridctrloperationLabel").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal("ITEMREPRINT", operations.GetRowCellValue(0, "OPERATION"))
            Assert.Equal("STOCKLBL", operations.GetRowCellValue(0, "LABEL_NAME"))
            ' Modify opens the designer on the label selected in the list: its own operation picked
            ' again is no change, a name changed there is a change the designer's close asks about.
            library.SelectRow(0)
            Dim renamed, sameOperation As Boolean
            Dim asked = Answering(Sub() Ctl(Of Button)(again, "cmdEditLabel").PerformClick(), reply:=DialogResult.No,
                                  onScreen:=Sub(designer)
                                                Dim operation = Ctl(Of DevExpress.XtraEditors.LookUpEdit)(designer, "OperationLookupEdit")
                                                operation.EditValue = "ITEMREPRINT"
                                                GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(operation, {EventArgs.Empty})
                                                sameOperation = MasterDataJobsTests.Member(Of Boolean)(designer, "bDirtyRecord")
                                                Dim name = Ctl(Of Control)(designer, "txtLabelName")
                                                name.Text = "OTHERLBL"
                                                GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(name, {EventArgs.Empty})
                                                renamed = MasterDataJobsTests.Member(Of Boolean)(designer, "bDirtyRecord")
                                                designer.Close()
                                            End Sub)
            Assert.False(sameOperation)
            Assert.True(renamed)
            Assert.Single(asked)
            ' Preview finds the selected label's layout for its operation; the host has no printer.
            Assert.Single(Answering(Sub() Ctl(Of Button)(again, "cmdPreviewLbl").PerformClick()))
            library.FocusedRowHandle = 0
            Ctl(Of Button)(again, "cmdAssignLabel").PerformClick()
            Dim said = Answering(Sub() Ctl(Of Button)(again, "cmdSave").PerformClick())
            Assert.Equal(1, said.Count)
            Dim link = Rows(server, "SELECT strLabelName, strOperation FROM CPLABELLIBRARY").Rows.Cast(Of DataRow).Single()
            Assert.Equal("ITEMREPRINT", link("strOperation"))
            Assert.Equal(CStr(Rows(server, "SELECT intLabelID FROM CPLABELLIBRARYMaster").Rows(0)(0)), link("strLabelName"))
            Dim info As New clsPrintLabelInfo With {.intCompanyID = 1, .strOperation = "ITEMREPRINT"}
            info.PrintValue = New Collections.Specialized.NameValueCollection From {{"LABELCODE", "SN1"}}
            Globals.g_DbConnection.OpenDB()
            Assert.Equal(clsLabelPrintingEngine.PrintStatus.PrinterNotFound, New clsLabelPrintingEngine().PrintLabelByName(Globals.g_DbConnection, info))
            Globals.g_DbConnection.CloseDB()
            ' "<<" on the operation's row unlinks the label; Save drops the link and keeps the label.
            operations.FocusedRowHandle = 0
            operations.SelectRow(0)
            Ctl(Of Button)(again, "cmdRemovePrintingLabel").PerformClick()
            Assert.Single(Answering(Sub() Ctl(Of Button)(again, "cmdSave").PerformClick()))
            Assert.Equal(0, Rows(server, "SELECT COUNT(*) FROM CPLABELLIBRARY").Rows(0)(0))
            Assert.Equal(1, Rows(server, "SELECT COUNT(*) FROM CPLABELLIBRARYMaster").Rows(0)(0))
            again.Dispose()
        End Using
    End Sub

    ' A label still linked to an operation is deleted from the summary (here the
    ' navigation bar's label listing) only after the user agrees to unlink it; Save then removes
    ' it from the library and the link.
    <Fact>
    Public Sub LabelInUseIsDeletedFromTheLibraryOnceUnlinked()
        Using session = ProgramSession.Start()
            Dim server = session.Server
            SeedLabel(server, "ITEMREPRINT")
            Dim main = MasterDataJobsTests.LogIn(session)
            Dim item = MasterDataJobsTests.Member(Of DevExpress.XtraNavBar.NavBarItem)(main, "NvLabelListing")
            Dim link = If(item.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(item))
            link.PerformClick()
            Dim frm = MasterDataJobsTests.Member(Of XtraFrmLabelSummary)(main, "frmLabelListing")
            CType(Ctl(Of DevExpress.XtraGrid.GridControl)(frm, "GridCtrlActiveLabel").MainView, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 0
            Assert.Equal(1, Answering(Sub() Ctl(Of Button)(frm, "cmdRemoveLabel").PerformClick(), reply:=DialogResult.Yes).Count)
            Assert.Equal(1, Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick()).Count)
            Assert.Equal(0, Rows(server, "SELECT COUNT(*) FROM CPLABELLIBRARYMaster").Rows(0)(0))
            Assert.Equal(0, Rows(server, "SELECT COUNT(*) FROM CPLABELLIBRARY").Rows(0)(0))
            frm.Dispose()
        End Using
    End Sub

    ' With e-mail alerts on, a blank mail server stops the save; with workstation
    ' alerts off, the viewer lists nothing.
    <Fact>
    Public Sub BlankMailServerIsRefusedAndSwitchedOffViewerListsNothing()
        Using session = ProgramSession.Start()
            Dim server = session.Server
            Dim frm As New XtraFrmAlertConfiguration With {.FromScreen = "XtraFrmAlertModule"}
            frm.Show()
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(frm, "chkEnableAlertEmail").Checked = True
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(frm, "chkEnableWorkstation").Checked = False
            Ctl(Of DevExpress.XtraEditors.TimeEdit)(frm, "updScanTime").Time = Today.AddHours(8)
            Assert.Equal(1, Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick()).Count)
            Assert.Equal(0, Rows(server, "SELECT COUNT(*) FROM tbleStockAlertOption").Rows(0)(0))
            ' Workstation alerts alone need no mail server: the saved switch stays.
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(frm, "chkEnableAlertEmail").Checked = False
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(frm, "chkEnableWorkstation").Checked = True
            Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick())
            Assert.Equal(1, CInt(Rows(server, "SELECT COUNT(*) FROM tbleStockAlertOption WHERE bEnableWkstnSend = 1").Rows(0)(0)))
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(frm, "chkEnableWorkstation").Checked = False
            Ctl(Of DevExpress.XtraEditors.CheckEdit)(frm, "chkEnableAlertEmail").Checked = False
            Answering(Sub() Ctl(Of Button)(frm, "cmdSave").PerformClick())
            frm.Close()

            Exec(server, "INSERT INTO alert_message_Inventory (create_date, last_update, alert_type, alert_company_id, ref1, ref2) VALUES ('" &
                         Today.AddDays(-1).ToString("yyyy-MM-dd") & "', '" & Today.AddDays(-1).ToString("yyyy-MM-dd") & "', 'Item', 1, '1', 'A100')")
            Dim viewer As New XtraFrmAlertMessageViewer
            viewer.InitScreen()
            viewer.Show()
            Assert.Null(Ctl(Of DevExpress.XtraGrid.GridControl)(viewer, "gcInv").DataSource)
            ' Delete, confirmed, with nothing listed archives nothing.
            Answering(Sub() Ctl(Of Button)(viewer, "cmdDelete").PerformClick())
            viewer.Close()
        End Using
    End Sub

End Class
