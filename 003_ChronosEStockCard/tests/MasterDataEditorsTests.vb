Imports System.Data
Imports System.Reflection
Imports Chronos.EStockCard
Imports Chronos.EStockCard.Tests.MasterDataJobsTests

' The master-data editors of suppliers, tax schemes and cost centres: the list
' (XtraUserCtrlGeneralViewer) with its TableName, New, the editor filled and saved, the row its
' class writes read back. The lists' own queries are blank in the first commit (Common.ReportSupplierAndCustomerLookups.vb:181-202
' LookupSupplier, :413/416 LookupCostCenter, :461/464 LookupTaxScheme), so the list stops loading
' there and each save stops afterwards where it mirrors the new row into that never-loaded list.
Public Class MasterDataEditorsTests

    ''' <summary>
    ''' Runs the list's loading, which stops at its blank query; the message is kept, and the progress
    ''' window the load left open is closed (later tests see the open windows).
    ''' </summary>
    Private Shared Sub LoadList(load As Action, messages As List(Of String))
        Try
            load()
        Catch ex As Exception
            messages.Add(ex.GetBaseException().Message)
        End Try
        For Each frm In Application.OpenForms.Cast(Of Form).Where(Function(f) TypeOf f Is XtrafrmProgress).ToList()
            frm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Presses New on the list; the editor of type TEditor that opens is handed to fill, then its
    ''' Save is pressed (message boxes are closed and their texts kept) and it is closed.
    ''' </summary>
    Private Shared Sub AddInEditor(Of TEditor As Form)(viewer As XtraUserCtrlGeneralViewer, fill As Action(Of TEditor), messages As List(Of String))
        Dim seen As New HashSet(Of Form)
        Dim ticker As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler ticker.Tick, Sub()
                                   For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If frm.IsDisposed OrElse Not frm.Visible OrElse seen.Contains(frm) Then Continue For
                                       seen.Add(frm)
                                       Dim shown = frm
                                       If frm.GetType().Name.Contains("MessageBox") Then
                                           messages.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)))
                                           frm.BeginInvoke(Sub() shown.Close())
                                       ElseIf TypeOf frm Is TEditor Then
                                           frm.BeginInvoke(Sub()
                                                               fill(CType(shown, TEditor))
                                                               Try
                                                                   Member(Of DevExpress.XtraEditors.SimpleButton)(shown, "cmdSave").PerformClick()
                                                               Catch ex As Exception
                                                                   messages.Add(ex.GetType().Name & ": " & ex.Message)
                                                               End Try
                                                               If shown.Visible Then shown.Close()
                                                           End Sub)
                                       End If
                                   Next
                               End Sub
        ticker.Start()
        Try
            Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick()
        Finally
            ticker.Stop()
        End Try
    End Sub

    ' The suppliers' link of the navigation bar opens the supplier list; New opens the supplier
    ' editor, which refuses a code the company has (any case) and saves the supplier (clsSupplier) into
    ' Chronos_Supplier with its payment term, contact, phone and custom fields.
    <Fact>
    Public Sub SupplierIsAddedInTheEditor()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            ' The administrator holds the supplier file's privilege (the editor's Save is enabled by it).
            session.Execute("INSERT INTO Privileges (Code, Name) VALUES ('Supplier', 'Supplier')")
            session.Execute("INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Code) VALUES (@p0, @p1, 'Administrator', 'Supplier')", Globals.g_CurrentUser.UserID, Globals.g_CompanyID)
            Globals.g_CurrentUser.ReadPrivileges(Globals.g_CompanyID)
            session.Execute("INSERT INTO tbPaymentTerm (strCode, strDesc, intStatusID, intCompanyID) VALUES ('N30', 'Net 30', 1, @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO Chronos_Supplier (strSuppCode, strSuppName, intCompanyID, intStatusID) VALUES ('S000', 'Old', @p0, 1)", Globals.g_CompanyID)
            Dim refused As Boolean
            Dim hinted As String = Nothing
            Dim messages As New List(Of String)
            Dim navItem = Member(Of DevExpress.XtraNavBar.NavBarItem)(main, "nvSupplier")
            Dim link = If(navItem.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(navItem))
            LoadList(AddressOf link.PerformClick, messages)
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucTransactionSummary")
            AddInEditor(Of XtraFrmSupplier)(viewer, Sub(editor)
                                                        Member(Of Control)(editor, "txtSuppCode").Text = "s000"
                                                        ' Leaving the code box hints at the taken code (the check read formMode, which no path set).
                                                        GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Member(Of Control)(editor, "txtSuppCode"), {EventArgs.Empty})
                                                        hinted = Member(Of Control)(Member(Of ToolTip)(Member(Of Object)(editor, "ToolTipSupplier"), "_tip"), "tooltip_window").Text
                                                        Member(Of Control)(editor, "txtSuppName").Text = "First Supplier"
                                                        Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "LookUpCurrency").EditValue = "MYR"
                                                        Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                                                        refused = editor.Visible AndAlso 1 = CInt(session.Scalar("SELECT COUNT(*) FROM Chronos_Supplier"))
                                                        Member(Of Control)(editor, "txtSuppCode").Text = "S001"
                                                        Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "LookUpPaymentTerm").EditValue = "N30"
                                                        Member(Of Control)(editor, "txtContactPerson").Text = "Ali"
                                                        Member(Of Control)(editor, "txtPhoneStart").Text = "04"
                                                        Member(Of Control)(editor, "txtPhoneNo").Text = "1234567"
                                                        Member(Of Control)(editor, "reserve_col1").Text = "Gold"
                                                    End Sub, messages)
            Assert.Contains(CStr(GetType(XtraFrmSupplier).Assembly.GetType("Chronos.EStockCard.My.Resources.Resources").GetProperty("Msg_SET_SUPPLIER_DUPLICATE_CODE", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)), hinted)
            Assert.True(refused, String.Join(" | ", messages))
            Assert.True("First Supplier|MYR|N30|Ali|04-1234567|Gold" = CStr(session.Scalar("SELECT strSuppName + '|' + strSuppCurr + '|' + strPaymentTerm + '|' + strContactPerson + '|' + strPhoneNo + '|' + StrReserveCol1 FROM Chronos_Supplier WHERE strSuppCode = 'S001'")), String.Join(" | ", messages))
        End Using
    End Sub

    ' The supplier editor in Edit mode checks its (locked) code only when it changed, so a
    ' supplier is not refused as a duplicate of itself (XtraFrmSupplier.vb:18).
    <Fact>
    Public Sub SupplierEditIsNotRefusedAsItsOwnDuplicate()
        Using session = ProgramSession.Start()
            LogIn(session)
            session.Execute("INSERT INTO Chronos_Supplier (strSuppCode, strSuppName, intCompanyID, intStatusID) VALUES ('S000', 'Old', @p0, 1)", Globals.g_CompanyID)
            Dim list As New DataTable
            list.Columns.Add("Supp_Code")
            Using editor As New XtraFrmSupplier With {.TableMode = "Edit", .FocusedRow = list.Rows.Add("S000")}
                Member(Of Control)(editor, "txtSuppCode").Text = "S000"
                Member(Of DevExpress.XtraEditors.BaseEdit)(editor, "LookUpCurrency").EditValue = Globals.g_BaseCurrency
                Assert.Equal(0, CInt(GetType(XtraFrmSupplier).GetMethod("EntryValidation", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(editor, Nothing)))
            End Using
        End Using
    End Sub

    ' In the supplier editor, a group typed into the group box is offered for the list and,
    ' answered Yes, joins the groups the box lists (objSuppGroupList, which the editor's Load fills);
    ' "same as company address" copies the company's profile (LookupCompanyProfile) into the ship-to fields,
    ' which the save writes. The typed group is listed with its description only (XtraFrmSupplier.ValidationAndCompanyAddress.vb:45-49):
    ' it has no SupplierGroupId for the box's value, so the supplier is saved without a group and no save
    ' writes the group. With no linked items the save queues one "Header" row, which its second statement
    ' now reads as "Header" (it compared "item", which no screen sends, and built the items' broken SQL);
    ' that statement then stops at procedure addSAPsupItem, which exists nowhere (clsSupplier.vb:303-305).
    <Fact>
    Public Sub SupplierEditorTakesATypedGroupAndTheCompanyAddress()
        Using session = ProgramSession.Start()
            Dim main = LogIn(session)
            session.Execute("INSERT INTO Privileges (Code, Name) VALUES ('Supplier', 'Supplier')")
            session.Execute("INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Code) VALUES (@p0, @p1, 'Administrator', 'Supplier')", Globals.g_CurrentUser.UserID, Globals.g_CompanyID)
            Globals.g_CurrentUser.ReadPrivileges(Globals.g_CompanyID)
            session.Execute("INSERT INTO T_SupplierGroup (Code, GroupCode, Description, CompanyID) VALUES ('W', 'W', 'Wholesale', @p0)", Globals.g_CompanyID)
            session.Execute("UPDATE tblCompany SET StrStreet1 = '1 Jalan Besar', StrPostCode = '30000', StrCountry = 'Malaysia' WHERE intCompanyID = @p0", Globals.g_CompanyID)
            Dim messages As New List(Of String)
            Dim navItem = Member(Of DevExpress.XtraNavBar.NavBarItem)(main, "nvSupplier")
            Dim link = If(navItem.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(navItem))
            LoadList(AddressOf link.PerformClick, messages)
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucTransactionSummary")
            Dim listed As String() = Nothing
            Dim shipTo As String = Nothing
            WhileModal(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(viewer, "cmdNew").PerformClick(),
                       Sub(frm)
                           If Not TypeOf frm Is XtraFrmSupplier Then Exit Sub
                           Dim box = Member(Of DevExpress.XtraEditors.LookUpEdit)(frm, "LookUpSuppGroup")
                           box.Text = "Local"
                           listed = CType(box.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r("Description"))).ToArray()
                           Member(Of DevExpress.XtraEditors.CheckEdit)(frm, "chkCheckSameAsCompanyAddress").Checked = True
                           shipTo = String.Join("|", {"txtShipCompName", "txtShipAddress1", "txtShipPostCode", "cmbShipCountry"}.Select(Function(n) Member(Of Control)(frm, n).Text))
                           Member(Of Control)(frm, "txtSuppCode").Text = "S001"
                           Member(Of Control)(frm, "txtSuppName").Text = "First Supplier"
                           Member(Of DevExpress.XtraEditors.BaseEdit)(frm, "LookUpCurrency").EditValue = "MYR"
                           Try
                               Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSave").PerformClick()
                           Catch ex As SqlClient.SqlException
                               messages.Add(ex.Message)
                           End Try
                           frm.Close()
                       End Sub, messages, DialogResult.Yes)
            Assert.True({"", "Wholesale", "Local"}.SequenceEqual(If(listed, {})), String.Join(" | ", messages))
            Assert.Contains(messages, Function(m) m.Contains("Local"))
            Assert.Equal("Test Company|1 Jalan Besar|30000|Malaysia", shipTo)
            Assert.Equal("|Test Company|1 Jalan Besar|30000|Malaysia|1", CStr(session.Scalar("SELECT strSuppGroup + '|' + ShipCompany + '|' + ShipAddress1 + '|' + ShipPostCode + '|' + ShipCountry + '|' + CAST((SELECT COUNT(*) FROM T_SupplierGroup) AS nvarchar(9)) FROM Chronos_Supplier WHERE strSuppCode = 'S001'")))
            Assert.Contains(messages, Function(m) m.Contains("addSAPsupItem"))
        End Using
    End Sub

    ' The tax scheme list (TableName TAXSCHEME; no navigation entry of the main window gives it);
    ' New opens the tax scheme editor, which saves the scheme (clsTaxScheme) into TaxScheme.
    <Fact>
    Public Sub TaxSchemeIsAddedInTheEditor()
        Using session = ProgramSession.Start()
            LogIn(session)
            Dim messages As New List(Of String)
            Dim viewer As New XtraUserCtrlGeneralViewer With {.TableName = "TAXSCHEME"}
            LoadList(AddressOf viewer.InitScreen, messages)
            AddInEditor(Of XtraFrmTaxScheme)(viewer, Sub(editor)
                                                         Member(Of Control)(editor, "txtCode").Text = "SST6"
                                                         Member(Of Control)(editor, "txtDesc").Text = "Sales tax 6%"
                                                         Member(Of Control)(editor, "txtValue").Text = "6"
                                                     End Sub, messages)
            Assert.True("Sales tax 6%" = CStr(session.Scalar("SELECT strTaxDesc FROM TaxScheme WHERE strTaxCode = 'SST6' AND dblValue = 6 AND intStatusID = 1")), String.Join(" | ", messages))
            Assert.Contains("Msg_COM_SAVE_OK", messages)
        End Using
    End Sub

    ' The cost centre list (TableName COSTCENTER; no navigation entry gives it); New opens the
    ' cost centre editor, which saves the centre (clsCostCenter) into CostCenter.
    <Fact>
    Public Sub CostCenterIsAddedInTheEditor()
        Using session = ProgramSession.Start()
            LogIn(session)
            Dim messages As New List(Of String)
            Dim viewer As New XtraUserCtrlGeneralViewer With {.TableName = "COSTCENTER"}
            LoadList(AddressOf viewer.InitScreen, messages)
            Dim refused As String = Nothing
            AddInEditor(Of XtraFrmCostCenter)(viewer, Sub(editor)
                                                          Member(Of Control)(editor, "txtCode").Text = "100"
                                                          Member(Of Control)(editor, "txtDesc").Text = "Stores"
                                                          ' A pasted cost that is not a number is refused with a hint (the save threw InvalidCastException).
                                                          Member(Of Control)(editor, "txtCostIN").Text = "12a"
                                                          Try
                                                              Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                                                              refused = Member(Of Control)(Member(Of ToolTip)(Member(Of Object)(editor, "ToolTipGeneral"), "_tip"), "tooltip_window").Text & "|" & CStr(session.Scalar("SELECT COUNT(*) FROM CostCenter"))
                                                          Catch ex As InvalidCastException
                                                              refused = ex.GetType().Name
                                                          End Try
                                                          Member(Of Control)(editor, "txtCostIN").Text = "12"
                                                      End Sub, messages)
            Assert.EndsWith("Msg_COM_MUST_POSITIVE_NUMERIC|0", refused)
            Assert.True("Stores" = CStr(session.Scalar("SELECT Department FROM CostCenter WHERE CostCenterCode = 100 AND CostIN = 12 AND sCompanyId = @p0", Globals.g_CompanyID)), String.Join(" | ", messages))
            Assert.Contains("Msg_COM_SAVE_OK", messages)
        End Using
    End Sub

    ' A tax scheme whose code the company already uses is refused and the editor stays open; with
    ' another code the same entry is saved.
    <Fact>
    Public Sub TaxSchemeWithATakenCodeIsRefused()
        Using session = ProgramSession.Start()
            LogIn(session)
            session.Execute("INSERT INTO TaxScheme (strTaxCode, strTaxDesc, dblValue, intStatusID, intCompanyID) VALUES ('SST6', 'Sales tax 6%', 6, 1, @p0)", Globals.g_CompanyID)
            Dim messages As New List(Of String)
            Dim viewer As New XtraUserCtrlGeneralViewer With {.TableName = "TAXSCHEME"}
            LoadList(AddressOf viewer.InitScreen, messages)
            Dim refusedAndOpen As Boolean
            AddInEditor(Of XtraFrmTaxScheme)(viewer, Sub(editor)
                                                         Member(Of Control)(editor, "txtCode").Text = "SST6"
                                                         Member(Of Control)(editor, "txtDesc").Text = "Service tax 8%"
                                                         Member(Of Control)(editor, "txtValue").Text = "8"
                                                         Member(Of DevExpress.XtraEditors.SimpleButton)(editor, "cmdSave").PerformClick()
                                                         refusedAndOpen = editor.Visible AndAlso 1 = CInt(session.Scalar("SELECT COUNT(*) FROM TaxScheme"))
                                                         Member(Of Control)(editor, "txtCode").Text = "SVT8"
                                                     End Sub, messages)
            Assert.True(refusedAndOpen, String.Join(" | ", messages))
            Assert.Equal(2, CInt(session.Scalar("SELECT COUNT(*) FROM TaxScheme")))
            Assert.Equal("Service tax 8%", CStr(session.Scalar("SELECT strTaxDesc FROM TaxScheme WHERE strTaxCode = 'SVT8'")))
        End Using
    End Sub

End Class
