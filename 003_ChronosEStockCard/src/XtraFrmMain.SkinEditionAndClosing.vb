' Main-form code that trims the user's privileges and navigation to the installed product module,
' checks the trial licence and builds the report tree when the window loads, copies
' company-profile settings from the database into GlobalVariables, and handles shutdown.
' CustomizeLookAndFeel drives the load path: licence check, skin, localization, report tree, tab
' pages, then the bgServerCon worker. Closing starts in EndApplication on FormClosing, which stops
' the background thread, saves the login privilege history and, for a user close, asks for
' confirmation before WriteNaviCfg and SendEndApp. EndappFinal saves the history and My.Settings
' again on FormClosed. State is shared through GlobalVariables and My.Settings.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTab
Imports DevExpress.Utils

Imports DevExpress.XtraLayout

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms

Imports System.Data.SqlClient

Imports System.Runtime.InteropServices
Imports CoreProductCode.BiiPrivileges
Imports eStockCardCustomReport

Imports eStockCard.CompanyProfile

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Control - Setup Menu"
    ''' <summary>
    ''' Re-applies the same default skin that CustomizeLookAndFeel applies at load, so the main form
    ''' can be refreshed after a skin change elsewhere.
    ''' </summary>
    Public Sub ReloadSkinOnMain()
        Call Common.ApplyDefaultSkin(Me)
    End Sub
    ''' <summary>
    ''' Narrows the user's privileges to the ones the configured package module grants. The result
    ''' is the current privileges that the module allows, plus any module privilege the user
    ''' originally had. Example: module {A,B,C}, current {A,D}, original {A,B,D} gives D removed, B
    ''' added, result {A,B}.
    ''' </summary>
    Public Sub SetupProductEdition()
        Dim module_name As String = My.Settings.package_module
        Dim objClsProduct As New ClsProductEdition
        Dim colModulePrivileges As ArrayList = objClsProduct.GetModulePrivileges(module_name)

        ' Adjust Extra Privileges
        Dim privilegeToDelete As New ArrayList

        ' Privileges to drop are collected first and removed in a second loop, because removing
        ' from a standard .NET collection while For Each walks it throws.
        Dim originalPrivilege As String
        For Each originalPrivilege In GlobalVariables.CorePrivileges.UserPrivilegesTable
            If Not colModulePrivileges.Contains(originalPrivilege) Then
                privilegeToDelete.Add(originalPrivilege)
            End If
        Next
        Dim invalidPrivilege As String
        For Each invalidPrivilege In privilegeToDelete
            GlobalVariables.CorePrivileges.UserPrivilegesTable.Remove(invalidPrivilege)
        Next
        Dim modulePrivilege As String
        ' This loop restores module privileges that an earlier narrowing removed. It restores them
        ' only when the user's original table holds them, so a module can never grant a privilege
        ' the user never had.
        For Each modulePrivilege In colModulePrivileges
            ' `And` does not short-circuit, so both Contains calls run for every module privilege.
            If Not GlobalVariables.CorePrivileges.UserPrivilegesTable.Contains(modulePrivilege) And GlobalVariables.CorePrivileges.OriginalUserPrivilegesTable.Contains(modulePrivilege) Then
                GlobalVariables.CorePrivileges.UserPrivilegesTable.Add(modulePrivilege)
            End If
        Next

        ' Adjust Extra Menu
        If module_name = "Inventory" Then
            ' The Inventory edition hides these three groups. The Else branch only re-enables the
            ' sample-database item and does not make the groups visible again.
            NavBarGroupOperation.Visible = False
            NavBarGroupRc.Visible = False
            NavBarGroupUtilities.Visible = False
            nvInstallSampleDatabase.Enabled = False
        Else
            nvInstallSampleDatabase.Enabled = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Maximizes on Shown instead of in the designer, so the layout has been built before the
    ''' window resizes.
    ''' </summary>
    Private Sub RestoreTabView(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Runs for every close reason. It stops the background thread and saves the privilege history
    ''' first, so both happen even when the prompt below is skipped or answered No. The empty Catch
    ''' swallows any failure, and the close then goes ahead without a prompt.
    ''' </summary>
    Private Sub EndApplication(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Dispose thread 

            Call StopBackgroundThread()

            ' Save Login Privilege Table History
            Call GlobalVariables.LoginPrivilegeHistory.Save()

            ' Only a close started by the user gets the confirmation prompt. Closes from Windows
            ' shutdown or Application.Exit skip both the prompt and WriteNaviCfg/SendEndApp.
            If e.CloseReason = CloseReason.UserClosing Then
                ' After this If, first_time_login is True whichever branch ran, and it is then
                ' persisted.
                If My.Settings.first_time_login Then
                Else
                    My.Settings.first_time_login = True
                End If
                My.Settings.Save()

                ' The default button is Button2 (No), so pressing Enter keeps the application
                ' open.
                Dim decision As System.Windows.Forms.DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_EXIT_APP, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If decision = System.Windows.Forms.DialogResult.No Then
                    ' Cancelling keeps the window open, but the DB connection is closed next.
                    ' StopBackgroundThread has already run, and nothing here starts it again.
                    e.Cancel = True

                    ' Close DB Connection
                    GlobalVariables.DbControllerClass.CloseDB()

                Else
                    ' The navigation layout the next start restores (ReadNavCfg).
                    Call WriteNaviCfg()
                    ' Runs only on a confirmed user close, after the navigation layout has been
                    ' written.
                    Call SendEndApp()

                End If

            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Checks the licence first; when it is expired the navigation and tabs are disabled but the
    ''' window still loads. The window's Load runs it once the navigation trees are built.
    ''' </summary>
    Private Sub CustomizeLookAndFeel(ByVal sender As Object, ByVal e As System.EventArgs)
        ' `Or` evaluates both operands, so UseLicenseFile() is called even when the evaluation
        ' flag is already set.
        If UseLicenseFile() Or _License.IsEvalution Then
            Dim objLicenseManager As New Licensing.clsLicenseManager(CstKey, PrKey)

            ' Keeps -1 unless the trial is still valid, in which case GetTrialRemainingDays
            ' overwrites it.
            Dim getRemainDays As Integer = -1
            If objLicenseManager.ReadTrialLicenseFile Then
                Dim InstalledDate As Date = objLicenseManager.InstalledDate2
                Dim extendDate As Date = objLicenseManager.ExtendDate2
                Dim ExpiredDate As Date = objLicenseManager.ExpiredDate2
                ' A VB Date compared with Nothing tests against the default DateTime, so this
                ' branch runs only when the licence file carries an extend date.
                If extendDate <> Nothing Then
                    If Now <= extendDate Then
                        ' Trial Version
                        XtraMessageBox.Show(LookAndFeel, "โปรแกรมนี้หมดอายุแล้ว ไม่สามารถใช้งานได้")
                        ' Application.Exit returns to its caller, so the rest of this method still
                        ' runs before the forms close.
                        Application.Exit()
                    End If
                Else
                    ' Without an extend date, a current time at or before the install date is
                    ' treated as a rolled-back clock.
                    If Now <= InstalledDate Then
                        ' Cheat On Date
                        XtraMessageBox.Show(LookAndFeel, "พบความผิดปกติ โปรแกรมไม่สามารถเรียกใช้งานได้")
                        Application.Exit()
                    End If
                End If
            End If

            ' An expired trial leaves the form loaded but disables navigation and the tab control,
            ' and shows the licence layout item so the expiry is visible.
            If objLicenseManager.VerifyTrialExpired() Then
                lblRemainDays.Text = "หมดอายุแล้ว"
                NavBarControl.Enabled = False
                XtraTabControlMain.Enabled = False
                LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Else
                getRemainDays = objLicenseManager.GetTrialRemainingDays

                ' Example: 12 remaining days shows "12" followed by the Thai unit suffix. The
                ' licence layout item is hidden and the session is marked as evaluation.
                lblRemainDays.Text = getRemainDays.ToString() & " วัน"
                LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                _License.IsEvalution = True
            End If
        Else
            ' Full Version
            lycBottomLicense.Visible = False
        End If

        Call Common.ApplyDefaultSkin(Me)
        Call Common.setActiveBackColor(Me)

        ' These tooltips are replaced from resources only for a non-Thai language. Under Thai the
        ' designer values stay.
        If Not My.Settings.language = LanguageTh Then
            Me.cmdSaveLayout.ToolTip = My.Resources.String_FrmMain_cmdSaveLayout_ToolTip
            Me.cmdSaveLayout.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle

        End If
        ' Localization runs after the skin and tooltip changes and before the report tree is
        ' filled, so the tree nodes take their text straight from resources.
        Dim loc As New clsChronosLocalization(Me, False)
        loc.Localize()

        Call WriteProcessLog(MyProccessWriteConstant + "Load Application: User login as " + GlobalVariables.CorePrivileges.UserID + " has open Application")

        ' Clearing first keeps the tree from collecting duplicate nodes if this method runs more
        ' than once.
        tvreport.Nodes.Clear()

        ' The first argument is the node key, which other code can match on. The display text
        ' comes from resources and can follow the language.
        tvreport.Nodes.Add("rptMCInventory", My.Resources.TreeViewMCInventory)
        tvreport.Nodes.Add("rptPickMCInventory", My.Resources.TreeViewPickMCInventory)
        tvreport.Nodes.Add("rptRequisition", My.Resources.TreeViewRequisition)
        tvreport.Nodes.Add("rptPickList", My.Resources.TreeViewPickList)
        tvreport.Nodes.Add("rptPackList", My.Resources.TreeViewPackList)

        If Common.IsAllowedShowCustomizeReportMenu(GlobalVariables.DbControllerClass) Then
            ' The custom-report node is added without a key. It is identified by a fixed Tag text
            ' instead, and appears only when the database allows the custom-report menu.
            tvreport.Nodes.Add(My.Resources.TreeViewCustomReport).Tag = "รายงานที่ปรับรูปแบบเมนูตามความต้องการ"
        End If

        Call ControlWhichTabPagesToShow()
        ' BackgroundWorker.RunWorkerAsync throws InvalidOperationException if the worker is still
        ' busy, so this load path must not run again while bgServerCon is working.
        bgServerCon.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Hands version and licence details to a clsSendInformationThread marked "Registered" and
    ''' starts it. True only means SetInformation and Start returned without throwing. Nothing here
    ''' waits for the send to finish.
    ''' </summary>
    Private Function InsertVersion(ByVal ProductCode As String, ByVal maincode As String, ByVal version As String, ByVal ServerPath As String, ByVal Customer As String, ByVal License As String, ByVal publicdate As DateTime) As Boolean
        Try
            Dim vSend As New clsSendInformationThread
            Call vSend.SetInformation(ProductCode, maincode, version, ServerPath, Customer, License, publicdate, Nothing, "Registered")
            Call vSend.Start()
        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Runs after FormClosing has let the close proceed and saves the privilege history a second
    ''' time. Only UnauthorizedAccessException is swallowed; any other exception leaves this
    ''' handler.
    ''' </summary>
    Private Sub EndappFinal(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Save Login Privilege Table History
            Call GlobalVariables.LoginPrivilegeHistory.Save()

            My.Settings.Save()
        Catch ex As System.UnauthorizedAccessException

        End Try

    End Sub


    ''' <summary>
    ''' Esc closes the form through the normal path, so EndApplication still asks for confirmation.
    ''' </summary>
    Private Sub OnFormKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case Asc(e.KeyChar)
            Case 27 ' Esc
                Me.Close()
        End Select
    End Sub

#Region "   Misc"
    ''' <summary>
    ''' Invoke during the startup and perform at the beginning of the application
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetInitialSetting()
        ' Opens the connection before the Try, then loads company-profile values into
        ' GlobalVariables. The Finally block closes the reader and the connection.
        Dim daCompanyProfile As SqlDataAdapter
        Dim selectCMD As New SqlClient.SqlCommand
        GlobalVariables.DbControllerClass.OpenDB()
        Dim CompanyProfileLastUpdateReader As SqlClient.SqlDataReader = Nothing
        Try
        selectCMD.Connection = GlobalVariables.DbControllerClass.DBConnection
        selectCMD.CommandType = CommandType.Text
        selectCMD.CommandText = "SELECT LastUpdatedDate FROM Company_Profile where ProfileID=@ProfileID ;"
        selectCMD.Parameters.AddWithValue("@ProfileID", CompanyProfileID)
        CompanyProfileLastUpdateReader = selectCMD.ExecuteReader()
        ' Only the first returned row is read, and a missing row leaves every GlobalVariables
        ' value below unchanged.
        CompanyProfileLastUpdateReader.Read()
        If CompanyProfileLastUpdateReader.HasRows Then

            If Not CompanyProfileLastUpdateReader.IsDBNull(0) Then GlobalVariables.CompanyProfileLastUpdatedDate = CompanyProfileLastUpdateReader.GetDateTime(0)
            If Not CompanyProfileLastUpdateReader.IsDBNull(1) Then GlobalVariables.TaxProfileLastUpdatedDate = CompanyProfileLastUpdateReader.GetDateTime(1)
            If Not CompanyProfileLastUpdateReader.IsDBNull(2) Then GlobalVariables.ModuleCollectionLastUpdatedDate = CompanyProfileLastUpdateReader.GetDateTime(2)
            If Not CompanyProfileLastUpdateReader.IsDBNull(3) Then GlobalVariables.ModuleColetionLastUpdateDate = CompanyProfileLastUpdateReader.GetDateTime(3)
            If Not CompanyProfileLastUpdateReader.IsDBNull(4) Then GlobalVariables.CompanyName = CompanyProfileLastUpdateReader.GetString(4)
            If Not CompanyProfileLastUpdateReader.IsDBNull(5) Then GlobalVariables.CompanyAddress = CompanyProfileLastUpdateReader.GetString(5)
            If Not CompanyProfileLastUpdateReader.IsDBNull(6) Then GlobalVariables.CompanyProfileHasPrintBranch = CompanyProfileLastUpdateReader.GetBoolean(6)
            If Not CompanyProfileLastUpdateReader.IsDBNull(7) Then GlobalVariables.CompanyProfileHasPrintDate = CompanyProfileLastUpdateReader.GetBoolean(7)
            If Not CompanyProfileLastUpdateReader.IsDBNull(8) Then GlobalVariables.CompanyProfileHasPrintTime = CompanyProfileLastUpdateReader.GetBoolean(8)
            If Not CompanyProfileLastUpdateReader.IsDBNull(9) Then GlobalVariables.CompanyProfileHasPrintPageNumber = CompanyProfileLastUpdateReader.GetBoolean(9)
            If Not CompanyProfileLastUpdateReader.IsDBNull(10) Then GlobalVariables.CompanyProfileHasPrintCompanyName = CompanyProfileLastUpdateReader.GetBoolean(10)
            If Not CompanyProfileLastUpdateReader.IsDBNull(11) Then GlobalVariables.CompanyProfileHasPrintByUserLogin = CompanyProfileLastUpdateReader.GetBoolean(11)
            If Not CompanyProfileLastUpdateReader.IsDBNull(12) Then GlobalVariables.TermOfPayment = CompanyProfileLastUpdateReader.GetInt32(12)

            If Not CompanyProfileLastUpdateReader.IsDBNull(14) Then GlobalVariables.TaxRate = CompanyProfileLastUpdateReader.GetDouble(14)
            If Not CompanyProfileLastUpdateReader.IsDBNull(15) Then
                GlobalVariables.CompanyTaxNumber = CompanyProfileLastUpdateReader.GetString(15)
            End If


            If Not CompanyProfileLastUpdateReader.IsDBNull(16) Then GlobalVariables.HasShowBarcode = CompanyProfileLastUpdateReader.GetBoolean(16)
            If Not CompanyProfileLastUpdateReader.IsDBNull(17) Then GlobalVariables.HasShowOffcialName = CompanyProfileLastUpdateReader.GetBoolean(17)
            If Not CompanyProfileLastUpdateReader.IsDBNull(18) Then GlobalVariables.HasShowFullName = CompanyProfileLastUpdateReader.GetBoolean(18)
            If Not CompanyProfileLastUpdateReader.IsDBNull(19) Then GlobalVariables.CustomReportPrintingOption = CompanyProfileLastUpdateReader.GetString(19)
            ' A blank or NULL currency symbol leaves the previous symbol in place, so only a
            ' non-blank value replaces it.
            If Not CompanyProfileLastUpdateReader.IsDBNull(20) AndAlso Not CompanyProfileLastUpdateReader.GetString(20).Trim = String.Empty Then
                GlobalVariables.CompanyProfileSign.NumberFormat.CurrencySymbol = CompanyProfileLastUpdateReader.GetString(20)
                GlobalVariables.SignatureCurrency = CompanyProfileLastUpdateReader.GetString(20)
            End If
            If Not CompanyProfileLastUpdateReader.IsDBNull(21) Then
                GlobalVariables.decimalallowed = CompanyProfileLastUpdateReader.GetInt32(21)
                ' The value is mirrored into My.Settings, and the close handlers persist it with
                ' My.Settings.Save.
                My.Settings.decimalallowed = GlobalVariables.decimalallowed
            End If
            ' Each FieldCount check reads the later columns only when the result set has that many
            ' columns. With fewer columns, the GlobalVariables values keep their current contents.
            If CompanyProfileLastUpdateReader.FieldCount >= 23 Then
                If Not CompanyProfileLastUpdateReader.IsDBNull(22) Then
                    GlobalVariables.CurrencyPlaces = CompanyProfileLastUpdateReader.GetInt32(22)
                    My.Settings.CurrencyPlaces = GlobalVariables.CurrencyPlaces
                End If
            End If
            If CompanyProfileLastUpdateReader.FieldCount >= 24 Then
                If Not CompanyProfileLastUpdateReader.IsDBNull(23) Then
                    GlobalVariables.LatestBatchOption = CompanyProfileLastUpdateReader.GetInt32(23)
                End If
            End If

            If CompanyProfileLastUpdateReader.FieldCount >= 25 Then
                If Not CompanyProfileLastUpdateReader.IsDBNull(24) Then
                    GlobalVariables.BranchCode = CompanyProfileLastUpdateReader.GetString(24)

                End If

            End If
            If CompanyProfileLastUpdateReader.FieldCount >= 26 Then
                If Not CompanyProfileLastUpdateReader.IsDBNull(25) Then
                    GlobalVariables.EnableAutoGenerateForMovement = CompanyProfileLastUpdateReader.GetBoolean(25)

                End If

            End If

            ' Set only when a profile row came back, taking its value from local settings rather
            ' than the database.
            GlobalVariables.AllowGroupPickingToInventory = My.Settings.allow_group_picking_to_inv
        End If

        CompanyProfileLastUpdateReader.Close()

        ' Reopens the connection if it is not open, before the adapter query below.
        If GlobalVariables.DbControllerClass.DBConnection.State <> ConnectionState.Open Then GlobalVariables.DbControllerClass.OpenDB()

        GlobalVariables.UseTreeLoc = My.Settings.useTreeLoc
        DisallowViewMaterialUOMOnExcelFormat = My.Settings.disable_view_itemuom_excel
        AllowedBringingOrderBySalesOrderToPickingList = My.Settings.allowed_picking_order_by_salesorder
        daCompanyProfile = New SqlDataAdapter
        ' The adapter reuses selectCMD together with its @ProfileID parameter. Changing
        ' CommandText afterwards still affects the adapter, because it holds the same command
        ' object.
        daCompanyProfile.SelectCommand = selectCMD

        Dim ds As DataSet = New DataSet
        selectCMD.CommandText = "SELECT * FROM Company_Profile where ProfileID=@ProfileID ;"
        daCompanyProfile.Fill(ds, "UserDetail")
        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim row As DataRow
                    ' Each row maps a FieldName key to a header (fieldvalue) and a display name.
                    ' Rows with other keys are ignored, and deleted rows are skipped.
                    For Each row In ds.Tables(0).Rows
                        If row.RowState <> DataRowState.Deleted Then
                            Select Case row("FieldName").ToString
                                Case "lbl5"
                                    GlobalVariables.Lbl5Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl5Display = row("DisplayName").ToString
                                Case "lbl6"
                                    GlobalVariables.Lbl6Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl6Display = row("DisplayName").ToString

                                Case "lbl8"
                                    GlobalVariables.Lbl8Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl8Display = row("DisplayName").ToString
                                Case "lbl9"
                                    GlobalVariables.Lbl9Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl9Display = row("DisplayName").ToString

                                Case "lbl32"
                                    GlobalVariables.Lbl32Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl32Display = row("DisplayName").ToString
                                Case "lbl33"
                                    GlobalVariables.Lbl33Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl33Display = row("DisplayName").ToString

                                Case "lbl35"
                                    GlobalVariables.Lbl35Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl35Display = row("DisplayName").ToString
                                Case "lbl70"
                                    GlobalVariables.Lbl70Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl70Display = row("DisplayName").ToString

                                Case "lbl1"
                                    GlobalVariables.Lbl1Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl1Display = row("DisplayName").ToString
                                Case "lbl2"
                                    GlobalVariables.Lbl2Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl2Display = row("DisplayName").ToString

                                Case "lbl11"
                                    GlobalVariables.Lbl11Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl11Display = row("DisplayName").ToString
                                Case "lbl12"
                                    GlobalVariables.Lbl12Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl12Display = row("DisplayName").ToString

                                Case "lbl21"
                                    GlobalVariables.Lbl21Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl21Display = row("DisplayName").ToString
                                Case "lbl22"
                                    GlobalVariables.Lbl22Header = row("fieldvalue").ToString
                                    GlobalVariables.Lbl22Display = row("DisplayName").ToString
                            End Select
                        End If
                    Next
                    ' The connection is closed here when at least one row came back; otherwise in
                    ' the Finally block below.
                    Call GlobalVariables.DbControllerClass.CloseDB()
                End If
            End If
        End If
        Finally
            ' Closing an already closed reader is harmless, so this covers both the normal path
            ' and an exception raised before the reader was closed.
            If CompanyProfileLastUpdateReader IsNot Nothing Then CompanyProfileLastUpdateReader.Close()
            ' Ensures the connection is closed on every path, including when the query returned no
            ' rows and CloseDB above was never reached.
            If GlobalVariables.DbControllerClass.DBConnection.State <> ConnectionState.Closed Then GlobalVariables.DbControllerClass.CloseDB()
        End Try
    End Sub


#End Region

End Class
