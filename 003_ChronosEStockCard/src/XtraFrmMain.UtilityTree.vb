' Runs the utility tree on the main form: the Enter key and clicks on a node's label both lead to
' tvUtil_ClickNode, which matches the node's text against resource strings and opens the matching
' tool. A tool opens in one of three ways: as a modal dialog that is disposed once it closes, as a
' kept, non-modal label designer window, or as a borderless form docked inside a new page of
' XtraTabControlMain. Form and tab-page fields persist between clicks, so an embedded tool is
' built once and later clicks only reselect its page. Several entries must pass an upgrade check
' and an edition-lock check before they open.
Imports Chronos.EStockCard.Extension
Imports System.ServiceProcess
Imports Chronos.EStockCard.Utils
Imports Chronos.EStockCard.XtraForm
Imports clsActivationManager
Imports Chronos.LicenseValidation
Imports System.Windows.Forms

Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.EnumDispOrderByOption

Partial Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Forms"



#End Region


#Region "Variable XtraForms"


    ''' <summary>
    ''' Passed ByRef, together with frmPDACenter, to CallPDACenterToTab when the matching node is
    ''' clicked.
    ''' </summary>
    Private TpPDACenter As DevExpress.XtraTab.XtraTabPage

    ''' <summary>
    ''' Created by CallLabelSummaryToTab the first time the label summary opens, and later used to
    ''' reselect that page instead of adding another one.
    ''' </summary>
    Private TpLabelSummary As DevExpress.XtraTab.XtraTabPage


    ''' <summary>
    ''' Stays Nothing until the first open; CallLabelSummaryToTab checks it against Nothing to
    ''' choose between building a new tab and reusing the existing one.
    ''' </summary>
    Private frmLabelSummary As XtraFrmLabelSummary


    ''' <summary>
    ''' Passed ByRef with frmReportDesignerCenter to CallGeneralFormToTab.
    ''' </summary>
    Private TpReportDesignerCenter As DevExpress.XtraTab.XtraTabPage

#End Region

    ''' <summary>
    ''' GetNodeCount(True) counts descendants at every level, so Enter toggles expand or collapse
    ''' only when there are two or more; a node with a single leaf child is not toggled.
    ''' </summary>
    Private Sub tvUtil_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvUtil.KeyDown
        If e.KeyCode = Keys.Enter Then
            If tvUtil.SelectedNode.GetNodeCount(True) > 1 Then
                If tvUtil.SelectedNode.IsExpanded = False Then
                    tvUtil.SelectedNode.Expand()
                Else
                    tvUtil.SelectedNode.Collapse(True)
                End If
            End If
            ' Runs on every Enter press, whether or not the node was toggled, so Enter acts like a
            ' label click.
            tvUtil_ClickNode(tvUtil.SelectedNode)
        End If
    End Sub

    Private Sub tvUtil_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvUtil.MouseClick
        ' The hit test restricts handling to clicks on the node's text; clicks on the plus sign,
        ' the indent or empty space do nothing here.
        Dim MyTestInfo As TreeViewHitTestInfo = tvUtil.HitTest(e.X, e.Y)
        If MyTestInfo.Location = TreeViewHitTestLocations.Label Then
            If MyTestInfo.Node IsNot Nothing Then
                AddExpandCollapseSign(MyTestInfo.Node)
                tvUtil_ClickNode(MyTestInfo.Node)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the action by the node's displayed Text, so renaming a resource string changes which
    ''' case matches; Select Case runs only the first matching case, and text that matches nothing
    ''' does nothing. The node is selected first so keyboard and mouse paths leave the same node
    ''' selected.
    ''' </summary>
    Private Sub tvUtil_ClickNode(ByVal Getnode As System.Windows.Forms.TreeNode)
        Dim nodeName As String = Getnode.Text
        tvUtil.SelectedNode = Getnode
        Select Case nodeName

            Case My.Resources.String_FrmMain_tvUtil_ndBarcode_nd20_Text
                Me.Cursor = Cursors.WaitCursor
                CallLabelSummaryToTab(frmLabelSummary, TpLabelSummary)
                Me.Cursor = Cursors.Default
            Case My.Resources.String_FrmMain_tvUtil_ndBarcode_nd23_Text
                Me.Cursor = Cursors.WaitCursor
                ' The designer is shown non-modal and kept in its field, so repeated clicks reuse
                ' the open window; once it has been closed and disposed, a new one is created.
                If frmLabelDesigner Is Nothing Then
                    frmLabelDesigner = New XtraFrmLabelDesigner
                End If
                If frmLabelDesigner.IsDisposed Then
                    frmLabelDesigner = Nothing
                    frmLabelDesigner = New XtraFrmLabelDesigner
                End If
                ' Each open passes a fresh DataSet whose one default-named table has the four
                ' label summary columns and no rows.
                Dim DtSet As DataSet = New DataSet
                DtSet.Tables.Add()
                DtSet.Tables(0).Columns.Add(LabelSummaryColumn1)
                DtSet.Tables(0).Columns.Add(LabelSummaryColumn2)
                DtSet.Tables(0).Columns.Add(LabelSummaryColumn3)
                DtSet.Tables(0).Columns.Add(LabelSummaryColumn4)

                frmLabelDesigner.StartPosition = FormStartPosition.CenterScreen
                frmLabelDesigner.WindowState = FormWindowState.Maximized
                frmLabelDesigner.TableMode = LabelDesignerTableMode
                frmLabelDesigner.LabelSummary = DtSet
                frmLabelDesigner.TopMost = False
                ' An owned form stays in front of its owner and is minimized and closed along with
                ' it.
                frmLabelDesigner.Owner = Me
                frmLabelDesigner.Show()
                Me.Cursor = Cursors.Default


            ' Modal pattern: ShowDialog blocks until the dialog closes, then the form is disposed
            ' and the field cleared, so every click builds a new dialog.
            Case My.Resources.String_FrmMain_tvUtil_ndData_nd25_Text

                Me.Cursor = Cursors.WaitCursor
                If frmScheduleSetting Is Nothing Then
                    frmScheduleSetting = New XtraFrmDataTask
                End If
                If frmScheduleSetting.IsDisposed = True Then
                    frmScheduleSetting = Nothing
                    frmScheduleSetting = New XtraFrmDataTask
                End If
                frmScheduleSetting.StartPosition = FormStartPosition.CenterScreen
                frmScheduleSetting.WindowState = FormWindowState.Normal
                frmScheduleSetting.ShowDialog()
                Me.Cursor = Cursors.Default
                frmScheduleSetting.Dispose()
                frmScheduleSetting = Nothing
            Case My.Resources.String_FrmMain_tvUtil_ndData_nd21_Text
                Me.Cursor = Cursors.WaitCursor
                If frmImport Is Nothing Then
                    frmImport = New XtraFrmImport

                End If
                If frmImport.IsDisposed = True Then
                    frmImport = Nothing
                    frmImport = New XtraFrmImport
                End If
                frmImport.StartPosition = FormStartPosition.CenterScreen
                frmImport.WindowState = FormWindowState.Normal
                frmImport.ShowDialog()
                Me.Cursor = Cursors.Default
                frmImport.Dispose()
                frmImport = Nothing
            ' Gated entry: a False result from CheckandCallUpgradeDialog stops here; if the
            ' edition locks this feature, the upgrade prompt is shown, and only a True answer
            ' aborts, so a False answer still opens the tool.
            Case NodeText_LabelReprint
                If Not HQADODB.GetInstance().CheckandCallUpgradeDialog Then Exit Sub
                If clsCurrentApplicationSession.CurrentLicenseInfo.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoLabelReprint) Then
                    If XtraFrmQuestion.ShowUpgrade = True Then Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                CallLabelReprintToTab(frmLabelReprint, TpLabelReprint)
                Me.Cursor = Cursors.Default
            ' The same modal pattern as import, except that the cursor is restored after disposal
            ' rather than before it.
            Case My.Resources.String_FrmMain_tvUtil_ndData_nd22_Text
                Me.Cursor = Cursors.WaitCursor
                If frmExport Is Nothing Then
                    frmExport = New XtraFrmExport
                End If
                If frmExport.IsDisposed = True Then
                    frmExport = Nothing
                    frmExport = New XtraFrmExport
                End If
                frmExport.StartPosition = FormStartPosition.CenterScreen
                frmExport.WindowState = FormWindowState.Normal
                frmExport.ShowDialog()
                frmExport.Dispose()
                frmExport = Nothing
                Me.Cursor = Cursors.Default
            Case My.Resources.String_FrmMain_tvUtil_ndDocumentTool_ndDocumentDesigner_Text
                Me.Cursor = Cursors.WaitCursor
                CallGeneralFormToTab(frmReportDesignerCenter, TpReportDesignerCenter)
                Me.Cursor = Cursors.Default
            ' The same two-step gate as label reprint, using the NoStockEdit lock.
            Case NodeText_StockEdit
                If Not HQADODB.GetInstance().CheckandCallUpgradeDialog Then Exit Sub
                If clsCurrentApplicationSession.CurrentLicenseInfo.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoStockEdit) Then
                    If XtraFrmQuestion.ShowUpgrade = True Then Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                CallGeneralFormToTab(frmStockEdit, TpStockEdit)
                Me.Cursor = Cursors.Default
            ' No wait cursor or license gate is applied before the migration dialog.
            Case String_FrmMain_tvUtil_nd_nd26_Text
                MigrateDatav216ToV3()
            Case NodeText_ImportInventoryFromExcel
                If Not HQADODB.GetInstance().CheckandCallUpgradeDialog Then Exit Sub
                If clsCurrentApplicationSession.CurrentLicenseInfo.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoImportInvFromExcel) Then
                    If XtraFrmQuestion.ShowUpgrade = True Then Exit Sub
                End If
                ' A Nothing result ends the case with no message; otherwise a negative return from
                ' the import means failure and zero or more means success.
                Dim DtsetInventoryImport As DataSet = clsIN.GetInventoryDsFromExcel(LookAndFeel)
                If DtsetInventoryImport IsNot Nothing Then
                    Dim fIN As clsIN = New clsIN
                    Dim sMsgErr = String.Empty
                    If fIN.ImportInventoryUsingExcelFile(clsCurrentApplicationSession.CurrentCS, DtsetInventoryImport, sMsgErr) < 0 Then
                        XtraMessageBox.Show(LookAndFeel, Msg_ImportINV_Err, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_ImportINV_Succ, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    fIN = Nothing
                End If
            ' Embeds the PDA center in a tab, reusing the page on later clicks.
            Case String_FrmMain_tvUtil_ndData_nd20_Text
                Me.Cursor = Cursors.WaitCursor
                CallPDACenterToTab(frmPDACenter, TpPDACenter)
                Me.Cursor = Cursors.Default


        End Select
    End Sub


    ''' <summary>
    ''' The source settings always use the local server and a fixed database name, with login values
    ''' read from application settings; the target settings copy the current session's connection.
    ''' In the express edition an information message is shown first, but migration still proceeds.
    ''' </summary>
    Public Sub MigrateDatav216ToV3()
        If ApplicationConfig.IsExpressEdtion = True Then
            XtraMessageBox.Show(LookAndFeel, Msg_Title_MigrateDatafromV216toV3, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Dim v2db As New clsMigrationTools.DBsetting
        v2db.SQLServerName = "(Local)"
        v2db.DatabaseName = "DATASTOCKCARD"
        v2db.LoginUser = My.Settings.v2_db_user_name
        v2db.Password = My.Settings.v2_db_user_passwd
        Dim v3db As New clsMigrationTools.DBsetting
        v3db.SQLServerName = clsCurrentApplicationSession.CurrentCS.SQLServerName
        v3db.DatabaseName = clsCurrentApplicationSession.CurrentCS.DatabaseName
        v3db.LoginUser = clsCurrentApplicationSession.CurrentCS.LoginUser
        v3db.Password = clsCurrentApplicationSession.CurrentCS.Password
        ' The express flag and the current skin name are handed to the migration dialog, which is
        ' shown modally and disposed afterwards.
        Dim frm As New clsMigrationTools.XtraFrmMigration(v2db, v3db, ApplicationConfig.IsExpressEdtion, Me.LookAndFeel.SkinName)
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Normal
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub


    ''' <summary>
    ''' Both parameters are ByRef, so the new form and tab page created on the first call are
    ''' written back into the caller's fields; on later calls a non-Nothing frm means only the
    ''' existing page is selected.
    ''' </summary>
    Private Sub CallLabelReprintToTab(ByRef frm As XtraFrmLabelReprint, _
                            ByRef donePnl As DevExpress.XtraTab.XtraTabPage)
        Dim TabComboBols As String = ""

        If frm Is Nothing Then
            frm = New XtraFrmLabelReprint

            TabComboBols = String_XtraFrmLabelReprint_Text
            ' The tab control is undocked, pnlReportControl is undocked, and then the tab control
            ' is docked to Fill, so the tab control alone fills the area.
            XtraTabControlMain.Dock = DockStyle.None
            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill
            donePnl = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(donePnl)
            donePnl.Text = TabComboBols
            With frm
                ' TopLevel must be False before the form is given a parent control; WinForms
                ' refuses to add a top-level form as a child.
                .TopLevel = False
                ' Looking the page up by IndexOf resolves back to donePnl itself, so the form is
                ' parented to the page just added.
                .Parent = XtraTabControlMain.TabPages.Item(XtraTabControlMain.TabPages.IndexOf(donePnl))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(donePnl)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(donePnl)
        End If
    End Sub

    ''' <summary>
    ''' Follows the reprint pattern, but first sets button captions and calls StartInitScreen before
    ''' embedding, and calls StartInitScreen again each time the existing page is reselected.
    ''' </summary>
    Private Sub CallLabelSummaryToTab(ByRef frm As XtraFrmLabelSummary, _
                                 ByRef donePnl As DevExpress.XtraTab.XtraTabPage)
        Dim TabComboBols As String = ""

        If frm Is Nothing Then
            frm = New XtraFrmLabelSummary
            frm.cmdClose.Visible = True
            frm.cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
            frm.cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
            frm.StartInitScreen()
            TabComboBols = My.Resources.String_XtraFrmLabelSummary_Text
            XtraTabControlMain.Dock = DockStyle.None
            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill
            donePnl = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(donePnl)
            donePnl.Text = TabComboBols
            With frm
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages.Item(XtraTabControlMain.TabPages.IndexOf(donePnl))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(donePnl)
        Else
            frm.StartInitScreen()
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(donePnl)
        End If
    End Sub

End Class
