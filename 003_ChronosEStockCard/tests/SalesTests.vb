Imports System.Data
Imports System.IO
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' Sales documents: each opens in a tab of the main window through its CallSales*ToTabPage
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
        ''' <summary>Answers a dialog other than a message box (True: answered); others are cancelled, their type kept.</summary>
        Public OnDialog As Func(Of Form, Boolean)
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
                ElseIf f.Modal AndAlso Not (OnDialog IsNot Nothing AndAlso OnDialog(f)) Then
                    Messages.Add(f.GetType().Name)
                    f.DialogResult = DialogResult.Cancel
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Closer.Stop()
            Main.Dispose()
            Program.Dispose()
        End Sub
    End Class

    Private Shared Function Descendants(owner As Control) As IEnumerable(Of Control)
        Return owner.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ''' <summary>Clicks a control of a screen that is not shown (PerformClick needs a shown, enabled button).</summary>
    Private Shared Sub Click(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Presses the screen's Print with a template of the report's layout stored under the name given, choosing it
    ''' in the template choice and cancelling the preview; returns each window shown (its type and texts).</summary>
    Private Shared Function PrintWith(s As Session, screen As Control, document As String, type As String, report As DevExpress.XtraReports.UI.XtraReport) As List(Of String)
        Dim layout As New IO.MemoryStream
        report.SaveLayout(layout)
        s.Program.Execute("INSERT INTO report (document, type, layout) VALUES (@p0, @p1, @p2)", document, type, layout.ToArray())
        Dim shown As New List(Of String)
        s.OnDialog = Function(f)
                         shown.Add(f.GetType().Name & ": " & String.Join("|", Descendants(f).Select(Function(c) c.Text)))
                         If TypeOf f Is XtraFrmDocSelector Then
                             Descendants(f).OfType(Of RadioButton).Single(Function(r) r.Text = document).Checked = True
                             Click(Descendants(f).OfType(Of Button).Single(Function(r) r.Text = "Ok"))
                         Else
                             f.DialogResult = DialogResult.Cancel
                         End If
                         Return True
                     End Function
        Click(screen.Controls.Find("cmdPrint", True).Single())
        Return shown
    End Function

    ''' <summary>Presses the mouse on the first row of a screen's list panel, given these rows (the grid raises its MouseDown).</summary>
    Private Shared Sub PressFirstRow(screen As Control, rows As DataTable)
        Dim grid = CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl)
        Dim shown = grid.DataSource
        grid.DataSource = rows
        Try
            Dim inner = Descendants(grid).OfType(Of DataGridView).Single()
            Dim cell = inner.GetCellDisplayRectangle(0, 0, False)
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, inner.Left + cell.X + 2, inner.Top + cell.Y + 2, 0)})
        Finally
            grid.DataSource = shown
        End Try
    End Sub

    ''' <summary>Sets a tab's reserve number boxes 11-14 to their numbers and builds the revision its Save builds
    ''' (ConstructValueForMasterRev); returns the built reserve numbers 13 and 14.</summary>
    Private Shared Function ReserveNumbersBuilt(screen As Control) As Double()
        For Each n In {11, 12, 13, 14}
            CType(screen.Controls.Find("spnReserveCol" & n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = n
        Next
        Dim build = screen.GetType().GetMethod("ConstructValueForMasterRev", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim args = build.GetParameters().Select(Function(p) If(p.ParameterType.IsByRef, Activator.CreateInstance(p.ParameterType.GetElementType()), CObj(1.0))).ToArray()
        build.Invoke(screen, args)
        Return {"dblReservecol13", "dblReservecol14"}.Select(Function(f) CDbl(args(0).GetType().GetField(f).GetValue(args(0)))).ToArray()
    End Function

    ''' <summary>Sets a tab's reserve date 9 and numbers 13 and 14 and clears them as its Clear does
    ''' (ClearReserveColValue); returns what the three boxes then show.</summary>
    Private Shared Function ReserveBoxesCleared(screen As Control) As String()
        Dim boxes = {"dtpReserveCol9", "spnReserveCol13", "spnReserveCol14"}.Select(Function(n) CType(screen.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit)).ToArray()
        boxes(0).EditValue = Today : boxes(1).EditValue = 13 : boxes(2).EditValue = 14
        screen.GetType().GetMethod("ClearReserveColValue", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, Nothing)
        Return boxes.Select(Function(x) x.Text).ToArray()
    End Function

    ''' <summary>Loads a header row into a tab as its load does (PopulateTxnMasterData): a column for each name the
    ''' given type holds, with the transaction date and reserve dates 9 and 10 under the names given; returns what
    ''' the tab's transaction date and reserve date 9 and 10 boxes then show.</summary>
    Private Shared Function HeaderDatesShown(screen As Control, names As Type, txnDate As String, reserve9 As String, reserve10 As String) As Date()
        Dim dated As New DataTable
        For Each c In names.GetFields().Select(Function(f) CStr(f.GetValue(Nothing))).Distinct(StringComparer.OrdinalIgnoreCase)
            dated.Columns.Add(c, GetType(Object))
        Next
        dated.Rows.Add()(txnDate) = New Date(2026, 3, 1) : dated.Rows(0)(reserve9) = New Date(2026, 1, 15) : dated.Rows(0)(reserve10) = New Date(2026, 1, 16)
        Dim datedSet As New DataSet : datedSet.Tables.Add(dated)
        screen.GetType().GetMethod("PopulateTxnMasterData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {datedSet})
        Return {"dtTxnDate", "dtpReserveCol9", "dtpReserveCol10"}.Select(Function(n) CDate(CType(screen.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue)).ToArray()
    End Function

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
            ' Picking, sales return, cash sale, invoice and delivery order loads build their list panels (the
            ' columns they caption). Picking and cash sale stop clearing the document: the blank
            ' header row takes a column its scheme lacks (DocNo, the quotation scheme's strItemCode). The
            ' return's blank header row takes its TxnID and AdjustedPrice (its scheme lacked them) and its
            ' grid's column lists are created; formatting its line grid then stops at a return code
            ' column ("ReturnCodeColumn", with POS and outlet columns of another design) that neither its
            ' line scheme nor its grid has (XtraFrmSalesReturn.GridColumnFormat.vb:216). The invoice builds
            ' its unit lookup, clears its document, formats its line grid and stops at the customer lookup,
            ' whose SQL and table name are blank (Common.ReportSupplierAndCustomerLookups.vb:291). The delivery order builds its unit
            ' lookup and list panel, clears its document and stops at the currency lookup, which reads a
            ' rate column "Value" the currency query (Common.LookupCurrency) does not select.
            For Each t In {Tuple.Create(CType(s.Main.CtrlFrmSalesPicking, Form), "'DocNo'", "Sales Picking List No"),
                           Tuple.Create(CType(s.Main.CtrlFrmSalesReturn, Form), "XtraFrmSalesReturn.AddFormatToGridColumn", "SO. Return No."),
                           Tuple.Create(CType(s.Main.CtrlFrmCashSales, Form), "'strItemCode'", "WOR No."),
                           Tuple.Create(CType(s.Main.CtrlFrmSalesInvoice, Form), "Common.LookupCustomerBasic", "Revision"),
                           Tuple.Create(CType(s.Main.CtrlFrmSalesDeliveryOrder, Form), "ResourceCommon.PopulateCurrencyLookup", "Sales Delivery Order No")}
                Assert.Contains(t.Item2, LoadStop(t.Item1).ToString())
                Assert.Contains(t.Item3, CType(CType(t.Item1.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView).Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).Select(Function(c) c.Caption))
            Next
        End Using
    End Sub

    ' The invoice, delivery order, return, order, packing, shipping, cash sale and picking
    ' tabs' attachment link hands the files chosen in the attachment dialog to the table each save sends
    ' (the link, the list row's load and the closing of the first four read copies of their own that
    ' nothing created; the packing's link read its table before anything created it; the picking's link,
    ' list row's load and save read three tables, none created). The dialog's load builds its grid with
    ' its open, remove and view button columns (nothing created them), and its Add stores the browsed
    ' file (tblImage) and lists it.
    <Fact>
    Public Sub AttachmentLinksHandTheirFilesToTheSave()
        Dim faults As New List(Of Exception)
        Dim keep As Threading.ThreadExceptionEventHandler = Sub(o, ev) faults.Add(ev.Exception)
        AddHandler Application.ThreadException, keep
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "offer.pdf")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "%PDF")
        Try
            Using s As New Session()
                s.OnDialog = Function(f)
                                 If Not TypeOf f Is XtraFrmAddAttachment Then Return False
                                 Descendants(f).Single(Function(c) c.Name = "txtBrowse").Text = file
                                 Click(Descendants(f).Single(Function(c) c.Name = "cmdAddAttachment"))
                                 f.DialogResult = DialogResult.OK
                                 Return True
                             End Function
                For Each entry In {"บันทึกขายพร้อมใบกำกับภาษี", "ใบสั่งจำหน่าย", "รับคืนสินค้าจากการขาย", "ใบสั่งขายและเบิกสินค้า", "ใบจัดสินค้า", "ใบส่งสินค้า", "ขายสด/ชำระเงินสด", "ใบเบิกสินค้า"}
                    s.Main.CallSalesModuleScreen(entry)
                Next
                For Each t In {Tuple.Create(CType(s.Main.CtrlFrmSalesInvoice, Form), "m_dtAttachment"), Tuple.Create(CType(s.Main.CtrlFrmSalesDeliveryOrder, Form), "m_dtAttachment"),
                               Tuple.Create(CType(s.Main.CtrlFrmSalesReturn, Form), "m_dtAttachment"), Tuple.Create(CType(s.Main.CtrlFrmSalesOrder, Form), "m_tblAttachmentTable"),
                               Tuple.Create(CType(s.Main.CtrlFrmSalesPackList, Form), "m_dtAttachment"), Tuple.Create(CType(s.Main.CtrlFrmSalesShipping, Form), "tblPortNameAttachment"),
                               Tuple.Create(CType(s.Main.CtrlFrmCashSales, Form), "m_dtAttachment"), Tuple.Create(CType(s.Main.CtrlFrmSalesPicking, Form), "mdtAttachment")}
                    Dim screen = t.Item1
                    Click(screen.Controls.Find("HyperLinkEditAttachment", True).Single())
                    Dim saved = CType(screen.GetType().GetField(t.Item2, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DataTable)
                    Assert.Equal("offer.pdf", CStr(saved.Rows.Cast(Of DataRow).Single()("FileName")))
                Next
                Assert.Empty(faults)
                Assert.Equal(8, s.Rows("SELECT ImgData FROM tblImage").Rows.Count)
            End Using
        Finally
            RemoveHandler Application.ThreadException, keep
            Directory.Delete(Path.GetDirectoryName(file), True)
        End Try
    End Sub

    ' The attachment dialog's Add of a file whose name is listed, answered Yes to replacing, replaces the
    ' listed one (a second row and a second stored file were added), and its remove takes a file added
    ' in the dialog off the list and out of tblImage (such a row was left, its file stored, silently).
    <Fact>
    Public Sub AttachmentDialogReplacesAFileOfTheSameNameAndRemovesOneJustAdded()
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "offer.pdf")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "%PDF")
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Try
            Using s As New Session(), f As New XtraFrmAddAttachment With {.AttachmentInfo = New CheckAttachmentInfo With {.TxnStatus = "Draft"}}
                f.Show()
                GetType(XtraFrmAddAttachment).GetMethod("AttachObject", flags).Invoke(f, {file})
                GetType(XtraFrmAddAttachment).GetMethod("AttachObject", flags).Invoke(f, {file})
                Assert.Equal("offer.pdf", CStr(f.AttachmentInfo.dtAttachment.Select("").Single()("FileName")))
                Assert.Equal(1, s.Rows("SELECT ImgID FROM tblImage").Rows.Count)
                GetType(XtraFrmAddAttachment).GetMethod("RemoveAttachment", flags).Invoke(f, {0})
                Assert.Empty(f.AttachmentInfo.dtAttachment.Select(""))
                Assert.Equal(0, s.Rows("SELECT ImgID FROM tblImage").Rows.Count)
                Assert.Single(s.Messages) ' the replace question, answered Yes
            End Using
        Finally
            Directory.Delete(Path.GetDirectoryName(file), True)
        End Try
    End Sub

    ' The search dialog's list takes a double-click before a search has filled it, in the multi- and the
    ' single-select mode (its check rules read row 0, or the selected row -1, of the empty list and threw).
    <Fact>
    Public Sub CommonSearchListTakesADoubleClickBeforeAnySearch()
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using s As New Session(), f As New XtraFrmCommonSearch With {.m_TableName = "CUSTOMER"}
            f.Show()
            For Each multi In {True, False}
                GetType(XtraFrmCommonSearch).GetField("m_AllowSMR", flags).SetValue(f, multi)
                GetType(XtraFrmCommonSearch).GetMethod("chklist_DoubleClick", flags).Invoke(f, {Nothing, EventArgs.Empty})
            Next
            Assert.Empty(Descendants(f).OfType(Of CheckedListBox).Single().CheckedIndices)
        End Using
    End Sub

    ' The customer pick of the order, packing, shipping, delivery order and invoice tabs
    ' lists the customers the customer editor wrote (T_Customer, a view over them) for the search type
    ' the dialog lists customers for (they passed "Customer", which lists nothing), and hands the chosen
    ' one to the tab's customer box. The order, packing, shipping and delivery order then show the
    ' customer's phone, fax and contact under the names Common.LookupCustomer selects them
    ' (phone_no_1_contact, fax_no_1_contact, contact_person) and stop at the address lines, which it
    ' does not select (only address_id); the invoice reads what its load, stopped at the blank
    ' LookupCustomerBasic (Common.ReportSupplierAndCustomerLookups.vb:291), never filled. The box's "-Create New-" row opens the new
    ' customer's form on the delivery order too (it compared "<New>") and the invoice, each stopping
    ' at the customer schema's blank SQL (Common.LookupCustomerSchema).
    <Fact>
    Public Sub CustomerPickOfEachTabHandsTheChosenCustomerToItsCustomerBox()
        Using s As New Session()
            s.Exec("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID, strPhoneNo, strFaxNo, strContactPerson) VALUES ('C1', 'Customer One', " & s.Co & ", '555-1', '555-2', 'Ann')")
            s.Exec("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID) VALUES ('C2', 'Other Company', " & (s.Co + 1) & ")")
            Dim listed As New List(Of String)
            s.OnDialog = Function(f)
                             If TypeOf f Is XtraFrmCommonSearch AndAlso f.Visible Then
                                 f.Controls.Find("txtKeyword", True).Single().Text = "C"
                                 f.GetType().GetMethod("doSearch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
                                 Dim list = CType(f.Controls.Find("chklist", True).Single(), CheckedListBox)
                                 listed.AddRange(list.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                                 list.SetSelected(1, True)
                                 Click(f.Controls.Find("cmdAccept", True).Single())
                             End If
                             Return TypeOf f Is XtraFrmCommonSearch
                         End Function
            For Each entry In {"ใบสั่งขายและเบิกสินค้า", "ใบจัดสินค้า", "ใบส่งสินค้า", "ใบสั่งจำหน่าย", "บันทึกขายพร้อมใบกำกับภาษี"}
                s.Main.CallSalesModuleScreen(entry)
            Next
            For Each screen As Form In {s.Main.CtrlFrmSalesOrder, s.Main.CtrlFrmSalesPackList, s.Main.CtrlFrmSalesShipping, s.Main.CtrlFrmSalesDeliveryOrder, s.Main.CtrlFrmSalesInvoice}
                Dim halt = Record.Exception(Sub() Click(screen.Controls.Find("cmdCustomerFilter", True).Single()))
                Assert.Contains("GetSelectedCustomerInfo", halt.InnerException.StackTrace)
                Assert.Equal("C1", CStr(CType(screen.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.GridLookUpEdit).EditValue))
                If screen IsNot s.Main.CtrlFrmSalesInvoice Then
                    Assert.Equal({"555-1", "555-2", "Ann"}, {"txtCustTelNo", "txtFaxNo", "cboAttentionTo"}.Select(Function(n) CStr(CType(screen.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue)))
                End If
            Next
            Assert.Equal(5 * 2, listed.Count)
            Assert.Equal({"---", "C1 | Customer One"}, listed.Take(2))
            ' On the order tab a customer with no contact keeps the contact shown, as a blank phone and fax keep theirs (it blanked it).
            s.Exec("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID) VALUES ('C3', 'Customer Three', " & s.Co & ")")
            Dim order = s.Main.CtrlFrmSalesOrder
            Assert.Contains("GetSelectedCustomerInfo", Record.Exception(Sub() CType(order.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "C3").StackTrace)
            Assert.Equal("Ann", CStr(CType(order.Controls.Find("cboAttentionTo", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue))
            For Each screen As Form In {s.Main.CtrlFrmSalesDeliveryOrder, s.Main.CtrlFrmSalesInvoice}
                Dim fly = Record.Exception(Sub() CType(screen.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = Common.gEntity)
                Assert.Contains("LookupCustomerSchema", fly.StackTrace)
            Next
        End Using
    End Sub

    ' The quotation, picking list, receive payment and cash sale tabs' customer pick
    ' passes the search type the dialog lists customers for (each passed a name of its own) and hands
    ' the chosen customer to the tab's customer box. The picking list and the receive payment then
    ' show the customer's phone, fax and contact under the names Common.LookupCustomer selects and stop
    ' at the address lines it does not select; the quotation stops at its hidden column names
    ' (ScreenID.GetText), the cash sale at "Customer Telephone 2". The box's "-Create New-" row opens
    ' the new customer's form on the receive payment too (it compared a resource name) and the cash
    ' sale, each stopping at the customer schema's blank SQL (Common.LookupCustomerSchema).
    <Fact>
    Public Sub CustomerPickOfTheOtherTabsListsTheCustomers()
        Using s As New Session()
            s.Exec("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID, strPhoneNo, strFaxNo, strContactPerson) VALUES ('C1', 'Customer One', " & s.Co & ", '555-1', '555-2', 'Ann')")
            Dim listed As New List(Of String)
            s.OnDialog = Function(f)
                             If TypeOf f Is XtraFrmCommonSearch AndAlso f.Visible Then
                                 f.Controls.Find("txtKeyword", True).Single().Text = "C"
                                 f.GetType().GetMethod("doSearch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
                                 Dim list = CType(f.Controls.Find("chklist", True).Single(), CheckedListBox)
                                 listed.Add(list.Items(1).ToString())
                                 list.SetSelected(1, True)
                                 Click(f.Controls.Find("cmdAccept", True).Single())
                             End If
                             Return TypeOf f Is XtraFrmCommonSearch
                         End Function
            For Each entry In {"ใบเสนอราคา", "ใบเบิกสินค้า", "ใบรับชำระค่าสินค้า", "ขายสด/ชำระเงินสด"}
                s.Main.CallSalesModuleScreen(entry)
            Next
            For Each screen As Form In {s.Main.CtrlFrmSalesQuote, s.Main.CtrlFrmSalesPicking, s.Main.CtrlFrmSalesReceivePay, s.Main.CtrlFrmCashSales}
                Dim halt = Record.Exception(Sub() Click(screen.Controls.Find("cmdCustomerFilter", True).Single()))
                Assert.Contains("GetSelectedCustomerInfo", halt.InnerException.StackTrace)
                Assert.Equal("C1", CStr(CType(screen.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue))
            Next
            Assert.Equal(Enumerable.Repeat("C1 | Customer One", 4), listed)
            For Each screen As Form In {s.Main.CtrlFrmSalesReceivePay, s.Main.CtrlFrmCashSales}
                Dim fly = Record.Exception(Sub() CType(screen.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = Common.gEntity)
                Assert.Contains("LookupCustomerSchema", fly.StackTrace)
            Next
            For Each screen As Form In {s.Main.CtrlFrmSalesPicking, s.Main.CtrlFrmSalesReceivePay}
                Assert.Equal({"555-1", "555-2", "Ann"}, {"txtCustTelNo", "txtFaxNo", "cboAttentionTo"}.Select(Function(n) CStr(CType(screen.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue)))
            Next
        End Using
    End Sub

    Private Shared Function LoadStop(screen As Form) As Exception
        Return Assert.Throws(Of Reflection.TargetInvocationException)(Sub() screen.GetType().GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {EventArgs.Empty})).InnerException
    End Function

    ' The quotation tab opens from the sales tree; its save numbers the quotation and writes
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

                ' The screen's Confirm goes on only while the quotation is open: not past its expiry date.
                Assert.True(clsSalesQuotation.IsSalesQuoteStillOpen(s.Db, rev))
                s.Exec("UPDATE SQuote_Tran_Rev_aue SET dt_expirydate = '2000-01-01'")
                Assert.False(clsSalesQuotation.IsSalesQuoteStillOpen(s.Db, rev))
                Assert.True(q.ConfirmTxn(New ConfirmInfo With {.strType = "SALES_QUOTATION", .intRevTxnNo = rev}))
                Assert.Equal("2", CStr(s.Rows("SELECT strStatus FROM SQuote_Tran_Rev_aue WHERE intRevTxnNo = " & rev).Rows(0)(0)))

                ' A quotation without lines is refused and leaves nothing behind.
                q.MasterRow = New clsSalesQuotation.SalesQuoteMasterTable With {.strTxnNo = clsSystemConstant.TxnNo.AutoTxnNo, .intCompanyID = s.Co, .intRevTxnNo = -1}
                q.ClearRevDetail()
                Assert.False(q.Save())
                Assert.Equal(1, CInt(s.Rows("SELECT COUNT(*) FROM SQuote_Tran_aue").Rows(0)(0)))
                ' The next quotation takes the next number (the revisions' keys were drawn from the numbers'
                ' sequence: SQ-1, SQ-3, ...).
                q.AddRevDetail(New clsSalesQuotation.SalesQuoteRevRelDetailTable With {.strItemCode = "BOLT", .dlbQty = 3, .strUOM = "PCS", .dblItemPrice = 7.25, .IntCompanyID = s.Co})
                Assert.True(q.Save())
                Assert.Equal({"SQ-1", "SQ-2"}, s.Rows("SELECT strTxnNo FROM SQuote_Tran_aue ORDER BY strTxnNo").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' A new quotation on the screen: customer C1 in THB on 30 days, one line of 4 BOLT at 5.
    Private Shared Sub FillQuotation(screen As XtraFrmSalesQuotation)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        screen.GetType().GetMethod("ClearScreen", flags).Invoke(screen, Nothing)
        For Each field In {"GlkCustomer:C1", "glkCurrency:THB", "glkPaymentTerm:30"}
            CType(screen.Controls.Find(field.Split(":"c)(0), True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = field.Split(":"c)(1)
        Next
        CType(screen.GetType().GetField("dsSOItem", flags).GetValue(screen), DataSet).Tables(0).Rows.Add(Nothing, "BOLT", 4, "PCS", 5, 0, 20, 20)
        screen.Controls.Find("txtNetAmount", True).Single().Text = "20"
    End Sub

    ' The quotation from its screen: the tab's first tick clears it (ClearScreen, as here), then stops at the
    ' customer lookup's stripped SQL (Common.ReportSupplierAndCustomerLookups.vb:291). Its Save, given customer, currency, payment term, a
    ' line and the net amount (CalculateNetAmount reads a "NetAmount" summary; the grid defines no
    ' summary on any column, XtraFrmSalesQuotation.DetailGridRecords.vb:259), writes the quotation with the line's
    ' price and total and says so; reopened and saved again it keeps its ship-to; then Print previews it.
    <Fact>
    Public Sub QuotationScreenSavesItsLines()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("ใบเสนอราคา")
                Dim screen = s.Main.CtrlFrmSalesQuote
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                FillQuotation(screen)
                Click(screen.Controls.Find("cmdPrint", True).Single()) ' not saved yet: nothing to print
                Assert.DoesNotContain("XtraFrmDocSelector", s.Messages)
                Dim save = CType(screen.Controls.Find("cmdSave", True).Single(), DevExpress.XtraEditors.SimpleButton)
                save.PerformClick()
                Assert.Contains("Msg_COM_SAVE_OK", s.Messages)
                ' It shows the status its save writes, under the case that opens Confirm, Void and Print (the
                ' project-added EnumSOStatus named that case Active, which no save writes).
                Assert.Equal({"NEW REVISION", "True", "True"}, {screen.Controls.Find("txtStatus", True).Single().Text, CStr(screen.Controls.Find("cmdConfirm", True).Single().Enabled), CStr(screen.Controls.Find("cmdPrint", True).Single().Enabled)})
                Dim line = s.Rows("SELECT strItemCode, dblItemPrice, dblLineTotal FROM SQuote_Tran_Rev_Rel_MItemDetail_aue").Rows(0)
                Assert.Equal({"BOLT", "5", "20"}, line.ItemArray.Select(Function(v) CStr(v)).ToArray())
                Assert.Equal("C1", CStr(s.Rows("SELECT strCustCode FROM SQuote_Tran_Rev_aue").Rows(0)(0)))
                ' Search lists the saved quotation (the list query read creator and modifier from UR/URR, which
                ' it joins nowhere: the revision's own columns; the criteria read the advanced search's result,
                ' which nothing created, as Advanced Search's seeding did), then stops at the list panel's
                ' columns, whose designer names (TXNNO, Rev, STATUS, DATE, INTREVNO) are the save's relist's,
                ' not the search's and the row load's (XtraFrmSalesQuotation.MasterLoadAndVoid.vb:334). Its customer and status
                ' filters name the revision's customer and status (they named the header's, ST, which has neither:
                ' nothing was listed). The status box lists the statuses (its fill takes the search choice
                ' "DefaultSearch", which the list's one choice, project-added "Quotation No", did not meet: it
                ' listed none); typed, it takes the stored status code (the save stores a number, '0').
                CType(screen.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 0
                CType(screen.Controls.Find("glkSearchCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "C1"
                Dim statuses = CType(screen.Controls.Find("cboStatus", True).Single(), DevExpress.XtraEditors.ComboBoxEdit)
                Assert.Equal({"", "NEW REVISION", "VOID", "Completed"}, statuses.Properties.Items.Cast(Of Object).Select(Function(i) CStr(i)))
                statuses.EditValue = CStr(s.Rows("SELECT strStatus FROM SQuote_Tran_Rev_aue").Rows(0)(0))
                ' Its row names the customer the customer editor wrote (CustMast, which nothing wrote: now a view over them).
                s.Exec("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID) VALUES ('C1', 'Customer One', " & s.Co & ")")
                Dim search = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(screen.Controls.Find("cmdSearch", True).Single())).InnerException
                Assert.IsType(Of NullReferenceException)(search)
                Assert.Contains("GetQuoteDetails", search.StackTrace)
                Dim listed = CType(CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).DataSource, DataView).Cast(Of DataRowView).Single()
                Assert.Equal({"C1", "Customer One", "admin", "20.00"}, {CStr(listed("strCustCode")), CStr(listed("strCustName")), CStr(listed("strCreator")), CStr(listed("NetAmount"))})
                Assert.Equal(CStr(s.Rows("SELECT strTxnNo FROM SQuote_Tran_aue").Rows(0)(0)), CStr(listed("strQuoteNo")))

                ' Reopened from its listed row (the header query put its filter before its SELECT, read UR/URR,
                ' joined nowhere, and lacked the SO number the load reads; the load cleared an attachment table
                ' of its own that nothing created: the one the link and save read), the load fills the header;
                ' saved again it keeps the ship-to the header carries (strShipTo, bShipToSame) under a new revision.
                Dim lines = CType(screen.GetType().GetField("dsSOItem", flags).GetValue(screen), DataSet).Tables(0)
                Dim kept = lines.Rows(0).ItemArray
                lines.Rows.Clear()
                s.Exec("UPDATE SQuote_Tran_Rev_aue SET strShipTo = 'Dock 2', bShipToSame = 0, dtTxnDate = '" & Today.ToString("yyyy-MM-dd") & "', dt_expirydate = '" & Today.AddDays(14).ToString("yyyy-MM-dd") & "'")
                screen.Controls.Find("txtTxnNo", True).Single().Text = ""
                screen.GetType().GetMethod("GetTxnMasterRow", flags).Invoke(screen, {listed.Row})
                Assert.Equal(CStr(listed("strQuoteNo")), screen.Controls.Find("txtTxnNo", True).Single().Text)
                ' Dated 14 whole days before its expiry, its Valid For box shows 14 (the load finds the days among
                ' the box's entries as text; the designer's entries were numbers, so the box kept the 30 days it
                ' had). The screen's save stamps the date with the time of day, so one it saved counts a day short
                ' and keeps the box as it was (XtraFrmSalesQuotation.MasterLoadAndVoid.vb:188, 6.vb:357).
                Assert.Equal("14", CStr(CType(screen.Controls.Find("cmbValidFor", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue))
                Assert.Empty(lines.Rows) ' (its lines are read through the quotation's order: none, clsSalesQuotation.vb:684)
                lines.Rows.Add(kept)
                screen.Controls.Find("txtRevision", True).Single().Text = "2" ' a new revision, typed
                s.Messages.Clear()
                save.PerformClick()
                Assert.Contains("Msg_COM_SAVE_OK", s.Messages)
                Assert.Equal("Dock 2", CStr(s.Rows("SELECT strShipTo FROM SQuote_Tran_Rev_aue ORDER BY intRevTxnNo DESC").Rows(0)(0)))
                ' Its header row takes the new revision, which the list and the header read (the update named
                ' SQTran, a table nothing else has: the header stayed at the first revision).
                Dim revs = s.Rows("SELECT intRevTxnNo FROM SQuote_Tran_Rev_aue ORDER BY intRevTxnNo").Rows
                Assert.Equal({2, CInt(revs(1)(0))}, {revs.Count, CInt(s.Rows("SELECT intRevTxnNo FROM SQuote_Tran_aue").Rows(0)(0))})
                ' A typed revision is checked under the type the screen sends ("SALES_QUOTATION"; the project-added
                ' DocType.Quotation named "QT", which nothing sends) and stops at tblNewQuotation, which nothing writes.
                screen.Controls.Find("txtRevision", True).Single().Text = "9"
                screen.GetType().GetMethod("txtRevision_Validated", flags).Invoke(screen, {Nothing, EventArgs.Empty})
                Assert.Contains("From tblNewQuotation", s.Unsupported())

                ' Print previews the saved revision (it read a quotation ID that nothing set, so an unsaved
                ' quotation printed too): the template choice opens, the chosen template previews with the
                ' company heading (its lines: GetTableForReportPreview asks the quotation's class for type
                ' QT, which its queries do not take: documents).
                s.Exec("INSERT INTO report (document, type, layout) VALUES ('Plain', 'SalesQuotation', NULL)")
                Dim shown = PrintWith(s, screen, "Quote", "SalesQuotation", New XtraRptSalesQuotation())
                Assert.Equal(2, shown.Count)
                Assert.StartsWith("XtraFrmDocSelector", shown(0))
                Assert.Contains("Sales Quotation", shown(1))
                Assert.Contains(ProgramSession.CompanyName, shown(1))
                ' Confirm and Void take the saved revision too, and show the statuses the buttons' cases take
                ' (the project-added EnumSOStatus named them Confirmed and Void, which neither shows: a confirmed
                ' quotation lost Void and Print, a voided one kept Save).
                Click(screen.Controls.Find("cmdConfirm", True).Single())
                Assert.True(screen.Controls.Find("cmdVoid", True).Single().Enabled)
                Click(screen.Controls.Find("cmdVoid", True).Single())
                Assert.Equal({"Msg_COM_CONFIRM_OKAY", "Msg_COM_VOID_OKAY"}, s.Messages.Where(Function(m) m.EndsWith("_OKAY")))
                Assert.False(screen.Controls.Find("cmdSave", True).Single().Enabled)
                ' Clear starts a new quotation (its -1 was set under another name): nothing to print.
                CType(screen.GetType().GetField("mrsAdvSearchResult", flags).GetValue(screen), clsResultAdvancedSearchSales).CustomerName = "Nobody"
                Click(screen.Controls.Find("cmdClear", True).Single())
                Click(screen.Controls.Find("cmdPrint", True).Single())
                Assert.Equal(2, shown.Count)
                ' Clear also drops the advanced search's criteria (it made a fresh set under a name the search does
                ' not read: "Nobody" still filtered); the advanced creator, modifier and today's range (its To date
                ' as the dialog gives it, at midnight) keep the quotation: those filters read UR/URR, joined
                ' nowhere (nothing listed), and the To day ended at its midnight, before the save's time of day.
                Dim advanced = CType(screen.GetType().GetField("mrsAdvSearchResult", flags).GetValue(screen), clsResultAdvancedSearchSales)
                advanced.CreatorUser = "admin" : advanced.ModifiedUser = "admin" : advanced.TxnFromDate = Today : advanced.TxnToDate = Today
                statuses.EditValue = ""
                Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(screen.Controls.Find("cmdSearch", True).Single()))
                Assert.Equal(CStr(s.Rows("SELECT strTxnNo FROM SQuote_Tran_aue").Rows(0)(0)), CStr(CType(CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).DataSource, DataView).Cast(Of DataRowView).Single()("strQuoteNo")))
                ' A selling currency the company has a rate for passes the screen's check (the check, the lines'
                ' conversion and the dock restore took the project-added APPLICABLE_DATE, 0, as their company).
                s.Program.Execute("INSERT INTO tbCurrencyConvert (strFromCurrency, dblConvertRatio, strToCurrency, dtFromDate, dtToDate, intCompanyID) VALUES ('USD', 30, 'THB', @p0, @p1, @p2)", Today.AddDays(-10), Today.AddDays(60), s.Co)
                s.Messages.Clear()
                CType(screen.Controls.Find("glkCurrency", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "USD"
                Assert.Empty(s.Messages)
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' The rule delivery order and invoice lines rest on: a line may take an item up to what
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
            ' A fraction over the balance is over too (it was rounded to 0).
            Assert.True(clsNewSalesOrder.IsSalesOrderOverDelivered(s.Db, 1, 4.4, "BOLT", "PCS", "7"))
            Assert.True(clsNewSalesOrder.IsSalesOrderOverInvoiced(s.Db, 1, 0.4, "BOLT", "PCS", "7"))
        End Using
    End Sub

    ' The tab's Load (raised as the program shows it) builds its list panel (the columns it
    ' captions) and lists the bank names in its bank box (Bank_Credit_Card, under the table and column
    ' names the box reads, Bank/Bank_Code; the query filled BkName/Column1) and the payment types in
    ' its type box (tblPaymentType, under the Code the query selects; the box read PayType), then stops
    ' at the customer lookup's blank SQL (Common.LookupCustomerBasic). A customer payment
    ' against an invoice is numbered and saved with its lines. Its confirm
    ' takes the screen's type "SARP"; given lines with the columns it reads (the screen's grid set
    ' plus the invoice number as txns_si_rev_rel_dtl_Reserved_Col2: the screen passes intRowHandle,
    ' AmtAllocated, AmtOutstanding instead, read from cells RowHandle, Amt Outstanding, Invoice No
    ' that neither its grid's scheme nor its invoice query has, XtraFrmSalesReceivePayment.SaveConfirmAndSearch.vb:251-255), it is refused
    ' while the invoice's receiving ratio is 0, then confirms and closes the invoice paid in full.
    ' Its void (the screen's type too) marks the revision void.
    <Fact>
    Public Sub ReceivePaymentIsSavedAndConfirmedAgainstItsInvoice()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("ใบรับชำระค่าสินค้า")
                Dim screen = s.Main.CtrlFrmSalesReceivePay
                s.Exec("INSERT INTO Bank_Credit_Card (Company_Code, CREDIT_CARD_NAME) VALUES (" & s.Co & ", 'City Bank')")
                s.Exec("INSERT INTO tblPaymentType (PaymentTypeID, Code, Desc_1) VALUES (1, 'CASH', 'Cash')")
                Dim load = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() screen.GetType().GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {EventArgs.Empty}))
                Assert.Contains("LookupCustomerBasic", load.InnerException.StackTrace)
                CType(screen.Controls.Find("dtTxnDate", True).Single(), DevExpress.XtraEditors.DateEdit).EditValue = Nothing ' a date cleared from its box
                Assert.Equal({13.0, 14.0}, ReserveNumbersBuilt(screen)) ' the revision is built all the same (reading the empty box threw)
                CType(screen.Controls.Find("dtTxnDate", True).Single(), DevExpress.XtraEditors.DateEdit).EditValue = Today ' the load stops before it fills the date
                Assert.Equal({13.0, 14.0}, ReserveNumbersBuilt(screen)) ' the save wrote boxes 11 and 12 again as 13 and 14
                Assert.Equal({"", "", ""}, ReserveBoxesCleared(screen)) ' Clear cleared the date and 11 and 12 twice
                Dim banks = CType(CType(screen.Controls.Find("glkBankName", True).Single(), DevExpress.XtraEditors.GridLookUpEdit).Properties.DataSource, DataTable)
                Assert.Equal("City Bank", CStr(banks.Rows(1)("Bank_Code")))
                ' A bank typed into the box is added to its list and kept (the add wrote "Bank_Name", a column the list lacks).
                Dim bankBox = CType(screen.Controls.Find("glkBankName", True).Single(), DevExpress.XtraEditors.GridLookUpEdit)
                bankBox.Text = "River Bank"
                Assert.Equal({"River Bank", "River Bank"}, {CStr(bankBox.EditValue), CStr(banks.Rows(2)("Bank_Code"))})
                Dim payTypes = CType(screen.Controls.Find("glkPayType", True).Single(), DevExpress.XtraEditors.GridLookUpEdit).Properties
                Assert.Equal("CASH", CStr(CType(payTypes.DataSource, DataTable).Rows(1)(payTypes.ValueMember)))
                Dim listPanel = CType(screen.Controls.Find("gcSearch", True).Single(), DevExpress.XtraGrid.GridControl).MainView
                Assert.Equal({"Rec No", "Txn No", "Rev Txn No", "Assign To", "Current Action"},
                             {"Recno", "TxnNo", "RevTxnNo", "AssignTo", "CurrentAct"}.Select(Function(c) CType(listPanel, DevExpress.XtraGrid.Views.Grid.GridView).Columns(c).Caption).ToArray())
                ' A customer chosen in the box lists the customer's open invoices through the class the screen
                ' reads them with (fr1Obj, created by nothing: the choice threw); the query reads txns_si_rev,
                ' which nothing writes (clsNewSalesReceivePayment.vb:263), and the tab says there are none.
                s.Messages.Clear()
                CType(screen.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "C1"
                Assert.Equal("Msg_NoSIandRIExists", s.Messages.Last()) ' (after the custom labels, a table nothing writes)
                Assert.Contains("txns_si_rev p", s.Unsupported())
                s.Messages.Clear()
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
                Assert.Equal(20.0, CDbl(s.Rows("SELECT txns_srp_rev_due_amt FROM txns_srp_rev WHERE txns_srp_rev_rev_txn_no = " & rev).Rows(0)(0))) ' (a new payment's insert left its due amount out)
                Assert.Equal("Draft", CStr(s.Rows("SELECT txns_srp_rev_status FROM txns_srp_rev WHERE txns_srp_rev_rev_txn_no = " & rev).Rows(0)(0))) ' (it wrote another payment's revision number, or 0, as the status)
                Assert.Equal(1, CInt(s.Rows("SELECT COUNT(*) FROM AuditTrailMain WHERE TxnNo = '" & r.MasterRow.strTxnNo & "'").Rows(0)(0)))
                Assert.Empty(s.Messages)
                ' The tab's Confirm takes the draft as open (its open check said open only once a line was closed) and goes on to
                ' the class's confirm, which finds no invoice in the rows the tab hands on (XtraFrmSalesReceivePayment.SaveConfirmAndSearch.vb:251-255): nothing is confirmed.
                Dim prop = Function(n As String) screen.GetType().GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                prop("g_intRevTxnNo").SetValue(screen, rev) : prop("g_strTxnNo").SetValue(screen, r.MasterRow.strTxnNo)
                Click(screen.Controls.Find("cmdConfirm", True).Single())
                Assert.Equal({"Msg_COM_CONFIRM_FAILED"}, s.Messages)
                Assert.NotEqual("Confirm", CStr(s.Rows("SELECT txns_srp_rev_status FROM txns_srp_rev WHERE txns_srp_rev_rev_txn_no = " & rev).Rows(0)(0)))
                s.Messages.Clear()

                s.Exec("INSERT INTO txns_si_rev_rel (txns_si_rev_rel_id, txns_si_rev_rel_fr_txn_no, txns_si_rev_rel_company_id, txns_si_rev_rel_due_amt, txns_si_rev_rel_rcv_amt, txns_si_rev_rel_receiving_ratio) VALUES (1, 'SI-1', " & s.Co & ", 20, 5, 0)")
                Dim lines As New DataSet
                clsNewSalesReceivePayment.FillSalesReceivePaymentDetailScheme(lines)
                lines.Tables(0).Columns.Add("txns_si_rev_rel_dtl_Reserved_Col2")
                Dim line = lines.Tables(0).NewRow()
                line("txns_si_rev_rel_dtl_Reserved_Col2") = "SI-1" : line("txns_srp_rev_rel_dtl_Rcv_amt") = 20 : line("txns_srp_rev_rel_dtl_InvDueAmt") = 20
                lines.Tables(0).Rows.Add(line)
                Dim confirm As New ConfirmInfo With {.strType = "SARP", .strTxnNo = r.MasterRow.strTxnNo, .intRevTxnNo = rev, .UserID = "admin", .intCompanyID = s.Co}
                Assert.False(r.ConfirmTxn(confirm, lines))
                s.Exec("UPDATE txns_si_rev_rel SET txns_si_rev_rel_receiving_ratio = 1")
                Assert.True(r.ConfirmTxn(confirm, lines))
                Assert.Equal("Confirm", CStr(s.Rows("SELECT txns_srp_rev_status FROM txns_srp_rev WHERE txns_srp_rev_rev_txn_no = " & rev).Rows(0)(0)))
                Dim invoice = s.Rows("SELECT txns_si_rev_rel_status, txns_si_rev_rel_rcv_amt, txns_si_rev_rel_due_amt FROM txns_si_rev_rel").Rows(0)
                ' the amount received adds to what the invoice had (5; it was read by the invoice's revision number)
                Assert.Equal({"close", "25", "0"}, invoice.ItemArray.Select(Function(v) CStr(v)).ToArray())

                Assert.True(r.VoidTxn(New VoidInfo With {.strType = "SARP", .strTxnNo = r.MasterRow.strTxnNo, .intRevTxnNo = rev}))
                Assert.Equal("void", CStr(s.Rows("SELECT txns_srp_rev_status FROM txns_srp_rev WHERE txns_srp_rev_rev_txn_no = " & rev).Rows(0)(0)))
                ' A header row's reserve dates 9 and 10 fill their own boxes and leave the transaction date its own (both were written to the transaction date).
                Dim dated As New DataTable
                For Each c In {"CustomerFK", "AttentionToFK", "FaxNo", "TelNo", "BillTo", "PayTypeFK", "BankFK", "TxnDate", "ChqRefNo", "Status", "Revision", "LessCreditSB", "NetAmount", "DueAmount", "Remark"}.Concat(Enumerable.Range(1, 15).Select(Function(n) "ReserveCol" & n))
                    dated.Columns.Add(c, GetType(Object))
                Next
                dated.Rows.Add()("CustomerFK") = "C1" : dated.Rows(0)("TxnDate") = New Date(2026, 3, 1) : dated.Rows(0)("ReserveCol9") = New Date(2026, 1, 15) : dated.Rows(0)("ReserveCol10") = New Date(2026, 1, 16)
                Dim datedSet As New DataSet : datedSet.Tables.Add(dated)
                ' (once all is filled, its closing EnableControl stops at the payment grid's columns, which the stopped load never made)
                Record.Exception(Sub() screen.GetType().GetMethod("PopulateTxnMasterData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {datedSet}))
                Assert.Equal({New Date(2026, 3, 1), New Date(2026, 1, 15), New Date(2026, 1, 16)}, {"dtTxnDate", "dtpReserveCol9", "dtpReserveCol10"}.Select(Function(n) CDate(CType(screen.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue)))
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' The invoice's customer statement (SalesComm.AddCustomerStatement, posted when an invoice or a cash sale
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
            Assert.Empty(s.Messages) ' each posting commits the transaction it begins
            ' A repost (the invoice, return and receive payment saves pass RePOST) reads the earlier
            ' amounts through tblNewSalesOrder, which nothing writes (Chronos.BaseClass.vb:137).
            Using conn As New SqlClient.SqlConnection(s.Program.Server.ConnectionString())
                Assert.False(SalesComm.AddCustomerStatement(conn, "C1", 100, 0, 0, "SI-1", "Invoice", True, True))
            End Using
            Assert.Contains("tblNewSalesOrder", s.Messages.Single())
        End Using
    End Sub

    ' The packing tab opens from the sales tree; a packing list is saved the way the screen's
    ' Save (IsSavedSalesPacking) builds it. A new one ("NEW", as the screen marks it) is numbered and
    ' written with its revision, status and line; saved again it is updated in place, its sales rep
    ' listed once. Its list row pressed (the list searched by packing list number; the press's cases
    ' compared "PA"/"PK"/"SO", no item of the search box) opens it (GetTxnMasterRow), its header is
    ' found by the revision the save keeps, and filling the screen stops: the header query's
    ' columns (So_no, PackNo, CurrencyCode, ...) meet none of the names it reads (lngCustomerID,
    ' ...), XtraFrmPackList.MasterDataAndPackSearch.vb:51. The screen's Confirm confirms
    ' the open revision and its Convert To hands it to the delivery order tab; its Void voids an open
    ' revision, says so and rebuilds its list panel (its columns carry
    ' the names the list table and its captions use). The screen's Save without a customer asks
    ' for one and writes nothing.
    <Fact>
    Public Sub NewPackingListIsNumberedSavedConfirmedAndVoided()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("ใบจัดสินค้า")
                CType(s.Main.CtrlFrmSalesPackList.Controls.Find("cmdSave", True).Single(), DevExpress.XtraEditors.SimpleButton).PerformClick()
                Assert.Equal({"Msg_ENTER_CUSTOMER"}, s.Messages)
                Assert.Equal(0, CInt(s.Rows("SELECT COUNT(*) FROM DOP").Rows(0)(0)))
                s.Messages.Clear()
                Dim p = NewPacking(s, "NEW", -1)
                Assert.True(p.Save())
                Dim no = p.MasterRow.strTxnNo, rev = p.MasterRow.intRevTxnNo
                Assert.NotEqual("NEW", no)
                Assert.Equal(rev, CInt(s.Rows("SELECT From_Rev_No FROM DOP WHERE DO_No = '" & no & "'").Rows(0)(0)))
                Dim revRow = s.Rows("SELECT DO_No, Status, CustCodeFld FROM DOR WHERE Rev_No = " & rev).Rows(0)
                Assert.Equal({no, "N", "C1"}, revRow.ItemArray.Select(Function(v) CStr(v)).ToArray())
                Dim line = s.Rows("SELECT PackRefNo, Item_Code, Qty, PackNo FROM Sales_SalesPackingDetail WHERE Rev_No = " & rev).Rows(0)
                Assert.Equal({"PL-1", "BOLT", "4", "BOX1"}, line.ItemArray.Select(Function(v) CStr(v)).ToArray())

                Assert.True(NewPacking(s, no, rev).Save())
                Assert.Equal(1, CInt(s.Rows("SELECT COUNT(*) FROM DOR").Rows(0)(0)))
                Assert.Equal(1, CInt(s.Rows("SELECT COUNT(*) FROM Sales_SalesPackingDetail").Rows(0)(0)))
                Assert.Equal("REP1", CStr(s.Rows("SELECT Val FROM SalesRep WHERE Company_ID = " & s.Co).Rows(0)(0)))

                Assert.True(clsNewSalesPack.IsSalesPackingStillOpen(s.Db, rev))
                Assert.Empty(s.Messages)

                Dim screen = s.Main.CtrlFrmSalesPackList
                Assert.Equal({13.0, 14.0}, ReserveNumbersBuilt(screen)) ' the save wrote boxes 11 and 12 again as 13 and 14
                Assert.Equal({"", "", ""}, ReserveBoxesCleared(screen)) ' Clear cleared 11 and 12 twice
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                ' The unit box's list (built first by the tab's load) is keyed and shown on its own columns (its key
                ' took a column of another table and it set and showed a table it never built: it threw, stopping the load there).
                screen.GetType().GetMethod("CreateItemUOMTableStyle", flags).Invoke(screen, Nothing)
                Assert.Equal("STOCK_UOM_LIST", CType(MasterDataJobsTests.Member(Of DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)(screen, "RepUOM").DataSource, DataView).Table.TableName)
                ' An item typed into the item box is taken (its item list named no value column: the box took nothing)
                ' and looked up as a line; its units go to a unit cache nothing creates.
                s.Exec("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, strItemUOM, StrItemType, intCompanyID, bVoid, intStatus) VALUES ('NUT', 'Nut', 'PCS', 'MERCHANDISE', " & s.Co & ", 0, 1), ('TAG', 'Tag fee', 'JOB', 'SERVICE', " & s.Co & ", 0, 1)")
                Record.Exception(Sub() screen.GetType().GetMethod("BindLookupToGrid", flags).Invoke(screen, Nothing)) ' (to the customer lookup)
                Assert.Null(Record.Exception(Sub() CType(screen.Controls.Find("glkItem", True).Single(), DevExpress.XtraEditors.GridLookUpEdit).Text = "TAG")) ' a service is not in the item box
                Assert.Contains("AddUOMIntoHashTbl", Record.Exception(Sub() CType(screen.Controls.Find("glkItem", True).Single(), DevExpress.XtraEditors.GridLookUpEdit).Text = "NUT")?.StackTrace)
                Dim listRow As New DataTable
                listRow.Columns.Add("pack_no") : listRow.Columns.Add("rev_txn_no") : listRow.Columns.Add("sono")
                ' The row is pressed with the list searched by packing list number (the choice compared "PA", no item's text).
                CType(screen.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).EditValue = "Packing List No"
                listRow.Rows.Add(no, rev, "")
                Dim open = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() PressFirstRow(screen, listRow))
                Assert.Contains("lngCustomerID", open.InnerException.Message)
                ' Print previews the open revision (it read an ID nothing set): none while new.
                screen.GetType().GetMethod("InitNewTransactionValue", flags).Invoke(screen, Nothing)
                Click(screen.Controls.Find("cmdPrint", True).Single())
                Assert.Empty(s.Messages)
                ' Its Clear stops at the header row's ShipNo, which the header scheme lacks (XtraFrmPackList.InitAndClear.vb:375); with the
                ' lines bound as Clear binds them next, Auto Pack reads a line's item under MODEL_CODE (XtraFrmPackList.AutoPackAndPrint.vb:25,
                ' as its package match at :124) where the set has Item_Code and the grid ItemCode, and stops there.
                Assert.Contains("ShipNo", Record.Exception(Sub() Click(screen.Controls.Find("cmdClear", True).Single())).InnerException.Message)
                clsNewSalesPack.FillSalesPackListDetailScheme(screen.m_dsSalesPackingDetail)
                screen.GetType().GetMethod("AddFormatToGridColumn", flags).Invoke(screen, Nothing)
                screen.m_dsSalesPackingDetail.Tables(0).Rows.Add(1, "BOLT")
                Dim pack = Assert.IsType(Of NullReferenceException)(Record.Exception(Sub() Click(screen.Controls.Find("cmdAutoPack", True).Single())).InnerException)
                Assert.Contains("VerifyStockPackListDetail", pack.StackTrace)
                Assert.Empty(s.Messages)
                screen.GetType().GetField("m_intCurrentRevisionTxnNo", flags).SetValue(screen, rev)
                screen.GetType().GetField("m_strTxnNo", flags).SetValue(screen, no)
                Click(screen.Controls.Find("cmdPrint", True).Single())
                Assert.Equal({"XtraFrmDocSelector"}, s.Messages)
                ' Confirm confirms the open revision and fills the conversion its Convert To hands on
                ' (m_ConvertToInfo, created by nothing: the confirm threw after its message).
                s.Messages.Clear()
                Click(screen.Controls.Find("cmdConfirm", True).Single())
                Assert.Equal({"Msg_COM_CONFIRM_OKAY"}, s.Messages)
                Assert.Equal("Confirmed", CStr(s.Rows("SELECT Status FROM DOR WHERE Rev_No = " & rev).Rows(0)(0)))
                Assert.Equal("CONFIRMED", screen.Controls.Find("txtStatus", True).Single().Text)
                Assert.DoesNotContain(True, {"spnReserveCol13", "spnReserveCol14"}.Select(Function(n) screen.Controls.Find(n, True).Single().Enabled)) ' locked as 11 and 12 are (it locked 11 and 12 twice)
                screen.GetType().GetMethod("ConvertTo_ContextMenu_Handler", flags).Invoke(screen, {New ToolStripMenuItem With {.Tag = "DELIVERY ORDER"}, EventArgs.Empty})
                Assert.Equal(rev, s.Main.CtrlFrmSalesDeliveryOrder.FromConvertToInfo.FromRevNo)
                ' A confirmed list can't be voided: another, open one is.
                Dim void = CType(screen.Controls.Find("cmdVoid", True).Single(), DevExpress.XtraEditors.SimpleButton)
                Assert.False(void.Enabled)
                p = NewPacking(s, "NEW", -1) : Assert.True(p.Save()) : no = p.MasterRow.strTxnNo : rev = p.MasterRow.intRevTxnNo
                screen.GetType().GetField("m_intCurrentRevisionTxnNo", flags).SetValue(screen, rev)
                screen.GetType().GetField("m_strTxnNo", flags).SetValue(screen, no)
                screen.GetType().GetMethod("EnableControl", flags).Invoke(screen, {"NEW"})
                s.Messages.Clear()
                void.PerformClick()
                Assert.Equal({"Void this packing list?", "Msg_COM_VOID_OKAY"}, s.Messages)
                ' The voided list's buttons are those of its VOIDED case (the status it set, "Void", took the editable else).
                Assert.Equal("VOIDED", screen.Controls.Find("txtStatus", True).Single().Text)
                Assert.False(screen.Controls.Find("cmdSave", True).Single().Enabled Or screen.Controls.Find("cmdAutoPack", True).Single().Enabled)
                Dim list = CType(CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Equal("Packing List No.", list.Columns("TXN_NO").Caption)
                Assert.Equal("Void", CStr(s.Rows("SELECT Status FROM DOR WHERE Rev_No = " & rev).Rows(0)(0)))
                Assert.False(IsDBNull(s.Rows("SELECT DeletedBy FROM DOP WHERE DO_No = '" & no & "'").Rows(0)(0)))
                ' Both lists are found by the list search, which takes the advanced search's criteria (it read advSearchResult, set by nothing, where Advanced
                ' Search fills m_searchCriteria) and the list its class fills ("TABLE"; it read "SalesPacking"), filtered by the
                ' customer name and creator the save writes (CustNameFld, TxnCreator; DOR's Cust_Name and CreatorUserID were
                ' written by nothing); the panel then stops at a column the list lacks (strTxnLstNo, XtraFrmPackList.MasterDataAndPackSearch.vb:282).
                For Each name In {"Customer One", "Nobody"}
                    screen.GetType().GetField("m_searchCriteria", flags).SetValue(screen, New clsResultAdvancedSearchSales With {.CustomerName = name, .CreatorUser = "admin"})
                    Assert.Throws(Of Reflection.TargetInvocationException)(Sub() screen.GetType().GetMethod("GetSalesPackDetail", flags).Invoke(screen, {screen}))
                    Assert.Equal(If(name = "Nobody", 0, 2), CType(CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).DataSource, DataView).Count)
                Next
                ' A From = To = the lists' date range (as the advanced search's date boxes set it) finds both.
                screen.GetType().GetField("m_searchCriteria", flags).SetValue(screen, New clsResultAdvancedSearchSales With {.TxnFromDate = Today, .TxnToDate = Today})
                Assert.Throws(Of Reflection.TargetInvocationException)(Sub() screen.GetType().GetMethod("GetSalesPackDetail", flags).Invoke(screen, {screen}))
                Assert.Equal(2, CType(CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).DataSource, DataView).Count)
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    Private Shared Function NewPacking(s As Session, txnNo As String, revTxnNo As Integer) As clsNewSalesPack
        Dim p As New clsNewSalesPack(s.Db)
        p.MasterRow = New clsNewSalesPack.SalesPackMasterTable With {.strTxnNo = txnNo, .intCompanyID = s.Co, .intRevTxnNo = revTxnNo}
        p.ClearMasterRev()
        p.AddMasterRev(New clsNewSalesPack.SalesPackingRevRelTable With {
            .strRevisionNo = "I00", .strStatus = "N", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin", .dtModDate = Today,
            .strCustCode = "C1", .strCustName = "Customer One", .strBillTo = "", .strContact = "", .strTelNo = "", .strFaxNo = "",
            .strCustPoNo = "", .strPayTerm = "30", .strSalesRep = "REP1", .strCurrency = "THB", .strShipTo = "", .strRemark = "",
            .PackBy = "", .Priority = "", .intCompanyID = s.Co, .strReserveCol1 = "", .strReserveCol2 = "", .strReserveCol3 = "",
            .strReserveCol4 = "", .strReserveCol5 = "", .strReserveCol6 = "", .strReserveCol7 = "", .strReserveCol8 = "", .strReserveCol15 = ""})
        p.ClearRevDetail()
        p.AddRevDetail(New clsNewSalesPack.SalesPackRevRelDetailTable With {
            .intIdx = 1, .strTxnNo = "PL-1", .strTxnType = "PK", .strItemCode = "BOLT", .dlbQty = 4, .strUOM = "PCS", .strPackageNo = "BOX1",
            .strDimension = "", .strWeight = "", .strReserveCol3 = "", .strReserveCol4 = "", .strReserveCol5 = "", .intCompanyID = s.Co})
        p.AttachmentTable = New DataTable
        p.FromConvertToInfo = New SalesModuleConvertToInfo
        Return p
    End Function

    ' The delivery order tab opens from the sales tree; a delivery order is saved the way the
    ' screen's Save (IsSavedSalesDeliveryOrder) builds it, with no reserve or delivery date picked.
    ' A new one ("UCT", as the screen marks it) is numbered and written with its revision and line;
    ' saved again it is updated in place. The screen's Confirm finds the order's lines still open
    ' and its confirm ("SalesDeliveryOrder") is taken and stops at its first statement, given SQL
    ' no server runs (INSERT PUR_SDR without values, clsNewSalesDeliveryOrder.SaveAndVoid.vb:350-360): the
    ' order stays a draft.
    <Fact>
    Public Sub NewDeliveryOrderIsNumberedSavedAgainInPlaceAndItsConfirmStopsAtItsGivenSql()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("ใบสั่งจำหน่าย")
                Assert.NotNull(s.Main.CtrlFrmSalesDeliveryOrder)
                Dim d = NewDeliveryOrder(s, "UCT", -1)
                Assert.True(d.Save())
                Dim no = d.MasterRow.strTxnNo, rev = d.MasterRow.intRevTxnNo
                Assert.NotEqual("UCT", no)
                Assert.Equal(rev, CInt(s.Rows("SELECT intRevTxnNo FROM DeliveryOrder WHERE strDONO = '" & no & "'").Rows(0)(0)))
                Dim revRow = s.Rows("SELECT RevisionNo, Status, CustomerCode, Creator, DeliveryDate FROM SALESDELIVERYORDER WHERE TxnID = " & rev).Rows(0)
                Assert.Equal({"1", "Draft", "C1", "admin", ""}, revRow.ItemArray.Select(Function(v) If(IsDBNull(v), "", CStr(v))).ToArray())
                Assert.Equal(4.0, CDbl(s.Rows("SELECT sdrr_product_qty FROM PUR_SDR_B_TXNRELPARTY WHERE sdrr_revision_no = " & rev & " AND prd_product_id = 'BOLT'").Rows(0)(0)))

                Assert.True(NewDeliveryOrder(s, no, rev).Save())
                Assert.Equal(1, CInt(s.Rows("SELECT COUNT(*) FROM SALESDELIVERYORDER").Rows(0)(0)))

                Assert.False(d.ConfirmTxn(New ConfirmInfo With {.strType = "SalesDeliveryOrder", .strTxnNo = no, .intRevTxnNo = rev, .intCompanyID = s.Co, .UserID = "admin"}))
                Assert.Contains("INSERT PUR_SDR", s.Unsupported())
                Assert.Equal("Draft", CStr(s.Rows("SELECT Status FROM SALESDELIVERYORDER WHERE TxnID = " & rev).Rows(0)(0)))

                Dim screen = s.Main.CtrlFrmSalesDeliveryOrder
                Assert.Equal({13.0, 14.0}, ReserveNumbersBuilt(screen)) ' the save wrote boxes 11 and 12 again as 13 and 14
                Assert.Equal({"", "", ""}, ReserveBoxesCleared(screen)) ' Clear cleared the date and 11 and 12 twice
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                ' A header row's reserve dates 9 and 10 fill their own boxes and leave the transaction date its own (both were written to the transaction date).
                Assert.Equal({New Date(2026, 3, 1), New Date(2026, 1, 15), New Date(2026, 1, 16)}, HeaderDatesShown(screen, GetType(XtraFrmSalesDeliveryOrder).GetNestedType("CN", Reflection.BindingFlags.NonPublic), "TxnDate", "ReserveCol7Date", "ReserveCol8Date"))
                ' The tab's confirm and print take the revision its save keeps (iRevTxnNo; void, confirm,
                ' convert and print read it under other names): none while new, then the saved one.
                screen.GetType().GetMethod("InitNewTransactionValue", flags).Invoke(screen, Nothing)
                s.Messages.Clear()
                For Each button In {"cmdConfirm", "cmdPrint"}
                    Click(screen.Controls.Find(button, True).Single())
                Next
                Assert.Empty(s.Messages)
                ' Its revision pick lists the order's revisions by the type the screen sends (DocType.DeliveryOrder
                ' took "DO": the list's query was blank and its load threw), from tblNewDeliveryOrder, another
                ' design's table, then compares the chosen revision with the open one's text, which a new order,
                ' the load and the save keep (revisionNo, read there, was set by nothing: the pick threw).
                Dim revisionBox = CType(screen.Controls.Find("txtRevision", True).Single(), DevExpress.XtraEditors.ButtonEdit)
                revisionBox.PerformClick(revisionBox.Properties.Buttons(0))
                Assert.Equal({"XtraFrmViewRevision"}, s.Messages)
                Assert.Contains("tblNewDeliveryOrder", s.Unsupported())
                s.Messages.Clear()
                screen.GetType().GetProperty("iRevTxnNo", flags).SetValue(screen, rev)
                screen.GetType().GetField("strTxnNo", flags).SetValue(screen, no)
                For Each button In {"cmdConfirm", "cmdPrint"}
                    Click(screen.Controls.Find(button, True).Single())
                Next
                Assert.StartsWith("Incorrect syntax", s.Messages(0)) ' the confirm's given INSERT PUR_SDR
                Assert.Equal({"Msg_COM_CONFIRM_FAILED", "XtraFrmDocSelector"}, s.Messages.Skip(1))
                ' Its Convert To takes the conversion the load and confirm fill (m_ConvertToMenuInfo; the menu
                ' read it under another name, and it was not created) and reaches its invoice checks: the fully-invoiced
                ' one reads tables of another design (GS_NEW_SA_DO, clsNewSalesDeliveryOrder.DetailAndLookup.vb:220) and stops.
                screen.GetType().GetMethod("PopulateConvertToInfo", flags).Invoke(screen, Nothing)
                s.Messages.Clear()
                screen.GetType().GetMethod("ConvertToMenuStripItem_Click", flags).Invoke(screen, {New ToolStripMenuItem With {.Tag = "SalesInvoice"}, EventArgs.Empty})
                Assert.StartsWith("This delivery order already fully invoice", Assert.Single(s.Messages))
                ' The check counts a delivered line not yet invoiced (its query joined and grouped by columns it never
                ' selected: every order read as fully invoiced).
                s.Exec("INSERT INTO GS_NEW_SA_DO (do_no, do_revision, previous_revision_no, company_id) VALUES ('DO 9', 'R2', 1, " & s.Co & ")")
                s.Exec("INSERT INTO GS_NEW_SA_DO_DETAIL (do_no, do_revision, item_no) VALUES ('DO 9', '1', 'L1')")
                s.Exec("INSERT INTO GS_NEW_DELI_ORDER_DETAIL (company_id, do_no, itemcode, item_qty, toitemdet) VALUES (" & s.Co & ", 'DO 9', 'BOLT', 4, 'L1')")
                Assert.False(clsNewSalesDeliveryOrder.IsDeliveryOrderFullyInvoice(s.Db, s.Co, "R2"))
                s.Exec("INSERT INTO GS_INVOICE_DETAIL (do_toitemdet, item_code, item_order_qty) VALUES ('L1', 'BOLT', 4)")
                Assert.True(clsNewSalesDeliveryOrder.IsDeliveryOrderFullyInvoice(s.Db, s.Co, "R2"))
                ' Converted to an invoice, an order hands on its own lines (the sales-order-linked lines of every order came too).
                s.Exec("INSERT INTO SL_DO_MTx (CompanyID, DONO, RevTxnNo) VALUES (" & s.Co & ", 'DO A', 7), (" & s.Co & ", 'DO B', 8)")
                s.Exec("INSERT INTO SL_DO_DTx (CompanyID, DONO, RevTxnNo, SOTxnNo, SORevTxnNo, SOSysGenDtlNo) VALUES (" & s.Co & ", 'DO A', 7, 'SO A', 1, '1'), (" & s.Co & ", 'DO B', 8, 'SO B', 2, '1')")
                s.Exec("INSERT INTO SL_SO_DTx (SoTxnNo, SoRevTxnNo, genDtlNo, Status) VALUES ('SO A', 1, '1', 'N'), ('SO B', 2, '1', 'N')")
                Dim toInvoice = d.GetTransactionMasterConvertToInvoice(New clsNewSalesDeliveryOrder.GetTxnCriteria With {.strType = "DO", .strDoNo = "DO A", .intRevTxnNo = 7})
                Assert.Equal({"DO A"}, toInvoice.Tables("MasterTbl1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("DONO"))))
                ' A conversion the main window hands the open tab is the one its InitConvertFromData reads
                ' (ConvertFromInfo, a copy nothing set): one already converted loads nothing again.
                s.Messages.Clear()
                s.Main.CallSalesDeliveryOrderToTabPage(XtraFrmMain.SalesModule.ViewSalesDeliveryOrder, s.Main.CtrlFrmSalesDeliveryOrder, s.Main.TpSalesDeliveryOrder, New SalesModuleConvertToInfo With {.AlreadyConvert = True, .FromTxnNo = "SO 1"})
                Assert.Equal("SO 1", screen.FromConvertToInfo.FromTxnNo)
                Assert.Empty(s.Messages)
                ' A service typed into the services box is taken (its item list named no value column: the box took
                ' nothing) and added as a line: the line query reads another design's tables (tblsda), and the
                ' item's units go to a unit cache nothing creates.
                s.Exec("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, strItemUOM, StrItemType, intCompanyID, bVoid, intStatus) VALUES ('FEE', 'Fee', 'JOB', 'SERVICE', " & s.Co & ", 0, 1), ('NUT', 'Nut', 'PCS', 'MERCHANDISE', " & s.Co & ", 0, 1)")
                Record.Exception(Sub() screen.GetType().GetMethod("BindLookupToGrid", flags).Invoke(screen, Nothing)) ' (to the currency lookup)
                Assert.Null(Record.Exception(Sub() CType(screen.Controls.Find("glkServices", True).Single(), DevExpress.XtraEditors.GridLookUpEdit).Text = "NUT")) ' a stocked item is not in the services box
                Dim added = Record.Exception(Sub() CType(screen.Controls.Find("glkServices", True).Single(), DevExpress.XtraEditors.GridLookUpEdit).Text = "FEE")
                Assert.Contains("AddUOMIntoHashTbl", added?.StackTrace)
                Assert.Contains("tblsda", s.Unsupported())
                ' Its Void runs its batch in the transaction it now begins (it committed one never begun,
                ' and its rollback threw out of the click): the batch stops at PUR_SDR_REVISIONHISTORY,
                ' another design's table, keyed by blank numbers (clsNewSalesDeliveryOrder.SaveAndVoid.vb:314-317),
                ' and the tab says the void failed.
                Click(screen.Controls.Find("cmdVoid", True).Single())
                Assert.Equal({"Do you want to void this transaction?", "Msg_COM_VOID_FAILED"}, s.Messages)
                Assert.Contains("PUR_SDR_REVISIONHISTORY", s.Unsupported())
                ' The status a void that goes through sets ("void", XtraFrmSalesDeliveryOrder.SaveConfirmAndRevision.vb:162) is the one its locked case takes (it compared "Void": Save stayed enabled).
                screen.GetType().GetMethod("EnableControl", flags).Invoke(screen, {"void"})
                Assert.False(screen.Controls.Find("cmdSave", True).Single().Enabled Or screen.Controls.Find("cmdVoid", True).Single().Enabled)
                ' The list searched by packing list ("Sales Pack") binds the packing lists found to the panel
                ' (through the list set it now creates: the search threw on it and the panel kept its list),
                ' then stops at the number column txt_no, which neither they nor the panel carry
                ' (XtraFrmSalesDeliveryOrder.SourceLists.vb:316).
                Dim pack = NewPacking(s, "NEW", -1)
                Assert.True(pack.Save())
                Dim search = Record.Exception(Sub() CType(screen.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).EditValue = "Sales Pack")
                Assert.IsType(Of NullReferenceException)(search)
                Dim listed = Assert.IsType(Of DataView)(CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).DataSource)
                Assert.Equal(pack.MasterRow.strTxnNo, CStr(listed.Cast(Of DataRowView).Single()("PackReferenceNo")))
                ' The searches take the advanced search's criteria (they read objAdvancedSearch, set by nothing,
                ' where Advanced Search and Clear fill m_clsResultAdvancedSalesSearch): a date range the list lies outside finds none.
                screen.GetType().GetField("m_clsResultAdvancedSalesSearch", flags).SetValue(screen, New clsResultAdvancedSearchSales With {.TxnFromDate = #1/1/2000#, .TxnToDate = #1/2/2000#})
                Assert.Throws(Of Reflection.TargetInvocationException)(Sub() screen.GetType().GetMethod("GetSalesPackDetail", flags).Invoke(screen, {screen})) ' (txt_no, as above)
                Assert.Empty(CType(CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).DataSource, DataView).Cast(Of DataRowView))
                screen.GetType().GetField("m_clsResultAdvancedSalesSearch", flags).SetValue(screen, New clsResultAdvancedSearchSales)
                ' The list searched by sales order asks the order class, whose searches now have its connection
                ' (dbConnSetting, set by nothing: they threw in their Catch), and its query stops at chronos_sales_order,
                ' another design's table (clsNewSalesOrder.DetailByDeliveryShippingPacking.vb:113); the panel keeps the packing lists.
                Record.Exception(Sub() CType(screen.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).EditValue = "Sales")
                Assert.Contains("chronos_sales_order", s.Unsupported())
                ' The tab's Save of a new order (its new marker and conversion set as the save reads them) whose lines
                ' the server refuses rolls back, says so and reports the failure (it returned True, as saved: the
                ' closing's Yes closed the tab on the unsaved order).
                screen.GetType().GetField("strTxnNo", flags).SetValue(screen, "UCT") : screen.GetType().GetProperty("iRevTxnNo", flags).SetValue(screen, -1)
                screen.GetType().GetField("m_FromConvertToInfo", flags).SetValue(screen, New SalesModuleConvertToInfo)
                CType(screen.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "C1"
                screen.Controls.Find("glkCustomer", True).Single().Text = "C1"
                CType(screen.Controls.Find("glkPaymentTerm", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "30"
                Dim lines As New DataTable
                For Each c In {"ServiceName", "Quantity", "intIdx", "ItemCode", "Qty", "UOM", "ReserveCol1", "ReserveCol2", "ReserveCol3", "ReserveCol4", "ReserveCol5"}
                    lines.Columns.Add(c)
                Next
                lines.Rows.Add("Bolt", 4, 1, "BOLT", 4, "PCS", "", "", "", "", "")
                CType(screen.Controls.Find("gc", True).Single(), DevExpress.XtraGrid.GridControl).DataSource = lines
                s.Messages.Clear()
                s.Exec("EXEC sp_rename 'PUR_SDR_B_TXNRELPARTY', 'PUR_SDR_B_OFF'")
                Assert.False(CBool(screen.GetType().GetMethod("IsSavedSalesDeliveryOrder", flags).Invoke(screen, Nothing)))
                s.Exec("EXEC sp_rename 'PUR_SDR_B_OFF', 'PUR_SDR_B_TXNRELPARTY'")
                Assert.Equal("Msg_COM_SAVE_FAILED", s.Messages.Last())
                Assert.Equal(1, CInt(s.Rows("SELECT COUNT(*) FROM SALESDELIVERYORDER").Rows(0)(0)))
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    Private Shared Function NewDeliveryOrder(s As Session, txnNo As String, revTxnNo As Integer) As clsNewSalesDeliveryOrder
        Dim d As New clsNewSalesDeliveryOrder(s.Db)
        d.MasterRow = New clsNewSalesDeliveryOrder.SalesDeliveryOrderMasterTable With {.strTxnNo = txnNo, .intCompanyID = s.Co, .intRevTxnNo = revTxnNo}
        d.ClearMasterRev()
        d.AddMasterRev(New clsNewSalesDeliveryOrder.SalesDeliveryOrderRevRelTable With {
            .strRevisionNo = "1", .strStatus = "Draft", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin", .dtModDate = Today,
            .strCustCode = "C1", .strCustName = "Customer One", .strBillTo = "", .strContact = "", .strTelNo = "", .strFaxNo = "",
            .strCustPoNo = "", .strPayTerm = "30", .strSalesRep = "", .strCurrency = "THB", .strShipTo = "", .strRemark = "",
            .intCompanyID = s.Co, .strReserveCol1 = "", .strReserveCol2 = "", .strReserveCol3 = "", .strReserveCol4 = "",
            .strReserveCol5 = "", .strReserveCol6 = "", .strReserveCol7 = "", .strReserveCol8 = "", .strReserveCol15 = ""})
        d.ClearRevDetail()
        d.AddRevDetail(New clsNewSalesDeliveryOrder.SalesDeliveryOrderRevRelDetailTable With {
            .intIdx = 1, .ItemCode = "BOLT", .ItemDesc = "Bolt", .Qty = 4, .UOM = "PCS", .SerialNo = "", .BatchNo = "", .LotNo = "",
            .Packing = "", .ReserveCol3 = "", .ReserveCol4 = "", .ReserveCol5 = "", .CompanyID = s.Co})
        d.AttachmentTable = New DataTable
        d.FromConvertToInfo = New SalesModuleConvertToInfo
        Return d
    End Function

    ' The return tab opens from the sales tree; a return is saved the way the screen's Save
    ' (IsSavedSalesReturnOK) builds it: numbered, its revision and its returned line written.
    <Fact>
    Public Sub SalesReturnIsNumberedAndSavedWithItsLine()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("รับคืนสินค้าจากการขาย")
                Assert.NotNull(s.Main.CtrlFrmSalesReturn)
                Dim r As New clsNewSalesReturn(s.Db)
                r.MasterRow = New clsNewSalesReturn.SalesReturnMasterTable With {.strTxnNo = "(NEW)", .intCompanyID = s.Co, .intRevTxnNo = -1}
                r.ClearMasterRev()
                r.AddMasterRev(New clsNewSalesReturn.SalesReturnRevRelTable With {
                    .strRevisionNo = "1", .strStatus = "PREPARED", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin", .dtModDate = Today,
                    .strCustCode = "C1", .strCustName = "Customer One", .strBillTo = "", .strContact = "", .strTelNo = "", .strFaxNo = "",
                    .strCustPoNo = "", .strPayTerm = "30", .strSalesRep = "Nok", .strCurrency = "THB", .strShipTo = "", .strRemark = "",
                    .intCompanyID = s.Co, .strReserveCol1 = "", .strReserveCol2 = "", .strReserveCol3 = "", .strReserveCol4 = "",
                    .strReserveCol5 = "", .strReserveCol6 = "", .strReserveCol7 = "", .strReserveCol8 = "", .strReserveCol15 = "", .ReturnAmount = 10})
                r.ClearRevDetail()
                Dim noDate = Common.GetDateTime(DBNull.Value)
                r.AddRevDetail(New clsNewSalesReturn.SalesReturnRevRelDetailTable With {
                    .intIdx = 1, .strTxnNo = "DO-1", .strTxnType = "DO", .strItemCode = "BOLT", .strItemDesc = "Bolt", .DeliveredQty = 4,
                    .ReturnedQty = 2, .UOM = "PCS", .Action = "IN", .Reason = "Broken", .strLctCode = "L1", .ItemType = "I", .intCompanyID = s.Co,
                    .DeliveredDate = Today, .dtReserveCol7 = noDate, .dtReserveCol8 = noDate, .ExpiryDate = noDate, .ProduceDate = noDate})
                r.AttachmentTable = New DataTable
                r.FromConvertToInfo = New SalesModuleConvertToInfo
                Assert.True(r.Save())
                Dim rev = r.MasterRow.intRevTxnNo
                Assert.Equal("SR 1", r.MasterRow.strTxnNo)
                Assert.Equal(rev, CInt(s.Rows("SELECT RevTxnNo FROM SaleRetMaster WHERE TxnNo = 'SR 1'").Rows(0)(0)))
                Assert.Equal("C1", CStr(s.Rows("SELECT strCustCode FROM SalesReturn WHERE intRevTxnNo = " & rev).Rows(0)(0)))
                Dim line = s.Rows("SELECT strTxnNo, strItemCode, ReturnedQty, Action FROM SalesReturn_SLRRRD WHERE intRevTxnNo = " & rev).Rows(0)
                Assert.Equal({"DO-1", "BOLT", "2", "IN"}, line.ItemArray.Select(Function(v) CStr(v)).ToArray())
                ' Its sales person is added to the sales-person list under the column the customer save uses (it wrote strSalesCode: the save failed).
                Assert.Equal("Nok", CStr(s.Rows("SELECT strSales FROM SalesPerson WHERE intCompanyID = " & s.Co).Rows(0)(0)))
                ' The next return takes the next number (the revisions' keys were drawn from the numbers' sequence: SR 1, SR 3, ...).
                r.MasterRow = New clsNewSalesReturn.SalesReturnMasterTable With {.strTxnNo = "(NEW)", .intCompanyID = s.Co, .intRevTxnNo = -1}
                Assert.True(r.Save())
                Assert.Equal({"SR 1", "SR 2"}, s.Rows("SELECT TxnNo FROM SaleRetMaster ORDER BY TxnNo").Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))))

                ' A return without lines is refused and leaves nothing behind.
                r.MasterRow = New clsNewSalesReturn.SalesReturnMasterTable With {.strTxnNo = "(NEW)", .intCompanyID = s.Co, .intRevTxnNo = -1}
                r.ClearRevDetail()
                Assert.False(r.Save())
                Assert.Equal(2, CInt(s.Rows("SELECT COUNT(*) FROM SaleRetMaster").Rows(0)(0)))
                ' A revision saved again overwrites its revision row only, not the return's own row of the same
                ' revision number (the update overwrote both).
                s.Exec("INSERT INTO SalesReturn (intTxnID, intSRID, strTxnNo, intRevTxnNo, strCustcode) VALUES (9, 0, 'SR 9', 90, 'C9')")
                r.MasterRow = New clsNewSalesReturn.SalesReturnMasterTable With {.strTxnNo = "SR 9", .intCompanyID = s.Co, .intRevTxnNo = 90}
                s.Db.OpenDB()
                Assert.True(r.SaveMasterRev(s.Db) AndAlso r.SaveMasterRev(s.Db))
                s.Db.CloseDB()
                Assert.Equal({"0|C9", "9|C1"}, s.Rows("SELECT intSRID, strCustcode FROM SalesReturn WHERE intRevTxnNo = 90 ORDER BY intSRID").Rows.Cast(Of DataRow).Select(Function(x) x(0) & "|" & x(1)))
                Assert.Empty(s.Messages)

                ' The tab's print, confirm and void take the open return the save fills (RevTxnNo,
                ' TxnNo; three pieces read copies nothing set): nothing while new.
                Dim screen = s.Main.CtrlFrmSalesReturn
                Assert.Equal({13.0, 14.0}, ReserveNumbersBuilt(screen)) ' the save wrote boxes 11 and 12 again as 13 and 14
                Assert.Equal({"", "", ""}, ReserveBoxesCleared(screen)) ' Clear cleared the date and 11 and 12 twice
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                screen.GetType().GetMethod("InitNewTransactionValue", flags).Invoke(screen, Nothing)
                For Each button In {"cmdPrint", "cmdConfirm"}
                    Click(screen.Controls.Find(button, True).Single())
                Next
                Assert.Empty(s.Messages)
                screen.GetType().GetProperty("RevTxnNo", flags).SetValue(screen, rev)
                screen.GetType().GetProperty("TxnNo", flags).SetValue(screen, "SR 1")
                For Each button In {"cmdPrint", "cmdConfirm"}
                    Click(screen.Controls.Find(button, True).Single())
                Next
                ' Print opens the template choice; Confirm's open check reads SalesReturn columns of
                ' another design (active_flag, Revision, PrevTxnNo: clsNewSalesReturn.vb:197) and finds
                ' the return closed.
                Assert.Equal({"XtraFrmDocSelector", "Msg_SalesTxnndThereafterClosed"}, s.Messages.Where(Function(m) Not m.StartsWith("Fail to load customize label")))
                Dim listRow As New DataTable
                listRow.Columns.Add("SOReturnNo") : listRow.Columns.Add("RevTxnNo") : listRow.Columns.Add("SONO")
                ' A list row (its load raised as the tab shows it) asks the class for the return's header as
                ' "Normal", the case it has (it asked "SalesReturn"): the header is found and read under the
                ' BCT_* names, which SaleRetMaster does not carry (XtraFrmSalesReturn.MasterDataAndSalesSearch.vb:96).
                LoadStop(screen)
                Dim open = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() screen.GetType().GetMethod("GetTxnMasterRow", flags).Invoke(screen, {listRow.Rows.Add("SR 1", rev, "")}))
                Assert.Contains("'BCT_SO_NO'", open.InnerException.Message)
                ' A header row's reserve dates 9 and 10 fill their own boxes and leave the transaction date its own (both were written to the transaction date).
                Assert.Equal({New Date(2026, 3, 1), New Date(2026, 1, 15), New Date(2026, 1, 16)}, HeaderDatesShown(screen, GetType(clsConstant), clsConstant.BCT_DATE, clsConstant.BCT_RESERVE_COL_9, clsConstant.BCT_RESERVE_COL_10))
                ' A sales person typed into the box (its list filled as the load fills it, which stops at the customer
                ' lookup's blank SQL) is added to the list under the column it shows (the add wrote "SalesPerson").
                Record.Exception(Sub() screen.GetType().GetMethod("BindLookupToGrid", flags).Invoke(screen, Nothing))
                Dim repBox = CType(screen.Controls.Find("glkSalesInCharge", True).Single(), DevExpress.XtraEditors.GridLookUpEdit)
                repBox.Text = "Nok"
                Assert.Contains("Nok", CType(repBox.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(x) x("Description").ToString()))
                ' The list search takes the advanced search's criteria (it read clsResultAdvancedSearch, set by nothing, where
                ' Advanced Search fills m_AdvancedSearchReturn): the customer-name filter reaches its query, over another
                ' design's tables (aad, view_transaction, clsNewSalesReturn.vb:283).
                screen.GetType().GetField("m_AdvancedSearchReturn", flags).SetValue(screen, New clsResultAdvancedSearchSales With {.CustomerName = "NoSuchReturnCustomer"})
                Record.Exception(Sub() screen.GetType().GetMethod("GetSalesReturnDetail", flags).Invoke(screen, {screen}))
                Assert.Contains("NoSuchReturnCustomer", s.Unsupported())
                ' The tab's Save converts a return at the day's rate into the home currency (it looked the rate up
                ' into the stock-in operation setting: none found, a return in dollars was saved at 1); its closing
                ' steps then stop at the header set a list row's load fills.
                s.Exec("INSERT INTO tbCurrencyConvert (strFromCurrency, strToCurrency, dblConvertRatio, dtFromDate, intCompanyID) VALUES ('USD', 'THB', 4.2, '2020-01-01', " & s.Co & ")")
                For Each box In {"glkCurrency", "glkPaymentTerm"} ' (listed as the load lists them)
                    Dim listed = CType(screen.Controls.Find(box, True).Single(), DevExpress.XtraEditors.LookUpEdit).Properties
                    Dim item = CType(listed.DataSource, DataTable).Rows.Add()
                    item(listed.ValueMember) = If(box = "glkCurrency", "USD", "30") : item(listed.DisplayMember) = item(listed.ValueMember)
                Next
                For Each box In {"glkCustomer", "glkCurrency", "glkOperationTask", "glkPaymentTerm"}
                    CType(screen.Controls.Find(box, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = If(box = "glkCurrency", "USD", If(box = "glkPaymentTerm", "30", "C1"))
                Next
                Dim returned As New DataTable
                For Each c In {"LineID", "intIdx", "ItemCode", "strItemCode", "ReturnedQty", "UOM", "DeliveredDate"}
                    returned.Columns.Add(c)
                Next
                returned.Rows.Add("", 1, "BOLT", "BOLT", 2, "PCS", Today)
                CType(screen.Controls.Find("gc", True).Single(), DevExpress.XtraGrid.GridControl).DataSource = returned
                screen.GetType().GetMethod("InitNewTransactionValue", flags).Invoke(screen, Nothing)
                screen.GetType().GetProperty("TxnNo", flags).SetValue(screen, "(NEW)") ' (a new return's number is a hidden name)
                screen.GetType().GetField("m_FromConvertToInfo", flags).SetValue(screen, New SalesModuleConvertToInfo) ' (the load's InitDefaultValue, which it stops before)
                Dim saved = Record.Exception(Sub() screen.GetType().GetMethod("IsSavedSalesReturnOK", flags).Invoke(screen, Nothing))
                Assert.IsType(Of NullReferenceException)(saved.InnerException)
                Assert.Equal(4.2, CDbl(s.Rows("SELECT cRatio FROM SalesReturn WHERE strCurrency = 'USD'").Rows(0)(0)))
                ' A return quantity of 0 typed into a line is refused and its cell cleared (the check asked for two columns at once and let it stand).
                Dim typed As New DataTable : typed.Columns.Add("ItemCode") : typed.Columns.Add("ReturnQty") : typed.Rows.Add("BOLT", "2")
                CType(screen.Controls.Find("gc", True).Single(), DevExpress.XtraGrid.GridControl).DataSource = typed
                s.Messages.Clear()
                CType(CType(screen.Controls.Find("gc", True).Single(), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView).SetRowCellValue(0, "ReturnQty", "0")
                Assert.Equal({"Msg_COM_MUST_POSITIVE_NUMERIC"}, s.Messages)
                Assert.True(IsDBNull(typed.Rows(0)("ReturnQty")))
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' A return's void (the type its class handles, "SRET") marks the revision void and reports
    ' it done (its COMMIT had no BEGIN TRAN: the COMMIT failed, then the ROLLBACK, and the void threw).
    <Fact>
    Public Sub SalesReturnVoidMarksTheRevisionVoid()
        Using s As New Session()
            s.Exec("INSERT INTO REV_REL_MASTER (intRevTxnNo, strStatus) VALUES (7, 'P')")
            Assert.True(New clsNewSalesReturn(s.Db).VoidTxn(New VoidInfo With {.strType = "SRET", .strTxnNo = "SR 7", .intRevTxnNo = 7}))
            Assert.Equal("V", CStr(s.Rows("SELECT strStatus FROM REV_REL_MASTER WHERE intRevTxnNo = 7").Rows(0)(0)))
        End Using
    End Sub

    ' A returned item picked in the return's line grid finds the return's revision lines through the
    ' revision's link rows, by the return each row refers to (RefTxnNo; it joined the link row's own
    ' number, TxnNo, and found nothing).
    <Fact>
    Public Sub SalesReturnItemPickFindsTheRevisionLinesOfItsReturn()
        Using s As New Session()
            For Each statement In {"INSERT INTO SalesReturnRev (TxnNo, item_code, location_id, Qty, TotalAmount, ExtraDisc, UOM) VALUES ('1', 'BOLT', 1, 2, 10, 0, 'PCS')",
                             "INSERT INTO SalesReturnRevRel (RevTxnNo, RefTxnNo, TxnNo, active_flag) VALUES (1, 'SR1', 'REL1', 'Y')",
                             "INSERT INTO SalesReturn (TxnNo, CustCode, RefTxnNo, schedule_delivery_date) VALUES ('SR1', 'C1', 'DR1', GETDATE())",
                             "INSERT INTO SalesReturnDet (TxnNo, item_code, location_id, Qty, company_id) VALUES ('SR1', 'BOLT', 1, 2, " & s.Co & ")",
                             "INSERT INTO SalesInvoice (TxnNo, RefTxnNo, schedule_delivery_date) VALUES ('SI1', 'D1', DATEADD(day, -1, GETDATE()))",
                             "INSERT INTO salesInvoiceDet (TxnNo) VALUES ('SI1')",
                             "INSERT INTO Delivery (TxnNo) VALUES ('D1')",
                             "INSERT INTO DeliveryRel (RefTxnNo, TxnNo) VALUES ('D1', 'DR1')",
                             "INSERT INTO transaction_d (TxnNo, DocType, RefDate) VALUES ('1', 'SRR', GETDATE())"}
                s.Exec(statement)
            Next
            Dim found = New clsNewSalesReturn(s.Db).GetSalesReturnDetailsByItemCode(s.Co, "BOLT")
            Assert.Equal({"1|2|2"}, found.Tables("Details").Rows.Cast(Of DataRow).Select(Function(r) r("TxnNo") & "|" & r("Return Qty") & "|" & r("Sold Qty")))
        End Using
    End Sub

    ' The invoice tab's Confirm and Void take the open invoice (intRevNo, strTxnNo: the ones its
    ' save fills) and pass the type their class handles ("Invoicing"). Confirm, past its open check,
    ' stamps the revision confirmed and posts the customer statement; Print previews it; Convert To
    ' stops at a placeholder table name; Void marks the revision's rows deleted in the transaction it
    ' now begins.
    <Fact>
    Public Sub InvoiceIsConfirmedAndVoidedFromItsTab()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("บันทึกขายพร้อมใบกำกับภาษี")
                s.Exec("INSERT INTO tblInvoiceTxn (Rev_TXN_NO, RecordStatus) VALUES (5, 'A')")
                Dim screen = s.Main.CtrlFrmSalesInvoice
                Assert.Equal({13.0, 14.0}, ReserveNumbersBuilt(screen)) ' the save wrote boxes 11 and 12 again as 13 and 14
                Assert.Equal({"", "", ""}, ReserveBoxesCleared(screen)) ' Clear cleared the date and 11 and 12 twice
                For Each field In {"intRevNo:5", "strTxnNo:INV 5"}
                    Dim f = screen.GetType().GetField(field.Split(":"c)(0), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    f.SetValue(screen, Convert.ChangeType(field.Split(":"c)(1), f.FieldType))
                Next
                s.Exec("INSERT INTO tb_SIV2SI (fld_RevTxnNo, fld_Status) VALUES (5, '4')")
                ' An invoice line of 15 (excluded from the order's figures) fills the picking's two lines of 10 in turn.
                s.Exec("INSERT INTO tblInvoiceTxnItem (Company_ID, Item_code, Quantity, Rev_TXN_No, Item_Line_no, item_type, Exclude) VALUES (" & s.Co & ", 'BOLT', 15, 5, '1', 'SELL', 'True')")
                s.Exec("INSERT INTO tblPickingTxn (Rev_Txn_No, Txn_no) VALUES (5, '7')")
                s.Exec("INSERT INTO tblPickingTxnItem (Txn_no, Rev_Txn_Ref_No, item_code, Quantity, qty_Done_To_Invoice, Company_id) VALUES ('71', 7, 'BOLT', 10, 0, " & s.Co & "), ('72', 7, 'BOLT', 10, 0, " & s.Co & ")")
                Click(screen.Controls.Find("cmdConfirm", True).Single())
                Assert.Equal({"Msg_COM_CONFIRM_OKAY"}, s.Messages)
                Assert.Equal(15.0, CDbl(s.Rows("SELECT SUM(qty_Done_To_Invoice) FROM tblPickingTxnItem").Rows(0)(0))) ' (the second line took 15 again)
                Assert.False(IsDBNull(s.Rows("SELECT Confirmed_On FROM tblInvoiceTxn WHERE Rev_TXN_NO = 5").Rows(0)(0)))
                Assert.Equal(1, CInt(s.Rows("SELECT COUNT(*) FROM tblCusterStatement").Rows(0)(0)))
                ' The confirmed invoice's buttons are its CONFIRMED case's: Print and Convert To (its status read "Unallocated", no case).
                Assert.Equal("Confirmed", screen.Controls.Find("txtStatus", True).Single().Text)
                Assert.DoesNotContain(True, {"dtpReserveCol9", "spnReserveCol13", "spnReserveCol14"}.Select(Function(n) screen.Controls.Find(n, True).Single().Enabled)) ' locked with the others (it locked the date and 11 and 12 twice)
                Assert.True(screen.Controls.Find("cmdPrint", True).Single().Enabled And screen.Controls.Find("cmdConvertTo", True).Single().Enabled)
                ' The confirmed invoice opened for editing (Edit Doc) and saved without its customer fails the
                ' save's checks and leaves the customer statement as the confirm posted it (the save posted
                ' the invoice again before its checks).
                Dim posted = s.Rows("SELECT * FROM tblCusterStatement")
                s.Messages.Clear()
                screen.GetType().GetMethod("EnableControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {"True"}) ' (Edit Doc's, for a user allowed to edit)
                Click(screen.Controls.Find("cmdSave", True).Single())
                Assert.Equal({"Msg_ENTER_CUSTOMER", "Msg_COM_SAVE_FAILED"}, s.Messages)
                Assert.Equal(posted.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)), s.Rows("SELECT * FROM tblCusterStatement").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
                screen.GetType().GetMethod("EnableControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {"Confirmed"})
                s.Messages.Clear()
                ' Print previews the confirmed invoice with the chosen template and the company heading.
                Dim shown = PrintWith(s, screen, "Inv", "Invoice", New XtraRptInvoiceNo())
                Assert.Equal(2, shown.Count)
                Assert.Contains("Invoice", shown(1))
                Assert.Contains(ProgramSession.CompanyName, shown(1))
                ' Convert To's delivery order asks the picking's remaining lines of a table named by the
                ' resource DB_TABLE_SALESINVOICE, which holds its own name, and would count them with SQL
                ' no server runs (clsNewSalesPicking.vb:244-256): it finds none. Its delivery check first finds 2.5
                ' of the invoice's item still in the warehouse (its item numbers were put in the SQL unquoted).
                s.Exec("INSERT INTO InvoiceItem (invoice_no_revision, sales_invoice_no_item_no) VALUES ('5', 'INV 5-1')")
                s.Exec("INSERT INTO WarehouseTransactionDetail (company_id, sales_invoice_no_item_no, warehouse_active_qty) VALUES (" & s.Co & ", 'INV 5-1', 2.5)")
                screen.GetType().GetMethod("ConvertToMenu_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {New ToolStripMenuItem With {.Tag = "Delivery Order"}, EventArgs.Empty})
                Assert.Equal({"Msg_SI_ALLOCATED_ALL_INVOICE"}, s.Messages)
                s.Messages.Clear()
                Click(screen.Controls.Find("cmdVoid", True).Single())
                Assert.Equal({"Msg_COM_SO_VOID", "Msg_COM_VOID_OKAY"}, s.Messages)
                Assert.Equal("D", CStr(s.Rows("SELECT RecordStatus FROM tblInvoiceTxn WHERE Rev_TXN_NO = 5").Rows(0)(0)))
                ' The voided invoice's buttons are its DELETED case's (its status "Void" took the editable else).
                Assert.False(screen.Controls.Find("cmdSave", True).Single().Enabled)
                ' A conversion the main window hands the open tab (as a delivery order's Convert To does) is
                ' the one its InitConvertFromData reads (ConvertInfo, a copy nothing set): one already
                ' converted loads nothing again. A new one stops at the transaction table nothing fills
                ' (dsTransaction, XtraFrmInvoiceNo.ConvertFromPickingAndDelivery.vb:208).
                s.Messages.Clear()
                s.Main.CallSalesInvoiceToTabPage(XtraFrmMain.SalesModule.ViewSalesInvoice, s.Main.CtrlFrmSalesInvoice, s.Main.TpSalesInvoice, New SalesModuleConvertToInfo With {.AlreadyConvert = True, .FromTxnNo = "DO 1"})
                Assert.Equal("DO 1", screen.FromConvertToInfo.FromTxnNo)
                Assert.Empty(s.Messages)
                ' A delivery order's conversion (its type as the delivery order's Convert To fills it) is taken by
                ' the delivery order case (it compared "DO", no sender's type) and stops at dsTransaction.
                Dim converted = Record.Exception(Sub() s.Main.CallSalesInvoiceToTabPage(XtraFrmMain.SalesModule.ViewSalesInvoice, s.Main.CtrlFrmSalesInvoice, s.Main.TpSalesInvoice, New SalesModuleConvertToInfo With {.FromType = "SalesDeliveryOrder", .FromTxnNo = "DO 1", .FromRevNo = 3}))
                Assert.IsType(Of NullReferenceException)(converted)
                Assert.Contains("InitConvertFromData", converted.StackTrace)
                ' A list row pressed with the list searched by invoice number asks the class for that
                ' invoice's header (the press's cases compared project-added resources holding their own
                ' names, COL_TXN_NO, ..., no item of the search box): the header query reads tables of
                ' another design, nothing writes them (tblARInvoice, tblUDC, clsNewSalesInvoice.TransactionMasterDetailAndSaveMaster.vb:37).
                CType(screen.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).EditValue = "Invoice No"
                Dim listRow As New DataTable
                listRow.Columns.Add("INVOICENO") : listRow.Columns.Add("REVISIONTXNNO") : listRow.Columns.Add("SONO")
                listRow.Rows.Add("INV 5", 5, "")
                Assert.DoesNotContain("tblUDC", s.Unsupported())
                PressFirstRow(screen, listRow)
                Assert.Contains("tblUDC", s.Unsupported())
                Assert.Empty(s.Messages)
                ' A new invoice's Save compares the revision box with the open revision's text, which a new
                ' invoice, the load and the save keep (strRevNo, read there, was set by nothing but a save: it
                ' threw), and hands the invoice to its class, which stops at the stripped "NP"/"RB" statements.
                screen.GetType().GetMethod("InitNewTransactionValue", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, Nothing)
                ' A new invoice is none to confirm: its number and revision key are the ones Confirm reads (a new
                ' invoice set m_TxnCode/m_EditRowID: Confirm confirmed the voided invoice 5 again).
                Click(screen.Controls.Find("cmdConfirm", True).Single())
                Assert.Empty(s.Messages)
                CType(screen.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "C1"
                CType(screen.Controls.Find("glkPaymentTerm", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "30"
                Dim save = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(screen.Controls.Find("cmdSave", True).Single()))
                Assert.Contains("'RB'", save.InnerException.Message)
                ' A sales person typed into the box (its list filled by the tab's load, which stops at the customer
                ' lookup's blank SQL) is added to the list under the column it shows (the add wrote "SalesRep").
                LoadStop(screen)
                Dim repBox = CType(screen.Controls.Find("glkSalesInCharge", True).Single(), DevExpress.XtraEditors.GridLookUpEdit)
                repBox.Text = "Nok"
                Assert.Contains("Nok", CType(repBox.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(x) x("Description").ToString()))
                ' A header row's custom dates 1 and 2 fill reserve dates 9 and 10 and leave the transaction date its own
                ' (both were written to the transaction date).
                Dim header As New DataTable
                For Each c In GetType(clsNewSalesOrder).GetFields().Where(Function(f) f.IsLiteral AndAlso f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(Nothing))).Distinct(StringComparer.OrdinalIgnoreCase)
                    header.Columns.Add(c, GetType(Object))
                Next
                Dim headerRow = header.Rows.Add()
                headerRow(clsNewSalesOrder.Created_UTC) = New Date(2026, 3, 1) : headerRow(clsNewSalesOrder.UDF_CSTM_DATE1) = New Date(2026, 1, 15) : headerRow(clsNewSalesOrder.UDF_CSTM_DATE2) = New Date(2026, 1, 16)
                Dim headerSet As New DataSet : headerSet.Tables.Add(header)
                screen.GetType().GetMethod("PopulateTxnMasterData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {headerSet})
                Assert.Equal({New Date(2026, 3, 1), New Date(2026, 1, 15), New Date(2026, 1, 16)}, {"dtTxnDate", "dtpReserveCol9", "dtpReserveCol10"}.Select(Function(n) CDate(CType(screen.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue)))
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' The shipping tab opens from the sales tree; a shipping list (driver, truck, ship method) is
    ' numbered and saved with its revision and line. The screen's own row for a new list stops at
    ' hidden strings (XtraFrmShipList.RevisionValuesAndGridEditing.vb:132 status Decode(3296928), :139 the date's separator), so
    ' the test gives the status and date itself. The tab's Load (raised as the program shows it)
    ' builds the list panel, then stops clearing the document: the master scheme it fills has no
    ' SONo, ShipSameBillTo (XtraFrmShipList.InitAndClear.vb:327). A list row opens the saved list (it asked the
    ' class for "NewSalesShipBalance", a type none of its reads has, and copied the header into a set
    ' nothing created): its number is shown, then the header query's master table lacks the
    ' revision's columns, which the save writes to T0300_Job_MASTER_REL (strContact, clsNewSalesShip.vb:643).
    ' The screen's Void voids the open list.
    <Fact>
    Public Sub ShippingListIsNumberedAndSavedWithItsDriverAndTruck()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("ใบส่งสินค้า")
                Assert.NotNull(s.Main.CtrlFrmSalesShipping)
                Dim sh As New clsNewSalesShip(s.Db)
                sh.MasterRow = New clsNewSalesShip.SalesShipMasterTable With {.strTxnNo = "<NEW>", .intCompanyID = s.Co, .intRevTxnNo = -1}
                sh.ClearMasterRev()
                sh.AddMasterRev(New clsNewSalesShip.SalesShipRevRelTable With {
                    .strRevisionNo = "1", .strStatus = "DRAFT", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin", .dtModDate = Today,
                    .strCustCode = "C1", .strCustName = "Customer One", .strBillTo = "", .strContact = "", .strTelNo = "", .strFaxNo = "",
                    .strCustPoNo = "", .strPayTerm = "30", .strSalesRep = "", .strCurrency = "THB", .strShipTo = "", .strRemark = "",
                    .Priority = "", .Ship_By = "", .strMultipleSoNo = "",
                    .intCompanyID = s.Co, .strReserveCol1 = "", .strReserveCol2 = "", .strReserveCol3 = "", .strReserveCol4 = "",
                    .strReserveCol5 = "", .strReserveCol6 = "", .strReserveCol7 = "", .strReserveCol8 = "", .strReserveCol15 = ""})
                sh.ClearRevDetail()
                sh.AddRevDetail(New clsNewSalesShip.SalesShipRevRelDetailTable With {
                    .intIdx = 1, .dtShippedDate = Today, .strPackageNo = "BOX1", .strShipMethod = "TRUCK", .strTrackingNo = "", .bShip = True,
                    .strDriverName = "Somchai", .strTruckName = "T1", .strDriverID = "D1", .strRefNo = "PK-1", .strReserveCol3 = "",
                    .strReserveCol4 = "", .strReserveCol5 = "", .intCompanyID = s.Co})
                sh.AddRevDetail(New clsNewSalesShip.SalesShipRevRelDetailTable With {.intIdx = 2, .strPackageNo = "BOX2", .strShipMethod = "", .strTrackingNo = "",
                    .strDriverName = "Lek", .strTruckName = "", .strDriverID = "", .strRefNo = "", .strReserveCol3 = "", .strReserveCol4 = "", .strReserveCol5 = ""})
                sh.AttachmentTable = New DataTable
                sh.FromConvertToInfo = New SalesModuleConvertToInfo
                Assert.True(sh.Save())
                Dim rev = sh.MasterRow.intRevTxnNo
                Assert.Equal("SL-1", sh.MasterRow.strTxnNo)
                ' A second line not yet shipped has no shipped date (it took the first line's date).
                Assert.True(IsDBNull(s.Rows("SELECT strUserCol1 FROM T0030_SHIPLIST_DETAIL_REL WHERE intStrInfoKey = 2").Rows(0)(0)))
                Assert.Equal(rev, CInt(s.Rows("SELECT intRevTxnNo FROM T0030_SHIPLIST_MASTER_REL WHERE strTxnNo = 'SL-1'").Rows(0)(0)))
                Assert.Equal("C1", CStr(s.Rows("SELECT strCustomerCode FROM T0300_Job_MASTER_REL WHERE intRevTxnNo = " & rev).Rows(0)(0)))
                Dim line = s.Rows("SELECT strUserCol3, strUserCol6, strUserCol8 FROM T0030_SHIPLIST_DETAIL_REL WHERE intSORevTxnNo = " & rev).Rows(0)
                Assert.Equal({"TRUCK", "Somchai", "T1"}, line.ItemArray.Select(Function(v) CStr(v)).ToArray())
                ' The Print's preview (clsPreviewSetting.vb:1764) reads those lines (it read T0350/intRevTxnNo, written by nothing).
                Dim printed = sh.GetTransactionDetail(New clsNewSalesShip.GetTxnCriteria With {.strType = EnumDocType.SHP, .intRevTxnNo = rev}).Tables(0)
                Assert.Equal({"Somchai", "Lek"}, printed.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("strUserCol6"))))
                ' The delivery order tab's search of open shipping lists filters by the number in its DO box and by
                ' the sales order number in its SO box (it took the DO number only when a shipping list number was
                ' given, and the SO filter from that shipping list number, which the tab never gives).
                For Each no In {"SL-8", "SL-9"}
                    s.Exec("INSERT INTO T0300_Job_MASTER_REL (strTxnNo, intRevTxnNo, intRevisionNo, intCompanyID, strStatusCode) VALUES ('" & no & "', 80, " & no.Last() & ", " & s.Co & ", 'OPEN')")
                    s.Exec("INSERT INTO T0400_Job_DETAIL_REL (strTxnNo, intRevTxnNo, intCompanyID, strStatusCode, strSalesOrderNo) VALUES ('" & no & "', 80, " & s.Co & ", 'OPEN', 'SO-" & no.Last() & "')")
                Next
                Dim found = sh.GetSalesShipDetailByDeliveryOrder(s.Co, New clsNewSalesShip.SearchSalesShipCriteria With {.strDONo = "SL-9"}).Tables(0)
                Assert.Equal({"SL-9"}, found.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("strTxnNo"))))
                found = sh.GetSalesShipDetailByDeliveryOrder(s.Co, New clsNewSalesShip.SearchSalesShipCriteria With {.strDONo = "", .strSoNo = "SO-9"}).Tables(0)
                Assert.Equal({"SL-9"}, found.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("strTxnNo"))))
                Assert.Empty(s.Messages)

                Dim screen = s.Main.CtrlFrmSalesShipping
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                screen.GetType().GetProperty("m_intRevTxnNo", flags).SetValue(screen, rev)
                screen.GetType().GetProperty("m_strTxnNo", flags).SetValue(screen, "SL-1")
                Assert.Equal({"", "", ""}, ReserveBoxesCleared(screen)) ' Clear cleared the date and 11 and 12 twice
                ' The Clear button (it stops at the master scheme's SONo) blanks the ship-by and priority boxes the save
                ' writes (its customer reset named neither, as packing's and picking's do: the next list carried them).
                Dim shipBy = CType(screen.Controls.Find("glkShipBy", True).Single(), DevExpress.XtraEditors.BaseEdit), priority = CType(screen.Controls.Find("glkPriority", True).Single(), DevExpress.XtraEditors.BaseEdit)
                shipBy.EditValue = "Somchai" : priority.EditValue = "HIGH"
                Record.Exception(Sub() Click(screen.Controls.Find("cmdClear", True).Single()))
                Assert.Equal({"", ""}, {CStr(shipBy.EditValue), CStr(priority.EditValue)})
                Dim load = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() screen.GetType().GetMethod("frmShipping_Load", flags).Invoke(screen, {screen, EventArgs.Empty}))
                Assert.Contains("'SONo'", load.InnerException.Message)
                Dim listRow As New DataTable
                listRow.Columns.Add("ShipNo") : listRow.Columns.Add("Rev") : listRow.Columns.Add("SONo")
                Dim open = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() screen.GetType().GetMethod("GetTxnMasterRow", flags).Invoke(screen, {listRow.Rows.Add("SL-1", rev, "")}))
                Assert.Equal("SL-1", screen.Controls.Find("txtTxnNo", True).Single().Text)
                Assert.Contains("'strContact'", open.InnerException.Message)
                CType(screen.Controls.Find("cmdVoid", True).Single(), DevExpress.XtraEditors.SimpleButton).PerformClick()
                Assert.Equal("VOID", CStr(s.Rows("SELECT strStatusCode FROM T0030_SHIPLIST_MASTER_REL WHERE intRevTxnNo = " & rev).Rows(0)(0)))
                Assert.Contains("Msg_COM_VOID_OKAY", s.Messages)
                ' The void locks the reserve boxes 9, 13 and 14 with the others (it locked the date and 11 and 12 twice).
                Assert.DoesNotContain(True, {"dtpReserveCol9", "spnReserveCol13", "spnReserveCol14"}.Select(Function(n) screen.Controls.Find(n, True).Single().Enabled))
                ' The list searched by packing list number binds the packing lists found to the panel (through a list
                ' set it now creates), joined by the list's revision and company as the packing save writes them
                ' (it read DOP.Rev_No, DOR.ToRev_No and DOR.Company_ID, which nothing wrote), then stops at the amount
                ' column, which neither they nor the panel carry (XtraFrmShipList.SourceListsVoidAndSave.vb:185). One pressed has its lines
                ' read under the type the tab sends ("DO"; the class compared "ConvertIntoShipping", which no caller
                ' sends), by its revision (To_Rev_No), and numbering them stops at INT, which that query lacks
                ' (XtraFrmShipList.LoadAndConvertFrom.vb:392).
                Dim pack = NewPacking(s, "NEW", -1)
                Assert.True(pack.Save())
                Dim search = Record.Exception(Sub() CType(screen.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).EditValue = "Packing List No")
                Assert.IsType(Of NullReferenceException)(search)
                Dim listed = Assert.IsType(Of DataView)(CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).DataSource)
                Assert.Equal({"True", "1"}, {CStr(listed.Table.Columns.Contains("PackReferenceNo")), CStr(listed.Count)}) ' (it kept the voided shipping list)
                Assert.Equal(pack.MasterRow.strTxnNo, CStr(listed(0)("PackReferenceNo")))
                screen.FromConvertToInfo = New SalesModuleConvertToInfo ' (the load's InitDefaultValue, which it stops before)
                Dim packRow As New DataTable
                packRow.Columns.Add("strPackNo") : packRow.Columns.Add("intRevTxnNo") : packRow.Columns.Add("strSONO")
                packRow.Rows.Add(pack.MasterRow.strTxnNo, pack.MasterRow.intRevTxnNo, "")
                Dim converted = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() PressFirstRow(screen, packRow))
                Assert.Contains("'INT'", converted.InnerException.Message)
                ' The sales order search takes the advanced search's criteria (it read theSearchSo, set by nothing, where
                ' Advanced Search fills advancedSearch): the customer-name filter reaches its query, over another design's
                ' tables (chronos_sales_order, clsNewSalesOrder.DetailByDeliveryShippingPacking.vb:260).
                screen.GetType().GetField("advancedSearch", flags).SetValue(screen, New clsResultAdvancedSearchSales With {.CustomerName = "Nobody"})
                Assert.DoesNotContain("@CustomerName", s.Unsupported())
                Record.Exception(Sub() screen.GetType().GetMethod("GetSalesDetails", flags).Invoke(screen, {screen}))
                Assert.Contains("@CustomerName", s.Unsupported())
                ' A header row's reserve dates 9 and 10 fill their own boxes and leave the transaction date its own (both were written to the transaction date).
                Assert.Equal({New Date(2026, 3, 1), New Date(2026, 1, 15), New Date(2026, 1, 16)}, HeaderDatesShown(screen, GetType(XtraFrmShipList).GetNestedType("_strEventSalesConstantTxnType", Reflection.BindingFlags.NonPublic), "dtTxnDate", "dtReserveCol9", "dtReserveCol10"))
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' A new packing, shipping, delivery order, invoice or return tab's "add more info" link
    ' hands the customer's extra info to the more-info dialog (the set it hands was created by
    ' nothing: each link threw before the dialog opened).
    <Fact>
    Public Sub MoreInfoLinkOfEachNewTabOpensTheMoreInfoDialog()
        Using s As New Session()
            For Each entry In {"ใบจัดสินค้า", "ใบส่งสินค้า", "ใบสั่งจำหน่าย", "บันทึกขายพร้อมใบกำกับภาษี", "รับคืนสินค้าจากการขาย"}
                s.Main.CallSalesModuleScreen(entry)
            Next
            For Each screen As Form In {s.Main.CtrlFrmSalesPackList, s.Main.CtrlFrmSalesShipping, s.Main.CtrlFrmSalesDeliveryOrder, s.Main.CtrlFrmSalesInvoice, s.Main.CtrlFrmSalesReturn}
                s.Messages.Clear()
                Click(screen.Controls.Find("HyperLinkAddMoreInfo", True).Single())
                Assert.Equal({"XtraFrmCustAddMoreInfo"}, s.Messages)
            Next
        End Using
    End Sub

    ' The cash sale tab opens from the sales tree; its save writes the header, revision and line,
    ' then stops where each line's last price for the customer is looked up with hidden SQL
    ' (clsNewSalesOrder.SaveAndVoid.vb:154, Decode(2601208), via clsNewCashSalesOrder.vb:1746): the whole save
    ' rolls back. The tab's Save of a completed sale and Save & Confirm of an open one ask for the
    ' currency and post no customer statement (they posted it before the save, whatever its result:
    ' the confirm posts it once it succeeds); given one, the save stops at the header's hidden date separator. The list panel's Search runs for the one search
    ' type its box lists (it compared "Invoice No.", which the box never holds, where the status fill
    ' and the list row compare CASHSALES), run when that type is chosen, and lists the saved sales in the list set (created by nothing)
    ' under the names the list row, Duplicate and the panel read (fld_CashNo/fld_TxnRevNo; the query
    ' selected strTxnNo/intRevTxnNo); it stops hiding the revision column, which the panel's designer
    ' columns lack (XtraFrmCashSalesOrder.TxnListVoidAndSave.vb:85: its one revision column is the load's "Rev",
    ' strRevisionNo). The listed row's load (the panel's row click, and Duplicate's) fills the header from
    ' the 32 fld_* columns it reads (the header query selected only the revision table's own str* names:
    ' it names them both now), then stops at the net amount's "dblTotalAmount" column, another design's
    ' line column name with a summary the grid lacks (XtraFrmCashSalesOrder.DetailGridRecords.vb:193). The
    ' open sale's Void voids its revision; an open one's Confirm confirms it, then adds it to the
    ' list under hidden column names in a list set the Search never fills (XtraFrmCashSalesOrder.RevisionValuesPriceAndTax.vb:37-44).
    <Fact>
    Public Sub CashSaleStopsAtTheHiddenLastPriceQuery()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("ขายสด/ชำระเงินสด")
                Assert.NotNull(s.Main.CtrlFrmCashSales)
                Dim c As New clsNewCashSalesOrder(s.Db)
                c.MasterRow = New clsNewCashSalesOrder.CashSalesOrderMasterTable With {.strTxnNo = "", .intCompanyID = s.Co, .intRevTxnNo = -1}
                c.AddMasterRev(New clsNewCashSalesOrder.CashSalesOrderRevRelTable With {
                    .strRevisionNo = "1", .strStatus = "Draft", .dtTxnDate = Today, .strCreator = "admin", .strModUser = "admin", .dtModDate = Today,
                    .strCustCode = "C1", .strCustName = "Customer One", .strBillTo = "", .strContact = "", .strTelNo = "", .strFaxNo = "",
                    .strCustPoNo = "", .strPayTerm = "30", .strSalesRep = "", .strCurrency = "THB", .strShipTo = "", .strRemark = "",
                    .dtRequestDeliveryDate = Today, .TaxTxnScheme = "", .intCompanyID = s.Co, .strReserveCol1 = "", .strReserveCol2 = "", .strReserveCol3 = "", .strReserveCol4 = "",
                    .strReserveCol5 = "", .strReserveCol6 = "", .strReserveCol7 = "", .strReserveCol8 = "", .strReserveCol15 = "", .cRatio = 1, .dblNetAmount = 20})
                c.AddRevDetail(New clsNewCashSalesOrder.CashSalesOrderRevRelDetailTable With {
                    .strItemCode = "BOLT", .dlbQty = 4, .strUOM = "PCS", .dblItemPrice = 5, .dblLineTotal = 20, .dblLocalLineTotal = 20,
                    .strFromCurr = "THB", .strToCurr = "THB", .dblCurrRatio = 1, .strReserveCol3 = "", .strReserveCol4 = "", .strReserveCol5 = "",
                    .IntCompanyID = s.Co, .TaxScheme = "", .ItemType = "I", .dtExpiryDate = Today, .dtProduceDate = Today})
                c.AttachmentTable = New DataTable
                c.FromConvertToInfo = New SalesModuleConvertToInfo
                Assert.False(c.Save())
                Assert.Contains("2601208", s.Unsupported())
                Assert.Equal(0, CInt(s.Rows("SELECT COUNT(*) FROM IN_TXN_MASTER_CASHSALES").Rows(0)(0)))
                s.Exec("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID) VALUES ('C1', 'Customer One', " & s.Co & ")")
                Dim screen = s.Main.CtrlFrmCashSales
                Assert.Equal({"", "", ""}, ReserveBoxesCleared(screen)) ' Clear cleared 11 and 12 twice
                s.Messages.Clear()
                Click(screen.Controls.Find("HyperLinkAddMoreInfo", True).Single()) ' (its set was created by nothing)
                Assert.Equal({"XtraFrmCustAddMoreInfo"}, s.Messages)
                ' (the customer pick, raised last, stops at "Customer Telephone 2", XtraFrmCashSalesOrder.InitAndClear.vb:28)
                For Each fld In {"txtStatus:Open", "txtNetAmount:20", "txtTxnNo:CS-1", "glkCustomer:C1"}
                    Try
                        CType(screen.Controls.Find(fld.Split(":"c)(0), True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = fld.Split(":"c)(1)
                    Catch ex As ArgumentException
                    End Try
                Next
                For Each fld In {"Completed:cmdSave", "Open:cmdSaveConfirm"}
                    screen.Controls.Find("txtStatus", True).Single().Text = fld.Split(":"c)(0)
                    s.Messages.Clear()
                    Click(screen.Controls.Find(fld.Split(":"c)(1), True).Single())
                    Assert.Equal({"Msg_ENTER_CURRENCY"}, s.Messages)
                    Assert.Empty(s.Rows("SELECT RefNo FROM tblCusterStatement").Rows)
                Next
                ' With a currency, a term and a line in the screen's line set, the checks pass (the lines are
                ' merged by item, location (strLocationCode, as the set names it), batch, serial and unit); the
                ' save then builds its date with a hidden separator (XtraFrmCashSalesOrder.RevisionValuesPriceAndTax.vb:190, 3034548).
                For Each fld In {"glkCurrency:THB", "glkPaymentTerm:30"}
                    CType(screen.Controls.Find(fld.Split(":"c)(0), True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = fld.Split(":"c)(1)
                Next
                clsNewCashSalesOrder.FillCashSalesOrderDetailScheme(screen.m_dsCashSalesOrderDetail)
                screen.m_dsCashSalesOrderDetail.Tables(0).Rows.Add(Nothing, "BOLT", "Bolt", 4, "PCS", 5, 0, 20)
                screen.GetType().GetMethod("AddFormatToGridColumn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, Nothing)
                s.Messages.Clear()
                Dim halt = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(screen.Controls.Find("cmdSaveConfirm", True).Single()))
                Assert.IsType(Of FormatException)(halt.InnerException)
                Assert.Contains("ConstructValueForMasterRev", halt.InnerException.StackTrace)
                Assert.Empty(s.Messages)
                Assert.Empty(s.Rows("SELECT RefNo FROM tblCusterStatement").Rows)
                s.Exec("INSERT INTO IN_TXN_MASTER_CASHSALES (intCompanyID, intRevTxnNo, strTxnNo) VALUES (" & s.Co & ", 5, 'CS-9')")
                s.Exec("INSERT INTO IN_TXN_MASTERREV_CASHSALES (intCompanyID, intRevTxnNo, strTxnNo, strStatus, dtTxnDate, strCusCode, strCusName, strCurrency, bShipToSame) VALUES (" & s.Co & ", 5, 'CS-9', 'Draft', '2026-01-02', 'C1', 'Customer One', 'THB', 0)")
                Dim searchBy = CType(screen.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit)
                ' (choosing the search type runs the search)
                Dim search = Assert.Throws(Of NullReferenceException)(Sub() searchBy.EditValue = searchBy.Properties.Items(0))
                Assert.Contains("GetCashSalesDetails", search.StackTrace)
                Dim listed = CType(screen.GetType().GetField("m_dsCashSalesOrderMasterDetail", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DataSet).Tables(0).Rows(0)
                Assert.Equal({"CS-9", "5", "C1"}, {CStr(listed("fld_CashNo")), CStr(listed("fld_TxnRevNo")), CStr(listed("strCusCode"))})
                ' The Search takes the advanced search's filters (it read a result of its own, set by nothing),
                ' and its customer, name, creator and sales rep filters and columns name the revision's (they
                ' named the master's, whose save writes only number, company and revision: nothing was
                ' listed), its number filter the master's strTxnNo (it named strTXNo, which nothing writes).
                CType(screen.GetType().GetField("SearchSalesInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), clsResultAdvancedSearchSales).CustomerName = "Nobody"
                Dim filtered = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(screen.Controls.Find("cmdSearch", True).Single())).InnerException
                Assert.Contains("GetCashSalesDetails", filtered.StackTrace) ' (the revision column, as above)
                Dim found = CType(screen.GetType().GetField("m_dsCashSalesOrderMasterDetail", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DataSet).Tables(0)
                Assert.Empty(found.Rows)
                CType(screen.GetType().GetField("SearchSalesInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), clsResultAdvancedSearchSales).CustomerName = "Customer"
                For Each fld In {"glkCashNo:CS-9", "glkSearchCustomer:C1"}
                    CType(screen.Controls.Find(fld.Split(":"c)(0), True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = fld.Split(":"c)(1)
                Next
                Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(screen.Controls.Find("cmdSearch", True).Single()))
                Assert.Equal(listed.ItemArray, CType(screen.GetType().GetField("m_dsCashSalesOrderMasterDetail", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DataSet).Tables(0).Rows(0).ItemArray)
                listed = CType(screen.GetType().GetField("m_dsCashSalesOrderMasterDetail", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), DataSet).Tables(0).Rows(0)
                Dim load = screen.GetType().GetMethod("GetTxnMasterRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim header = Assert.Throws(Of Reflection.TargetInvocationException)(Function() load.Invoke(screen, {listed, False})).InnerException
                Assert.Contains("CalculateNetAmount", header.StackTrace)
                Assert.Equal({"CS-9", "Draft", "THB", "2026-01-02"}, {screen.Controls.Find("txtTxnNo", True).Single().Text, screen.Controls.Find("txtStatus", True).Single().Text,
                    CStr(CType(screen.Controls.Find("glkCurrency", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue), CDate(CType(screen.Controls.Find("dtTxnDate", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue).ToString("yyyy-MM-dd")})
                screen.GetType().GetField("m_strTxnNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(screen, "CS-9")
                screen.GetType().GetField("m_iRevTxnNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(screen, 5)
                Assert.Contains("CalculateNetAmount", Record.Exception(Sub() Click(screen.Controls.Find("cmdDup", True).Single())).InnerException.StackTrace)
                ' Print's preview asks the class for its lines by the revision under the case they read ("CS"
                ' matched none); the header's case also takes the number, which the preview hands empty
                ' (clsPreviewSetting.vb:1825, clsNewCashSalesOrder.vb:861): the template choice, then a preview
                ' with the company heading.
                s.Exec("INSERT INTO IN_TXN_DETAILREV_CASHSALES (intCompanyID, intRevTxnNo, strItemCode, dbQty, TaxScheme) VALUES (" & s.Co & ", 5, 'BOLT', 4, 'VAT7')")
                s.Exec("INSERT INTO TaxScheme (strTaxCode, intCompanyID) VALUES ('VAT7', " & s.Co & ")")
                Dim preview = New clsPreviewSetting().GetTableForReportPreview(s.Db, clsPreviewSetting.ReportTypeEnum.CashSales, 5)
                Assert.Equal({0, 1}, preview.Tables.Cast(Of DataTable).Select(Function(t) t.Rows.Count))
                ' (with its tax scheme, read from the tax codes under S_TAX, which nothing wrote: now a view over the tax schemes)
                Assert.Equal({"BOLT", "VAT7"}, {CStr(preview.Tables(1).Rows(0)("strItemCode")), CStr(preview.Tables(1).Rows(0)("TaxScheme"))})
                Dim shown = PrintWith(s, screen, "Cash", "CashSales", CType(Activator.CreateInstance(GetType(clsPreviewSetting).Assembly.GetType("Chronos.EStockCard.XtraRptCashSalesOrder"), True), DevExpress.XtraReports.UI.XtraReport))
                Assert.Equal({"XtraFrmDocSelector", "ReportPreviewForm"}, shown.Select(Function(t) t.Split(":"c)(0)))
                Assert.Contains(ProgramSession.CompanyName, shown(1))
                s.Messages.Clear()
                Click(screen.Controls.Find("cmdVoid", True).Single())
                Assert.Equal("Msg_COM_VOID_OKAY", s.Messages.Last()) ' (after its question)
                Assert.Equal("Void", CStr(s.Rows("SELECT strStatus FROM IN_TXN_MASTERREV_CASHSALES WHERE strTxnNo = 'CS-9'").Rows(0)(0)))
                ' It shows the status its void case locks the sale under (it showed "Cancelled", a project-added
                ' name no case takes, and kept Save open).
                Assert.Equal({"Void", "False"}, {screen.Controls.Find("txtStatus", True).Single().Text, CStr(screen.Controls.Find("cmdSave", True).Single().Enabled)})
                Assert.DoesNotContain(True, {"spnReserveCol13", "spnReserveCol14"}.Select(Function(n) screen.Controls.Find(n, True).Single().Enabled)) ' locked as 11 and 12 are (it locked 11 and 12 twice)
                s.Exec("INSERT INTO IN_TXN_MASTERREV_CASHSALES (intCompanyID, intRevTxnNo, strTxnNo, strStatus, dtTxnDate) VALUES (" & s.Co & ", 6, 'CS-10', 'O', '2026-01-02')")
                screen.GetType().GetField("m_strTxnNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(screen, "CS-10")
                screen.GetType().GetField("m_iRevTxnNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(screen, 6)
                s.Messages.Clear()
                Dim relist = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(screen.Controls.Find("cmdConfirm", True).Single())).InnerException
                Assert.Equal({"Msg_COM_CONFIRM_OKAY"}, s.Messages)
                Assert.Equal(InTxnStatus.Confirm, CStr(s.Rows("SELECT strStatus FROM IN_TXN_MASTERREV_CASHSALES WHERE strTxnNo = 'CS-10'").Rows(0)(0)))
                Assert.Contains("UpdateBackTOLHSList", relist.StackTrace)
                ' A sale with a line goes on to its stock out (clsNewCashSalesOrder.vb:2160, AutoOUT): the stock proposal
                ' (clsOUT.ProposedLocationAndSerialNo) adds ItemUOM, LocationCode and the other columns its own SELECT
                ' already returns (clsOUT.vb:158), so the confirm fails and rolls its status back.
                s.Exec("INSERT INTO IN_TXN_MASTERREV_CASHSALES (intCompanyID, intRevTxnNo, strTxnNo, strStatus, dtTxnDate) VALUES (" & s.Co & ", 7, 'CS-11', 'O', '2026-01-02')")
                s.Exec("INSERT INTO IN_TXN_DETAILREV_CASHSALES (intCompanyID, intRevTxnNo, strItemCode, dbQty, strUOM) VALUES (" & s.Co & ", 7, 'BOLT', 4, 'PCS')")
                screen.GetType().GetField("m_strTxnNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(screen, "CS-11")
                screen.GetType().GetField("m_iRevTxnNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(screen, 7)
                s.Messages.Clear()
                Click(screen.Controls.Find("cmdConfirm", True).Single())
                Assert.Equal({"Msg_COM_CONFIRM_FAILED"}, s.Messages)
                Assert.Equal("O", CStr(s.Rows("SELECT strStatus FROM IN_TXN_MASTERREV_CASHSALES WHERE strTxnNo = 'CS-11'").Rows(0)(0)))
                Dim stockOut As New clsNewCashSalesOrder.AutoOUTResult With {.TotalDetails = {New clsNewCashSalesOrder.AutoOUTItemRow With {.ItemCode = "BOLT", .TrackNo = "0", .UOM = "PCS", .Qty = 4}}}
                Dim proposal = Assert.Throws(Of DuplicateNameException)(Function() New clsNewCashSalesOrder(s.Db).AutoOUT(stockOut))
                Assert.Contains("ProposedLocationAndSerialNo", proposal.StackTrace)
                ' A typed revision is checked under the sale's type, the case the check takes (as its revision
                ' button's: DocType.CashSales; it sent "CashSalesOrder", which no case takes), and stops at
                ' tblNewCashSales, which nothing writes (Chronos.BaseClass.vb:743).
                screen.Controls.Find("txtRevision", True).Single().Text = "2"
                screen.GetType().GetMethod("txtRevision_Validated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {Nothing, EventArgs.Empty})
                Assert.Contains("From tblNewCashSales", s.Unsupported())
                ' A sale with no customer and no ship-same-as-bill flag, loaded after C1's sale CS-9, shows no
                ' customer and an unticked box, and its load goes on to the same stop (it kept C1, then
                ' stopped converting the empty flag).
                s.Exec("INSERT INTO IN_TXN_MASTERREV_CASHSALES (intCompanyID, intRevTxnNo, strTxnNo, strStatus, dtTxnDate, strCurrency) VALUES (" & s.Co & ", 8, 'CS-12', 'Draft', '2026-01-03', 'THB')")
                Dim customerBox = CType(screen.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit)
                Assert.Equal("C1", CStr(customerBox.EditValue))
                Dim walkIn = listed.Table.NewRow()
                walkIn.ItemArray = listed.ItemArray
                walkIn("fld_CashNo") = "CS-12" : walkIn("fld_TxnRevNo") = 8
                Assert.Contains("CalculateNetAmount", Assert.Throws(Of Reflection.TargetInvocationException)(Function() load.Invoke(screen, {walkIn, False})).InnerException.StackTrace)
                Assert.Equal({"CS-12", "", "False"}, {screen.Controls.Find("txtTxnNo", True).Single().Text, CStr(customerBox.EditValue),
                    CStr(CType(screen.Controls.Find("ChkShipSameBill", True).Single(), DevExpress.XtraEditors.CheckEdit).Checked)})
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' Closing the cash sale tab's screen (its Close button's Me.Close, raised here as the shown
    ' window raises it) with unsaved lines asks whether to save them (its closing handler, joined as
    ' the other documents' are): Cancel keeps the tab, No closes it.
    <Fact>
    Public Sub CashSaleCloseAsksAboutUnsavedLines()
        Using s As New Session()
            s.Main.CallSalesModuleScreen("ขายสด/ชำระเงินสด")
            Dim screen = s.Main.CtrlFrmCashSales
            screen.m_dsCashSalesOrderDetail = New DataSet
            screen.m_dsCashSalesOrderDetail.Tables.Add().Columns.Add("ItemCode")
            screen.m_dsCashSalesOrderDetail.Tables(0).Rows.Add("BOLT")
            Dim closing = screen.GetType().GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim userClose = New FormClosingEventArgs(CloseReason.UserClosing, False)
            s.Answer = DialogResult.Cancel
            closing.Invoke(screen, {userClose})
            Assert.Equal({"Msg_COM_DISCARD"}, s.Messages)
            Assert.True(userClose.Cancel)
            Assert.Same(screen, s.Main.CtrlFrmCashSales)
            s.Answer = DialogResult.No
            closing.Invoke(screen, {New FormClosingEventArgs(CloseReason.UserClosing, False)})
            Assert.Null(s.Main.CtrlFrmCashSales)
        End Using
    End Sub

    ' The sales order, picking list and invoice saves open their transaction with a
    ' statement the first commit hides or strips (clsNewSalesOrder.SaveAndVoid.vb:321 Decode(2606558),
    ' clsNewSalesPicking.SaveVoidAndStockMovement.vb:102 cV8pjxMN6(2697958), clsNewSalesInvoice.RepostAndSave.vb:332 "NP"): each save
    ' stops there and writes nothing; the picking list's and the invoice's Catch run such a statement
    ' too (clsNewSalesPicking.SaveVoidAndStockMovement.vb:153, clsNewSalesInvoice.RepostAndSave.vb:382 "RB"), whose error reaches the
    ' caller.
    <Fact>
    Public Sub OrderPickingAndInvoiceSavesStopAtTheirOpeningStatement()
        Using s As New Session()
            Try
                For Each entry In {"ใบสั่งขายและเบิกสินค้า", "ใบเบิกสินค้า", "บันทึกขายพร้อมใบกำกับภาษี"}
                    s.Main.CallSalesModuleScreen(entry)
                Next
                ' The order's and picking list's More Info link opens the more-info dialog (the set each hands
                ' it was created by nothing: the link threw before the dialog opened).
                For Each tab As Form In {s.Main.CtrlFrmSalesOrder, s.Main.CtrlFrmSalesPicking}
                    s.Messages.Clear()
                    Click(tab.Controls.Find("HyperLinkAddMoreInfo", True).Single())
                    Assert.Equal({"XtraFrmCustAddMoreInfo"}, s.Messages)
                Next
                Dim order As New clsNewSalesOrder(s.Db)
                order.MasterRow = New clsNewSalesOrder.SalesOrderMasterTable With {.strTxnNo = "", .intCompanyID = s.Co, .intRevTxnNo = -1}
                Assert.False(order.Save())
                ' The order tab's print, confirm and convert take the revision the save keeps (m_iRevTxnNo;
                ' three pieces read copies): none while new (print then stopped in the preview's order query,
                ' clsNewSalesOrder.TransactionMaster.vb, documents), then the open one, which the confirm checks. A new order's
                ' Duplicate has nothing to copy (the new order's reset set its number as strTxnNo, a copy that
                ' nothing else reads, and Duplicate threw reading m_strTxnNo).
                Dim screen = s.Main.CtrlFrmSalesOrder
                CType(screen.Controls.Find("dtpReqDelivery", True).Single(), DevExpress.XtraEditors.DateEdit).EditValue = Today ' the load stops before it fills the date
                Assert.Equal({13.0, 14.0}, ReserveNumbersBuilt(screen)) ' the save wrote boxes 11 and 12 again as 13 and 14
                Assert.Equal({"", "", ""}, ReserveBoxesCleared(screen)) ' Clear cleared 11 and 12 twice
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                ' Its dock load opens the search panel at the width the user's layout keeps (it saved the designer's width over it).
                UserLayoutFile.Save(New Panel With {.Size = New Drawing.Size(333, 600)}, "XtraFrmNewSalesOrder", ProgramSession.UserID, s.Co)
                screen.GetType().GetMethod("DockManager1_Load", flags).Invoke(screen, {screen, EventArgs.Empty})
                Assert.Equal(333, screen.Controls.Find("DockPanelLeft", True).Single().Width)
                ' The unit box lists only the units of the line's item (its filter began with a comma, which no parser reads: it listed every unit).
                Dim units = MasterDataJobsTests.Member(Of DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)(screen, "RepUOM")
                Dim unitRows As New DataTable
                unitRows.Columns.Add("itu_itm_code") : unitRows.Columns.Add("itu_uom")
                unitRows.Rows.Add("BOLT", "PCS") : unitRows.Rows.Add("NUT", "BOX")
                units.DataSource = unitRows
                Dim lineGrid = CType(screen.Controls.Find("gc", True).Single(), DevExpress.XtraGrid.GridControl)
                Dim shownLines = lineGrid.DataSource
                Dim itemLine As New DataTable
                itemLine.Columns.Add("itm_code") : itemLine.Rows.Add("BOLT")
                lineGrid.DataSource = itemLine
                screen.GetType().GetMethod("SetUOMFilterForSelectedRow", flags).Invoke(screen, {units, 0})
                lineGrid.DataSource = shownLines
                Assert.Equal(1, units.View.RowCount)
                ' Its Save checks and sums a new order's lines under the line set's columns (ItemCode, FromQty,
                ' BaseUOM, BaseAveUnitPrice, LineTotIncTax; the project-added names, strItemCode, dblQty and the
                ' like, named none of them: the check threw), then stops building the line where it reads
                ' dblDiscount and the other columns the set lacks (XtraFrmNewSalesOrder.SaveOrder.vb:235).
                s.Exec("INSERT INTO CustomerInfo (strCustCode, strCustName, intCompanyID) VALUES ('C1', 'Customer One', " & s.Co & ")")
                screen.GetType().GetMethod("InitNewTransactionValue", flags).Invoke(screen, Nothing)
                Click(screen.Controls.Find("cmdClear", True).Single())
                Dim orderLines = CType(screen.GetType().GetField("m_dsSalesOrderDetail", flags Or Reflection.BindingFlags.Public).GetValue(screen), DataSet).Tables(0)
                Dim orderLine = orderLines.NewRow()
                For Each v In {"ItemCode:BOLT", "FromQty:4", "BaseUOM:PCS", "BaseAveUnitPrice:5", "LineTotIncTax:20"}
                    orderLine(v.Split(":"c)(0)) = v.Split(":"c)(1)
                Next
                orderLines.Rows.Add(orderLine)
                Record.Exception(Sub() CType(screen.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "C1") ' (stops at the address lines, as pinned)
                CType(screen.Controls.Find("glkCurrency", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "THB"
                CType(screen.Controls.Find("glkPaymentTerm", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "30"
                screen.Controls.Find("txtNetAmount", True).Single().Text = "20"
                s.Messages.Clear()
                Dim saving = Record.Exception(Sub() Click(screen.Controls.Find("cmdSave", True).Single()))
                Assert.Equal("ContructValueForRevDetail", saving.InnerException.TargetSite.Name)
                Assert.Empty(s.Messages)
                ' An order loaded with no lines takes their empty set (the tab kept the lines it showed, here the BOLT
                ' line); binding it stops at the set's name, "Detail", where the view reads "tblDetail" (XtraFrmNewSalesOrder.CustomerAndTxnLoad.vb:237).
                Dim noLines As New DataTable
                noLines.Columns.Add("strTxnNo") : noLines.Columns.Add("intRevTxnNo", GetType(Integer))
                Dim loading = Record.Exception(Sub() screen.GetType().GetMethod("GetTxnMasterRow", flags).Invoke(screen, {noLines.Rows.Add("SO-8", 8), False}))
                Assert.Empty(CType(screen.GetType().GetField("m_dsSalesOrderDetail", flags Or Reflection.BindingFlags.Public).GetValue(screen), DataSet).Tables(0).Rows)
                Assert.Contains("PopulateTxnDetailData", loading.InnerException.StackTrace)
                screen.GetType().GetMethod("InitNewTransactionValue", flags).Invoke(screen, Nothing)
                s.Messages.Clear()
                For Each button In {"cmdPrint", "cmdConfirm", "cmdDup"}
                    Click(screen.Controls.Find(button, True).Single())
                Next
                Assert.Empty(s.Messages)
                screen.GetType().GetProperty("m_iRevTxnNo", flags).SetValue(screen, 7)
                Click(screen.Controls.Find("cmdConfirm", True).Single())
                Assert.Equal({"Fail to confirm! The Sales Order already fully process by Delivery Order and Credit Note/Invoice"}, s.Messages) ' no open order 7
                ' An open order 7 is confirmed under the type its class takes ("SaleOrder"; the tab sent "SO",
                ' which builds no statement), and so is its revision link (its update lacked the revision and
                ' failed the confirm, clsNewSalesOrder.ConfirmAndStructures.vb:57); the tab then stops adding it to its list, whose
                ' set the load (stopped before it) builds (XtraFrmNewSalesOrder.SaveOrder.vb:203).
                s.Exec("INSERT INTO chronos_sales_transaction (ref_txn_no, open_flag, status) VALUES ('7', 'F', '')")
                s.Exec("INSERT INTO SaleOrderMasterTable (RevTxnNo, Status) VALUES (7, 'Open')")
                s.Exec("INSERT INTO SalesOrderRevRelTable (Confirm, RevisionNo) VALUES (0, '7')")
                s.Messages.Clear()
                Dim relist = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(screen.Controls.Find("cmdConfirm", True).Single())).InnerException
                Assert.Contains("UpdateBackTOLHSList", relist.StackTrace)
                Assert.Null(screen.GetType().GetField("m_LHSList", flags).GetValue(screen))
                Assert.Equal("Confirmed", CStr(s.Rows("SELECT Status FROM SaleOrderMasterTable WHERE RevTxnNo = 7").Rows(0)(0)))
                Assert.Equal(1, CInt(s.Rows("SELECT Confirm FROM SalesOrderRevRelTable WHERE RevisionNo = '7'").Rows(0)(0)))
                Assert.Equal({"Msg_COM_CONFIRM_OKAY"}, s.Messages)
                ' A typed revision is checked under the order's type, the case the check takes (DocType.SalesOrder;
                ' it sent "RevisionType", which no case takes), and stops at tblNewSalesOrder, which nothing writes.
                screen.Controls.Find("txtRevision", True).Single().Text = "2"
                screen.GetType().GetMethod("txtRevision_Validated", flags).Invoke(screen, {Nothing, EventArgs.Empty})
                Assert.Contains("From tblNewSalesOrder", s.Unsupported())
                ' Its Convert To items read the conversion the load and confirm fill (ConvertToInfo, created by
                ' nothing: every item threw); the menu builds its items with stripped tags, which pick no target
                ' (XtraFrmNewSalesOrder.RevisionConfirmConvert.vb:381-395). Its "Quotation No" search lists the quotations into its
                ' list set (created by nothing; its criteria read an advanced search result of their own, set by
                ' nothing: the one the order search reads), and sorts them by the list's date column under the name
                ' every other reader gives it (TxnDate; the project-added DISPLAY_TXN_DATE named dtTxnDate, which the
                ' panel lacks), then stops at hiding the list's number column under the quotation's name, strQuoteNo,
                ' which the panel's designer columns lack (XtraFrmNewSalesOrder.QuoteListVoidAndSave.vb:143).
                screen.Controls.Find("txtTxnNo", True).Single().Text = "SO-7"
                screen.GetType().GetMethod("PopulateConvertToInfo", flags).Invoke(screen, Nothing)
                screen.GetType().GetMethod("ToType_Clicked", flags).Invoke(screen, {New ToolStripMenuItem With {.Tag = ""}, EventArgs.Empty})
                Dim converting = CType(screen.GetType().GetField("ConvertToInfo", flags).GetValue(screen), SalesModuleConvertToInfo)
                Assert.Equal({"SO-7", "7", "SO"}, {converting.FromTxnNo, CStr(converting.FromRevNo), converting.FromType})
                s.Exec("INSERT INTO SQuote_Tran_aue (intCompanyID, intRevTxnNo, strTxnNo) VALUES (" & s.Co & ", 3, 'SQ-3')")
                s.Exec("INSERT INTO SQuote_Tran_Rev_aue (intCompanyID, intRevTxnNo, strCustCode, strStatus) VALUES (" & s.Co & ", 3, 'C1', '2')")
                screen.GetType().GetMethod("InitDefaultValue", flags).Invoke(screen, Nothing) ' (the load's, which stops before it)
                CType(screen.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 1
                Dim qx = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Click(screen.Controls.Find("cmdSearch", True).Single())).InnerException
                Assert.Contains("GetQuoteDetails", qx.StackTrace)
                Dim quotes = CType(CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Equal({"1", "Ascending"}, {CStr(quotes.RowCount), quotes.Columns("TxnDate").SortOrder.ToString()})
                Assert.Equal("SQ-3", CStr(CType(screen.GetType().GetField("m_dsTxnList", flags).GetValue(screen), DataSet).Tables("tblTxnList").Rows.Cast(Of DataRow).Single()("strQuoteNo")))
                ' A listed quotation, pressed, is converted into a new order (the press compared the search choice with
                ' project-added "SalesQuotation"/"SalesOrder", which the box does not list: nothing happened); it
                ' stops where Convert To stops, at the order's header names (XtraFrmNewSalesOrder.MasterDataAndTxnList.vb:21-200).
                Dim listGrid = CType(screen.Controls.Find("gcTxnList", True).Single(), DevExpress.XtraGrid.GridControl)
                Dim row0 = listGrid.Controls.OfType(Of DataGridView).Single().GetRowDisplayRectangle(0, False)
                Dim press = Record.Exception(Sub() GetType(Control).GetMethod("OnMouseDown", flags).Invoke(listGrid, {New MouseEventArgs(MouseButtons.Left, 1, row0.X + row0.Width \ 2, row0.Y + row0.Height \ 2, 0)}))
                Assert.Contains("'BillTo'", press.InnerException.Message)
                Assert.Equal({"SQ-3", "3"}, {screen.FromConvertToInfo.FromTxnNo, CStr(screen.FromConvertToInfo.FromRevNo)})
                ' Its Sales Order No search asks the order class, whose searches now have their connection (_oDB, set by
                ' nothing beside m_DBSetting: the search threw in the class's Catch); its query reads SO and
                ' SO_SalesArrivalDetails, another design's tables (clsNewSalesOrder.DetailByReturnAndInvoice.vb:103-120), and the screen stops at
                ' the list's NetAmount column, which the panel lacks (XtraFrmNewSalesOrder.MasterDataAndTxnList.vb:400).
                CType(screen.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 0
                Dim sox = Record.Exception(Sub() Click(screen.Controls.Find("cmdSearch", True).Single())).InnerException
                Assert.Equal("GetSalesDetails", sox.TargetSite.Name)
                Assert.Contains("SO_SalesArrivalDetails", s.Unsupported())
                ' The picking tab's print choice (and its void, confirm, convert) take the revision the save
                ' keeps (mlRevTxnNo; four pieces read copies).
                Dim picks = s.Main.CtrlFrmSalesPicking
                Assert.Equal({13.0, 14.0}, ReserveNumbersBuilt(picks)) ' the save wrote boxes 11 and 12 again as 13 and 14
                Assert.Equal({"", "", ""}, ReserveBoxesCleared(picks)) ' Clear cleared 11 and 12 twice
                ' A list's header row fills the tab (it stopped at its header copy, which nothing created: every list's load and order's conversion with it).
                Dim header As New DataTable
                For Each c In {"SONO", "CustCode", "CustPO", "CustTelNo", "FaxNo", "AttentionTo", "BillAddr", "CurrencyCode", "PaymentTerms", "PriorityCode", "SalesInCharge", "Status", "TxnDate", "OperationTaskCode"}.Concat(GetType(clsNewSalesPicking).GetFields().Where(Function(f) f.Name.StartsWith("cTYPE_")).Select(Function(f) CStr(f.GetValue(Nothing)))).Distinct(StringComparer.OrdinalIgnoreCase)
                    header.Columns.Add(c, GetType(Object))
                Next
                header.Rows.Add()("TxnDate") = New Date(2026, 3, 1)
                Dim headerSet As New DataSet : headerSet.Tables.Add(header)
                picks.GetType().GetMethod("PopulateTxnMasterData", flags).Invoke(picks, {headerSet})
                Assert.Equal(New Date(2026, 3, 1), CDate(CType(picks.Controls.Find("dtTxnDate", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue))
                ' Its lines' grid, bound as Clear and Auto Pick bind it, leaves open only the item, unit, batch and
                ' fifth reserve columns (AddFormatToGridColumn cleared two item lists that nothing created, and stopped).
                picks.m_dsSalesPickingDetail = New DataSet
                clsNewSalesPicking.FillSalesPickingDetailScheme(picks.m_dsSalesPickingDetail)
                picks.GetType().GetMethod("AddFormatToGridColumn", flags).Invoke(picks, Nothing)
                Dim pickLines = CType(CType(picks.Controls.Find("gc", True).Single(), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Equal({"ItemCode", "UOMCode", "BatchNo", "ReservedCol5"}, pickLines.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).Where(Function(c) c.OptionsColumn.AllowEdit).Select(Function(c) c.FieldName))
                ' With a line, Auto Pick and the line's stock search (manual pick) check the lines under another grid's
                ' names ("Item Code", "Quantity Request", "So No"; the set and the grid have Code and ItemCode) and stop at
                ' the first (XtraFrmNewPickingList.AutoAndManualPick.vb:27), before the stock proposal.
                picks.m_dsSalesPickingDetail.Tables(0).Rows.Add(Nothing, "BOLT")
                s.Messages.Clear()
                For Each pick As Action In {Sub() Click(picks.Controls.Find("cmdAutoPick", True).Single()), Sub() picks.GetType().GetMethod("RepSearchStock_Click", flags).Invoke(picks, {Nothing, EventArgs.Empty})}
                    Dim halt = Assert.IsType(Of NullReferenceException)(Record.Exception(pick).InnerException)
                    Assert.Contains("VerifyStockPickingDetail", halt.StackTrace)
                Next
                Assert.Empty(s.Messages)
                Dim printing As ClsPrintingOptionsInfo = Nothing
                s.OnDialog = Function(f)
                                 If Not TypeOf f Is XtraFrmSPPrintOptions Then Return False
                                 printing = CType(f.GetType().GetField("m_PrintingOptionsInfo", flags).GetValue(f), ClsPrintingOptionsInfo)
                                 f.DialogResult = DialogResult.Cancel
                                 Return True
                             End Function
                picks.GetType().GetField("mlRevTxnNo", flags).SetValue(picks, 9)
                Click(picks.Controls.Find("cmdPrint", True).Single())
                Assert.Equal({"9", "PL"}, {printing.RevNo, printing.Type})
                ' Its Void refuses a list whose lines are all picked and goes on for one still short (the open
                ' check's first query kept only a zero reserve, so every list counted as open).
                s.Exec("INSERT INTO SalesPickingRevRelDetail (iCompanyID, iRevTxnNo, dReserveQty, dActualQty) VALUES (9, 9, 5, 5)")
                s.Messages.Clear()
                s.Answer = DialogResult.No
                Click(picks.Controls.Find("cmdVoid", True).Single())
                s.Exec("UPDATE SalesPickingRevRelDetail SET dActualQty = 3")
                Click(picks.Controls.Find("cmdVoid", True).Single())
                Assert.Equal({"PickingAlreadyInvoice", "msg_0002"}, s.Messages)
                s.Answer = DialogResult.Yes
                s.Exec("DELETE FROM SalesPickingRevRelDetail")
                ' The status a void that goes through sets ("VOID", XtraFrmNewPickingList.TxnListVoidAndSave.vb:334) is the one its locked case takes (it compared "Voided": Save stayed on).
                picks.GetType().GetMethod("EnableControl", flags).Invoke(picks, {"VOID"})
                Assert.False(picks.Controls.Find("cmdSaveLock", True).Single().Enabled Or picks.Controls.Find("cmdVoid", True).Single().Enabled)
                ' Its Convert To hands the conversion the confirm (and the load) fill (PopulateConvertToInfo's
                ' mConvertToInfo; the menu read a copy, m_tmpConvertToInfo, and both were created by nothing).
                CType(picks.Controls.Find("txtTxnNo", True).Single(), Control).Text = "PL-9"
                picks.GetType().GetMethod("PopulateConvertToInfo", flags).Invoke(picks, Nothing)
                picks.GetType().GetMethod("mnuPickingConvertTo_Click", flags).Invoke(picks, {New ToolStripMenuItem With {.Tag = "SHIPPING"}, EventArgs.Empty})
                Dim handed = s.Main.CtrlFrmSalesShipping.FromConvertToInfo
                Assert.Equal({"PL-9", "9", "SHIPPING"}, {handed.FromTxnNo, CStr(handed.FromRevNo), handed.ToType})
                ' Its list's Search runs the search chosen (the list's search types carried other names than
                ' the search and the list row compare): the picking search reads PICKING and CUSTOMER_ADDR,
                ' another design than the picking tables (clsNewSalesPicking.DetailAndLookups.vb:181-250), and stops.
                CType(picks.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 0
                Assert.IsType(Of NullReferenceException)(Record.Exception(Sub() Click(picks.Controls.Find("cmdSearch", True).Single())).InnerException)
                Assert.Contains("FROM PICKING A , CUSTOMER_ADDR B", s.Unsupported())
                ' Its search by sales orders asks the order class the same way (m_cdb, set by nothing: it threw in the
                ' class's Catch); its query runs and fills "PickingDetail", where the screen reads "SALES_ORDER" (pinned),
                ' and stops at the list's iTxnNo column, which the panel lacks (XtraFrmNewPickingList.TxnListVoidAndSave.vb:54/89).
                CType(picks.Controls.Find("cmbSearchBy", True).Single(), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 1
                Dim pox = Record.Exception(Sub() Click(picks.Controls.Find("cmdSearch", True).Single())).InnerException
                Assert.Equal("GetSalesDetails", pox.TargetSite.Name)
                ' Its Clear blanks the pick-by box as the packing list's blanks its pack-by (it kept the last list's
                ' picker for the next list), then stops at the header row's DocNo (pinned).
                Dim pickBy = CType(picks.Controls.Find("glkPickBy", True).Single(), DevExpress.XtraEditors.BaseEdit)
                pickBy.EditValue = "U1"
                Assert.Contains("DocNo", Record.Exception(Sub() Click(picks.Controls.Find("cmdClear", True).Single())).InnerException.Message)
                Assert.Equal("", CStr(pickBy.EditValue))
                ' A priority typed into its priority box (the list BindLookupToGrid fills, stopped before it at the
                ' customer lookup's blank SQL) is added to the list under the list's column (it wrote Description: threw).
                Dim priority = CType(picks.Controls.Find("glkPriority", True).Single(), DevExpress.XtraEditors.GridLookUpEdit)
                ResourceCommon.PopulatePriorityLookup(s.Db, s.Co, priority)
                priority.Text = "Urgent"
                Assert.Equal("Urgent", CStr(priority.EditValue))
                Dim picking As New clsNewSalesPicking(s.Db)
                picking.MasterRow = New clsNewSalesPicking.SalesPickingMasterTable With {.strTxnNo = "", .intCompanyID = s.Co, .intRevTxnNo = -1}
                Assert.Throws(Of SqlClient.SqlException)(Function() picking.Save())
                ' The picking confirm takes the type the picking tab sends (DocType.Picking; its case compared "S",
                ' which no caller sends): it runs its upload procedure, which the schema lacks, and its Catch's
                ' ROLLBACK has no BEGIN (clsNewSalesPicking.ConfirmAndStructures.vb:194, 222).
                Assert.Throws(Of SqlClient.SqlException)(Function() picking.ConfirmTxn(New ConfirmInfo With {.strType = DocType.Picking, .strTxnNo = "PL-9", .intRevTxnNo = 9, .intCompanyID = s.Co}))
                Assert.Contains("EXEC Proc_SalesPickingUpload", s.Unsupported())
                ' A picking revision saved again (the auto pick's save) updates its la03T row (it ran a select: nothing was saved, the save failed);
                ' the save reads the master row SaveMaster numbers and the revisions queued (it read copies nothing set, and threw).
                s.Exec("INSERT INTO la03T (ID, Txnno, strRemark) VALUES (4, 9, 'old')")
                Dim pickRev As ValueType = New clsNewSalesPicking.SalesPickingRevRelTable With {.strRemark = "new", .dtTxnDate = Today, .dtModDate = Today, .intCompanyID = s.Co}
                For Each fld In pickRev.GetType().GetFields().Where(Function(x) x.FieldType Is GetType(String) AndAlso x.GetValue(pickRev) Is Nothing)
                    fld.SetValue(pickRev, "") ' (as a screen fills them)
                Next
                picking.GetType().GetField("pSalesPickingTable", flags).SetValue(picking, New clsNewSalesPicking.SalesPickingMasterTable With {.strTxnNo = "PL-9", .intCompanyID = s.Co, .intRevTxnNo = 9})
                picking.AddMasterRev(CType(pickRev, clsNewSalesPicking.SalesPickingRevRelTable))
                Using conn As New SqlClient.SqlConnection(s.Program.Server.ConnectionString())
                    conn.Open()
                    Assert.True(picking.SaveMasterRev(conn))
                End Using
                Assert.Equal("new", CStr(s.Rows("SELECT strRemark FROM la03T WHERE Txnno = 9").Rows(0)(0)))
                Dim invoice As New clsNewSalesInvoice(s.Db)
                invoice.MasterRow = New clsNewSalesInvoice.SalesInvoiceMasterTable With {.strTxnNo = "", .intCompanyID = s.Co, .intRevTxnNo = -1}
                Assert.Throws(Of SqlClient.SqlException)(Function() invoice.Save())
                Dim log = s.Unsupported()
                Assert.All({"2606558", "2697958", "NP"}, Sub(statement) Assert.Contains(statement, log))
                Assert.Equal(0, CInt(s.Rows("SELECT COUNT(*) FROM SalesOrder").Rows(0)(0)))
                ' The quotation's, order's and picking list's customer box's "-Create New-" row, the one the
                ' customer lookup adds (ResourceCommon.vb:268), opens the new customer's form (they compared
                ' "<New>", "+++++" and "<New>"), each stopping at the customer schema's blank SQL
                ' (Common.LookupCustomerSchema).
                s.Main.CallSalesModuleScreen("ใบเสนอราคา")
                For Each tab As Form In {s.Main.CtrlFrmSalesQuote, s.Main.CtrlFrmSalesOrder, s.Main.CtrlFrmSalesPicking}
                    Dim fly = Record.Exception(Sub() CType(tab.Controls.Find("glkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = Common.gEntity)
                    Assert.Contains("LookupCustomerSchema", fly.StackTrace)
                Next
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

    ' The quotation's item pick puts the item's units (Common.LookupItemUOM, the item_package view over
    ' the units the item screen writes) into the unit box's table, the one its load builds (it filled a set
    ' of its own that nothing built); the line's query finds no customer price (VendorItemOthersCharges,
    ' which nothing writes) and reads the item from the item master (itemMaster, a view over the items the
    ' item screen writes), and numbering the line stops at its hidden column name
    ' (XtraFrmSalesQuotation.LoadAndScreenMode.vb:341, ScreenID.GetText(3208602)), which the query's table lacks.
    ' Multiple Items and Multiple Services hand the items picked in the item search to that query's IN list as
    ' the item pick hands one (they handed the search's "ItemCode = 'X' OR ..." text into IN ( ), which no
    ' server runs), and so does the service pick (it handed "Service Code = 'X'"): each line is found.
    <Fact>
    Public Sub QuotationItemPickListsTheItemsUnits()
        Using s As New Session()
            s.Exec("INSERT INTO ITEM_UOM_INFO (strItemCode, strItemUOM, intCompanyID) VALUES ('BOLT', 'PCS', " & s.Co & "), ('BOLT', 'BOX', " & s.Co & ")")
            s.Exec("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, strItemUOM, strItemGroup, StrItemType, intCompanyID, bVoid) VALUES ('BOLT', 'Bolt', 'PCS', 'HW', 'MERCHANDISE', " & s.Co & ", 0), ('NUT', 'Nut', 'PCS', 'HW', 'MERCHANDISE', " & s.Co & ", 0), ('FIT', 'Fitting', 'JOB', NULL, 'SERVICE', " & s.Co & ", 0)")
            s.Main.CallSalesModuleScreen("ใบเสนอราคา")
            Dim screen = s.Main.CtrlFrmSalesQuote
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            screen.GetType().GetMethod("ClearScreen", flags).Invoke(screen, Nothing)
            CType(screen.Controls.Find("GlkCustomer", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "C1"
            Dim item = Assert.ThrowsAny(Of ArgumentException)(Sub() CType(screen.Controls.Find("glkItem", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "BOLT")
            Assert.Contains("3208602", item.Message)
            Dim units = CType(CType(screen.GetType().GetProperty("RepUOM", flags).GetValue(screen), DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit).DataSource, DataView)
            Assert.Equal({"BOLT BOX", "BOLT PCS"}, units.Cast(Of DataRowView).Select(Function(r) r("ItemCode").ToString() & " " & r("UOM").ToString()).OrderBy(Function(u) u))
            Dim line = New clsSalesQuotation(s.Db).GetSOQuoteItemInfobyItemCodeByCustomer(s.Co, "'BOLT'", "C1").Tables("tblItem").Rows.Cast(Of DataRow).Single()
            Assert.Equal({"BOLT", "Bolt", "0"}, {line("itemCode"), line("Description"), line("Disc")}.Select(Function(v) CStr(v)))
            ' A unit given to the item lookups goes to their queries as a value (it was spliced in as SQL, read as a column).
            Call New clsSalesQuotation(s.Db).GetSOQuoteItemInfobyItemCode(s.Co, "'BOLT'", "PCS")
            Call New clsSalesQuotation(s.Db).GetSOQuoteItemInfobyItemCodeByCustomer(s.Co, "'BOLT'", "C1", "PCS")
            Assert.DoesNotContain("'PCS'", s.Unsupported())
            Assert.Empty(CType(screen.GetType().GetField("dsSOItem", flags).GetValue(screen), DataSet).Tables(0).Rows)
            s.OnDialog = Function(frm)
                             If Not TypeOf frm Is XtraFrmSearchItem Then Return False
                             MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSearch").PerformClick()
                             Dim items = MasterDataJobsTests.Member(Of CheckedListBox)(frm, "chklistItemCode")
                             For i = 1 To items.Items.Count - 1
                                 items.SetItemChecked(i, True)
                             Next
                             MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdAccept").PerformClick()
                             Return True
                         End Function
            For Each pick In {"cmdMultipleItem", "cmdMultipleServices"}
                Dim ex = Record.Exception(Sub() Click(screen.Controls.Find(pick, True).Single()))
                Assert.Contains("3208602", ex.InnerException.Message)
            Next
            Assert.Contains("3208602", Assert.ThrowsAny(Of ArgumentException)(Sub() CType(screen.Controls.Find("glkServices", True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue = "FIT").Message)
            Assert.DoesNotContain("itemMaster", s.Unsupported())
            ' A sales person typed into its box (the list filled as the screen's lookup fill fills it, which stops at
            ' the customer lookup's blank SQL) is added to the list under the column the box shows (the add wrote
            ' "Name", which the list lacks).
            Record.Exception(Sub() screen.GetType().GetMethod("BindLookupToGrid", flags).Invoke(screen, Nothing))
            Dim salesBox = CType(screen.Controls.Find("glkSalesInCharge", True).Single(), DevExpress.XtraEditors.GridLookUpEdit)
            salesBox.Text = "Nok"
            Assert.Contains("Nok", CType(salesBox.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(x) x("Description").ToString()))
        End Using
    End Sub

    ' A confirmed quotation's Convert To (Sales Order) hands the quotation to the open order
    ' tab (whose load stops at the customer lookup's blank SQL, Common.ReportSupplierAndCustomerLookups.vb:291): the order read its
    ' conversion from a field of its own that nothing set, compared the source with a name no screen
    ' sends, and built its key row in a set nothing created. It now asks the quotation's class for the
    ' quotation's header and hands it to the order's header load, which reads the order's own column
    ' names (BillTo, CurrencyID, ...; the quotation's are strBillTo, strCurrency, ...) and stops there
    ' (XtraFrmNewSalesOrder.MasterDataAndTxnList.vb:21-200, about 35 names).
    <Fact>
    Public Sub QuotationConvertToHandsTheConfirmedQuotationToTheOrderTab()
        Using s As New Session()
            Try
                s.Main.CallSalesModuleScreen("ใบสั่งขายและเบิกสินค้า")
                LoadStop(s.Main.CtrlFrmSalesOrder)
                s.Main.CallSalesModuleScreen("ใบเสนอราคา")
                Dim screen = s.Main.CtrlFrmSalesQuote
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                FillQuotation(screen)
                CType(screen.Controls.Find("cmdSave", True).Single(), DevExpress.XtraEditors.SimpleButton).PerformClick()
                Click(screen.Controls.Find("cmdConfirm", True).Single())
                Dim header = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() screen.GetType().GetMethod("ConvertTo_Click", flags).Invoke(screen, {New ToolStripMenuItem("Sales Order") With {.Tag = "SALES_ORDER"}, EventArgs.Empty})).InnerException
                Dim info = s.Main.CtrlFrmSalesOrder.FromConvertToInfo
                Dim quote = s.Rows("SELECT strTxnNo, intRevTxnNo FROM SQuote_Tran_aue").Rows(0)
                Assert.Equal({CStr(quote(0)), CStr(quote(1)), clsConstant.SalesOrder}, {info.FromTxnNo, CStr(info.FromRevNo), info.ToType})
                Assert.Contains("'BillTo'", header.Message)
                Assert.Contains("XtraFrmNewSalesOrder.PopulateTxnMasterData", header.StackTrace)
            Finally
                Dump(s)
            End Try
        End Using
    End Sub

End Class
