' Turns the caption of a node chosen in the tvRC tree into the screen it opens, and hosts most of
' those screens as tabs of XtraTabControlMain. Pressing Enter or clicking a label passes the node
' text to CallSettingsScreen, which matches it against resource captions and calls one of the Load
' helpers. Each helper receives a form field and its tab page ByRef. The first call creates the
' screen and stores both, and later calls find the field set and only reselect the stored tab. A
' few choices open a separate window or a modal dialog instead, and the alert choices must first
' pass edition checks.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraTab
Imports System.IO
Imports System.ServiceProcess
Imports System.Data.SqlServerCe
Imports LibCPMControl.Encryption

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each value picks a table name and tab caption in LoadUserCtrlGeneralViewer, or the price
    ''' variant in LoadProductPriceMaintain.
    ''' </summary>
    Private Enum Screens
        Customer
        Report
        SystemSetting
        SupplierMaint
        UOMMaint
        OperationTask
        PackingMaint
        ItemGroupMaint
        ItemCategoryMaint
        ProductPriceMaint
        ProductPriceViewer
        PaymentTermMaint
        ReasonMaint
        ShipperMaint
        ProductPriceView
        PricePolicySetup
        PriceGroupSetup
    End Enum


    ''' <summary>
    ''' The caption is matched by exact string equality against resource strings, so text that
    ''' differs in any character, or is not listed, does nothing. Select Case runs only the first
    ''' Case that matches, so if two resource strings ever held the same text, only the earlier
    ''' branch would be reached. Most branches follow the same pattern: set the wait cursor, open
    ''' the screen, then restore the default cursor.
    ''' </summary>
    Sub CallSettingsScreen(ByVal SettingsName As String)
        Select Case SettingsName

            'File
            Case My.Resources.String_FrmMain_tvRC_ndItem_nd08_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.Report, frmUserCtrlCustomer, tbCustomer)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_COM_Payment_Term_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.PaymentTermMaint, frmCtrlTerm, tbTerm)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndItem_nd14_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.UOMMaint, frmUOMMaint, tbUOMMaint)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndItem_nd09_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.ItemGroupMaint, frmItemGroupMint, tbItemGroupMint)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndItem_nd10_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.ItemCategoryMaint, frmCtrgMaintenance, tbCtgrMaint)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndItem_nd12_Text
                Me.Cursor = Cursors.WaitCursor
                ' Price maintenance and price viewing share XtraFrmProductPrice but keep separate
                ' instance and tab fields, so both can be open in their own tabs at the same time.
                Call LoadProductPriceMaintain(Screens.ProductPriceMaint, frmPriceMaint, tbPriceMaint)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndItem_nd11_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadProductPriceMaintain(Screens.ProductPriceViewer, frmPriceMaintViewer, tbPriceMaintViewer)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_COM_Packing_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.PackingMaint, frmPackingMaintenance, tbPackingMaintenance)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_nd60_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.SupplierMaint, frmSupplierMaint, tbSupplierMaint)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_nd15_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.OperationTask, frmOperationTaskMaint, tbOpTaskMaint)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_COM_Customer_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.Customer, frmCtrlShipper, tbShipperMint)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_COM_Location_Text
                Me.Cursor = Cursors.WaitCursor
                ' Location maintenance opens as its own top-level window, not a tab. The field is
                ' recreated when it is Nothing or when the user has closed the window, because a
                ' form shown with Show is disposed on close and cannot be shown again.
                If (frmLocationMaintenance Is Nothing) Then
                    frmLocationMaintenance = New XtraFrmLocationMaintenance
                End If

                If frmLocationMaintenance.IsDisposed Then
                    frmLocationMaintenance = Nothing
                    frmLocationMaintenance = New XtraFrmLocationMaintenance
                End If

                ' The window opens maximized, so CenterScreen only matters once it is restored.
                frmLocationMaintenance.StartPosition = FormStartPosition.CenterScreen
                frmLocationMaintenance.WindowState = FormWindowState.Maximized
                frmLocationMaintenance.Show()
                ' Owner is assigned after Show. An owned window stays in front of this form and is
                ' minimized and closed along with it.
                frmLocationMaintenance.Owner = Me
                ' Activate brings an already open instance to the front when the node is chosen
                ' again.
                frmLocationMaintenance.Activate()
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndSYS_nd18_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadNormalSettingScreen(frmUserManager, tbUserManager)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndSYS_nd17_Text

                Me.Cursor = Cursors.WaitCursor
                Call LoadSystemSettingScreen(frmSysSetting, tbSysSetting)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndSYS_nd19_Text
                Me.Cursor = Cursors.WaitCursor
                Dim _ds As New DataSet
                ' Tables(0) is read without a check, so this branch needs the lookup to return a
                ' data set with at least one table.
                _ds = LookupCompany(p_ErrorMessage, False)

                Dim _drCompany() As DataRow
                ' The filter is built by concatenation; for example, gCompanyID = 3 gives
                ' "[ID] = 3". When no row matches, the profile dialog is not shown and
                ' nothing is reported.
                _drCompany = _ds.Tables(0).Select("[ID] = " & gCompanyID & "")

                If Not _drCompany Is Nothing Then
                    If _drCompany.Length > 0 Then

                        ' The dialog edits the first matching row and receives the whole data set
                        ' through OriginalDs. ShowDialog blocks until the dialog closes. It is
                        ' then disposed explicitly, because a form shown modally is not disposed
                        ' when it closes.
                        Dim _frmCpy As New XtraFrmCompanyProfile
                        _frmCpy.StartPosition = FormStartPosition.CenterScreen
                        _frmCpy.TableMode = My.Resources.String_LN_MODE_EDIT
                        _frmCpy.FocusedRow = _drCompany(0)
                        _frmCpy.OriginalDs = _ds
                        _frmCpy.ShowDialog()
                        _frmCpy.Dispose()
                        _frmCpy = Nothing
                    End If
                End If
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndAlert_nd16_Text

                ' The upgrade check runs first, and a False result ends the whole selection
                ' without touching the cursor. Next, if the edition locks the alert feature, a
                ' True answer from ShowUpgrade also returns. Any other answer falls through and
                ' opens the screen.
                If Not (New CPMProductEditionLock).CheckandCallUpgradeDialog() Then Return
                If gObjProductEditionLockControl.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) Then
                    If XtraFrmQuestion.ShowUpgrade = True Then Return
                End If

                Me.Cursor = Cursors.WaitCursor
                ' This branch uses its own helper and the TpAlertEventSetting page, rather than
                ' the Load helpers in this file.
                Call ShowAlertModuleTab(frmAlertModule, TpAlertEventSetting)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndAlert_nd24_Text

                ' Applies the same two-step edition gating as the alert event choice above, before
                ' the configuration tab is loaded.
                If Not (New CPMProductEditionLock).CheckandCallUpgradeDialog() Then Return
                If gObjProductEditionLockControl.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) Then
                    If XtraFrmQuestion.ShowUpgrade = True Then Return
                End If

                Call LoadAlertConfiguration(frmAlertConfiguration, tbAlertConfiguration)

                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndItem_nd17_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.ReasonMaint, frmReasnMaint, tbReasn)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndItem_nd21_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.ShipperMaint, frmCstmrMaint, tbCstmrMaint)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndItem_nd15_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.ProductPriceView, frmProductPriceView, tbProductPriceView)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvRC_ndItem_nd13_Text
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.PricePolicySetup, frmMajorProductSetup, TbProductMasterSetup)
                Me.Cursor = Cursors.Default

            ' This caption is a literal rather than a resource string, so it matches only node
            ' text exactly equal to it.
            Case "Price Group Setup"
                Me.Cursor = Cursors.WaitCursor
                Call LoadUserCtrlGeneralViewer(Screens.PriceGroupSetup, frmPriceGroupSetup, tbPriceGroupSetup)
                Me.Cursor = Cursors.Default

        End Select
    End Sub

    ''' <summary>
    ''' Creates the price form on first use, configures it for maintenance or viewing, and embeds it
    ''' in a new tab. On later calls it runs StartInitScreen again and reselects the stored tab. The
    ''' form and tab parameters are ByRef, so the caller's fields receive the new instances; that is
    ''' what sends the next call into the Else branch. strMode must be one of the two price values,
    ''' because no other value creates a form before StartInitScreen is called on it.
    ''' </summary>
    Private Sub LoadProductPriceMaintain(ByVal strMode As Screens, ByRef frmPriceMaint As XtraFrmProductPrice, ByRef TabPage As XtraTabPage)

        Dim strTheTabHeader As String = ""
        If (frmPriceMaint Is Nothing) Then
            'TabControl
            Select Case strMode
                Case Screens.ProductPriceMaint
                    frmPriceMaint = New XtraFrmProductPrice
                    ' TableName and FromScreen are what separate the two uses: "Table1" and
                    ' "Maint" here, "Table2" and "View" for the viewer branch below.
                    frmPriceMaint.TableName = "Table1"
                    frmPriceMaint.FromScreen = "Maint"
                    frmPriceMaint.cmdClose.Visible = True
                    frmPriceMaint.cmdClose.Text = My.Resources.String_COM_cmdSave2_Text
                    frmPriceMaint.cmdSave.Visible = True
                    frmPriceMaint.cmdSave.Text = My.Resources.String_COM_cmdClose2_Text
                    strTheTabHeader = " Price Policies Setup"

                Case Screens.ProductPriceViewer
                    frmPriceMaint = New XtraFrmProductPrice
                    frmPriceMaint.TableName = "Table2"
                    frmPriceMaint.FromScreen = "View"
                    frmPriceMaint.cmdClose.Visible = True
                    frmPriceMaint.cmdClose.Text = My.Resources.String_COM_cmdSave2_Text
                    frmPriceMaint.cmdSave.Visible = True
                    frmPriceMaint.cmdSave.Text = My.Resources.String_COM_cmdClose2_Text
                    strTheTabHeader = " Product Price "
            End Select

            ' StartInitScreen runs before the form is parented and shown. It also runs on every
            ' later call, so reopening the price tab repeats the initialisation.
            Call frmPriceMaint.StartInitScreen()
            Me.XtraTabControlMain.Dock = DockStyle.Fill

            ' The page is added to the tab control before the form is placed on it, so the IndexOf
            ' lookup below can find it.
            TabPage = New XtraTabPage
            XtraTabControlMain.TabPages.Add(TabPage)
            TabPage.Text = strTheTabHeader


            With frmPriceMaint
                ' TopLevel must be False before a form can take a control as its Parent, since a
                ' top-level form cannot be placed inside another control.
                .TopLevel = False
                ' IndexOf locates the page that was just added, so this parent is the same object
                ' as TabPage.
                .Parent = Me.XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TabPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)
        Else
            Call frmPriceMaint.StartInitScreen()

            ' A repeat choice creates no new tab. The stored page is brought to the front through
            ' its current index in the tab control.
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same create-once pattern as the price loader, but nothing is called on an existing
    ''' form, so a repeat choice only reselects its tab.
    ''' </summary>
    Private Sub LoadSystemSettingScreen(ByRef frmSysSetting As XtraFrmSystemSetting, ByRef TabPage As XtraTabPage)

        Dim strTheTabHeader As String = ""
        If (frmSysSetting Is Nothing) Then
            frmSysSetting = New XtraFrmSystemSetting
            frmSysSetting.cmdSave.Text = My.Resources.String_COM_cmdClose2_Text
            frmSysSetting.cmdSave.Visible = True
            frmSysSetting.cmdClose.Text = My.Resources.String_COM_cmdSave2_Text
            frmSysSetting.cmdClose.Visible = True
            strTheTabHeader = My.Resources.String_FrmMain_tvRC_ndSYS_nd17_Text
            ' Clearing both docks before setting Fill leaves the tab control as the filling
            ' control, and drops any docked area the report panel held.
            Me.XtraTabControlMain.Dock = DockStyle.None
            Me.pnlReportControl.Dock = DockStyle.None
            Me.XtraTabControlMain.Dock = DockStyle.Fill

            TabPage = New XtraTabPage
            XtraTabControlMain.TabPages.Add(TabPage)
            TabPage.Text = strTheTabHeader


            ' Embedding follows the order used by the price loader: turn off TopLevel, set the
            ' parent page, remove the border, fill the page, then show.
            With frmSysSetting
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TabPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)
        End If
    End Sub

    ''' <summary>
    ''' Hosts the user manager. It matches the system setting loader except for the form type and
    ''' the tab caption.
    ''' </summary>
    Private Sub LoadNormalSettingScreen(ByRef frmUsrMngr As XtraFrmUserManager, ByRef TabPage As XtraTabPage)

        Dim strTheTabHeader As String = ""
        If (frmUsrMngr Is Nothing) Then
            frmUsrMngr = New XtraFrmUserManager
            frmUsrMngr.cmdClose.Text = My.Resources.String_COM_cmdSave2_Text
            frmUsrMngr.cmdClose.Visible = True
            frmUsrMngr.cmdSave.Text = My.Resources.String_COM_cmdClose2_Text
            frmUsrMngr.cmdSave.Visible = True
            strTheTabHeader = My.Resources.String_FrmMain_tvRC_ndSYS_nd18_Text
            Me.XtraTabControlMain.Dock = DockStyle.None
            Me.pnlReportControl.Dock = DockStyle.None
            Me.XtraTabControlMain.Dock = DockStyle.Fill

            TabPage = New XtraTabPage
            XtraTabControlMain.TabPages.Add(TabPage)
            TabPage.Text = strTheTabHeader

            With frmUsrMngr
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TabPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same create-once pattern. FromScreen is set to "frmAdminConsole" before the form
    ''' is shown, and unlike the other form loaders, no button captions are changed.
    ''' </summary>
    Private Sub LoadAlertConfiguration(ByRef frmAlertConfiguration As XtraFrmAlertConfiguration, ByRef TabPage As XtraTabPage)

        Dim strTheTabHeader As String = ""
        If (frmAlertConfiguration Is Nothing) Then

            frmAlertConfiguration = New XtraFrmAlertConfiguration

            strTheTabHeader = My.Resources.String_XtraFrmAlertConfiguration_Text
            Me.XtraTabControlMain.Dock = DockStyle.None
            Me.pnlReportControl.Dock = DockStyle.None
            Me.XtraTabControlMain.Dock = DockStyle.Fill

            TabPage = New XtraTabPage
            XtraTabControlMain.TabPages.Add(TabPage)
            TabPage.Text = strTheTabHeader

            With frmAlertConfiguration
                .FromScreen = "frmAdminConsole"
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TabPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)
        End If
    End Sub

    ''' <summary>
    ''' Enter both toggles a parent node and opens the screen for its text, so a parent whose
    ''' caption matches a case also opens that screen. SelectedNode is read without a Nothing check,
    ''' so this handler relies on a node being selected when Enter is pressed.
    ''' </summary>
    Private Sub tvRC_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvRC.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' GetNodeCount(True) counts every descendant. A node with at least one child is
            ' therefore expanded or collapsed by Enter.
            If Me.tvRC.SelectedNode.GetNodeCount(True) > 0 Then
                If Me.tvRC.SelectedNode.IsExpanded = False Then
                    Me.tvRC.SelectedNode.Expand()
                Else
                    ' Collapse(True) collapses only this node and leaves its children in their
                    ' current state, so expanding it again shows the earlier layout.
                    Me.tvRC.SelectedNode.Collapse(True)
                End If
            End If
            CallSettingsScreen(Me.tvRC.SelectedNode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Only a click on a node's label opens a screen. Clicks on the expand box, the indent or blank
    ''' space fail the Label test and are ignored.
    ''' </summary>
    Private Sub tvRC_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvRC.MouseClick

        Dim tn As TreeNode = Nothing
        Dim ti As TreeViewHitTestInfo

        'Get node at current mouse X,Y
        ti = Me.tvRC.HitTest(e.X, e.Y)

        If ti IsNot Nothing AndAlso ti.Location = TreeViewHitTestLocations.Label AndAlso ti.Node IsNot Nothing Then

            tn = ti.Node
            ' The clicked node is marked as selected before its screen opens. A click therefore
            ' does not depend on the tree's own selection, unlike the Enter handler, which reads
            ' SelectedNode.
            MarkAsSelectedNode(tn)
            CallSettingsScreen(tn.Text)
        End If
    End Sub

    ''' <summary>
    ''' Hosts one shared viewer control type. The Screens value only sets TableName and the tab
    ''' caption before InitScreen runs. For example, UOMMaint gives TableName "Table3" and the UOM
    ''' maintenance caption. A value with no case here, such as ProductPriceMaint, still creates a
    ''' tab, captioned with the error-page text and with TableName left unset. The control is added
    ''' straight to the page's Controls, with no TopLevel or border changes, because it is not a
    ''' form.
    ''' </summary>
    Private Sub LoadUserCtrlGeneralViewer(ByVal strMode As Screens, ByRef UserCtrlGeneralViewerName As XtraUserCtrlGeneralViewer, ByRef TabPage As XtraTabPage)

        Dim strTheTabHeader As String = ""

        If (UserCtrlGeneralViewerName Is Nothing) Then

            UserCtrlGeneralViewerName = New XtraUserCtrlGeneralViewer

            'Check mode and pass in classmodule
            Select Case strMode
                Case Screens.Customer
                    strTheTabHeader = My.Resources.String_FrmMain_strTabHeader_CustomerMaintenance_Text
                    UserCtrlGeneralViewerName.TableName = "CUSTOMER"

                Case Screens.Report
                    strTheTabHeader = My.Resources.String_FrmMain_tvReport_Node5_nd40_Text
                    UserCtrlGeneralViewerName.TableName = "Report"

                Case Screens.SystemSetting
                    strTheTabHeader = My.Resources.String_FrmMain_tvRC_ndSYS_nd19_Text
                    UserCtrlGeneralViewerName.TableName = "SYSTEM"

                Case Screens.PackingMaint
                    strTheTabHeader = My.Resources.String_FrmMain_strTabHeader_PackingMaintenance_Text
                    UserCtrlGeneralViewerName.TableName = "Table6"


                Case Screens.OperationTask
                    strTheTabHeader = My.Resources.String_FrmMain_strTabHeader_OperationTaskMaintenance_Text
                    UserCtrlGeneralViewerName.TableName = "Table5"

                Case Screens.SupplierMaint
                    strTheTabHeader = My.Resources.String_FrmMain_strTabHeader_SupplierMaintenance_Text
                    UserCtrlGeneralViewerName.TableName = "Table4"

                Case Screens.UOMMaint
                    strTheTabHeader = My.Resources.String_FrmMain_strTabHeader_UOMMaintenance_Text
                    UserCtrlGeneralViewerName.TableName = "Table3"

                Case Screens.ItemCategoryMaint
                    strTheTabHeader = My.Resources.String_FrmMain_strTabHeader_ItemCategoryMaintenance_Text
                    UserCtrlGeneralViewerName.TableName = "Table8"

                Case Screens.ItemGroupMaint
                    strTheTabHeader = My.Resources.String_FrmMain_strTabHeader_ItemGroupMaintenance_Text
                    UserCtrlGeneralViewerName.TableName = "Table7"

                Case Screens.PaymentTermMaint
                    strTheTabHeader = My.Resources.String_FrmMain_strTabHeader_PaymentTermMaintenance_Text
                    UserCtrlGeneralViewerName.TableName = "Table10"

                Case Screens.ReasonMaint
                    strTheTabHeader = "Maintain Reason"
                    UserCtrlGeneralViewerName.TableName = "Table11"

                Case Screens.ShipperMaint
                    strTheTabHeader = "Maintain Shipper"
                    UserCtrlGeneralViewerName.TableName = "Table15"

                Case Screens.ProductPriceView
                    ' gPriceLabel is put in front of the caption, so the tab text follows that
                    ' global when the tab is first created. It is not updated afterwards.
                    strTheTabHeader = gPriceLabel & "Product Price "
                    UserCtrlGeneralViewerName.TableName = "Table14"

                Case Screens.PricePolicySetup
                    strTheTabHeader = "Price Policies Setup"
                    UserCtrlGeneralViewerName.TableName = "Table13"

                Case Screens.PriceGroupSetup
                    strTheTabHeader = "Price Group Setup"
                    UserCtrlGeneralViewerName.TableName = "Table12"

                Case Else
                    strTheTabHeader = My.Resources.String_FrmMain_strTabHeader_ErrorOnPage_Text

            End Select

            TabPage = New XtraTabPage
            ' Dock and InitScreen are applied before the control joins the page. The page joins
            ' the tab control before its caption is set, and the tab is selected only after the
            ' tab control is docked to Fill.
            UserCtrlGeneralViewerName.Dock = DockStyle.Fill
            UserCtrlGeneralViewerName.InitScreen()
            TabPage.Controls.Add(UserCtrlGeneralViewerName)
            XtraTabControlMain.TabPages.Add(TabPage)
            TabPage.Text = strTheTabHeader
            Me.pnlReportControl.Dock = DockStyle.None
            Me.XtraTabControlMain.Dock = DockStyle.Fill

            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)
        Else
            ' A repeat choice reruns InitScreen on the existing control, so the viewer is
            ' reinitialised each time its node is chosen, not only when the tab is first made.
            UserCtrlGeneralViewerName.InitScreen()
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TabPage)

        End If

    End Sub

End Class
