' Shows a user's recent alert messages in three grids on separate tabs: item inventory, item shelf
' life and item reserve. InitScreen must be called after construction; it applies the user's kept
' layouts and skins, then, only when workstation messages are enabled for the connection, loads
' the last week's messages into three datasets bound to the grids. The datasets stay on the form
' so the delete button can read which rows carry fl_select = 1, archive those messages and call
' InitScreen again to reload. Public flags set before InitScreen reduce the tab control to one
' tab.
Imports eStockCardCustomReport
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmAlertMessageViewer

    ''' <summary>
    ''' Alert-message service used to check the workstation setting and to fetch each grid's
    ''' messages; a new instance replaces it on every InitScreen call.
    ''' </summary>
    Private objClsAlertMsg As clsAlertMsg = Nothing
    ''' <summary>
    ''' Stays Nothing until InitScreen runs with workstation messages enabled; the delete handler
    ''' exits early while it is Nothing.
    ''' </summary>
    Private dsAlertMessageInventory As DataSet = Nothing
    Private dsAlertMessageShelfLife As DataSet = Nothing
    Private dsAlertMessageItemReserve As DataSet = Nothing
    ''' <summary>
    ''' Set by the caller before InitScreen: True keeps only the inventory tab, the first page.
    ''' </summary>
    Public b_ShowTPInv As Boolean = False
    ''' <summary>
    ''' Set before InitScreen: True keeps only the item reserve tab, the third page.
    ''' </summary>
    Public b_ShowTPItemReserve As Boolean = False
    ''' <summary>
    ''' Set before InitScreen: True keeps only the shelf life tab, the second page.
    ''' </summary>
    Public b_ShowTPShelfLife As Boolean = False

    ''' <summary>
    ''' Builds only the designer controls; no layout or data is loaded until InitScreen is called.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Applies skins, kept layouts and localisation, then fills the three grids. The delete handler
    ''' calls it again after archiving, so every step here must be able to run a second time on the
    ''' same form.
    ''' </summary>
    Public Sub InitScreen()
        Dim bUpdate As Boolean
        Dim objClsBtnLayout As clsChronosLocalization

        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        ApplyDefaultSkinGridView(gvInv, gcInv, False, False)
        ApplyDefaultSkinGridView(gvItemReserve, gcItemReserve, False, False)
        ApplyDefaultSkinGridView(gvShelfLife, gcShelfLife, False, False)
        ' For any language other than "EN" the button tooltips come from resources; for "EN" the
        ' designer's tooltips stay.
        If My.Settings.language <> "EN" Then
            Me.cmdShowCustForm.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            Me.cmdShowCustForm.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        ' Each grid's layout key is the form key plus the grid suffix, for example
        ' "XtraFrmAlertMessageViewer|gvInv", so the three grids keep separate layouts per user and
        ' company.
        ChkUpgGridLayout(gvInv, names.FRM_ALERT_MSG_VIEWER & names.GV_INV, gClsCurrUser.UserID, gUserType)
        ChkUpgGridLayout(gvShelfLife, names.FRM_ALERT_MSG_VIEWER & names.GV_SHELF, gClsCurrUser.UserID, gUserType)
        ChkUpgGridLayout(gvItemReserve, names.FRM_ALERT_MSG_VIEWER & names.GV_ITEMRESERVE, gClsCurrUser.UserID, gUserType)
        ' bUpdate is True only when a kept screen layout was found and restored; it decides the
        ' flag passed to the localiser below.
        bUpdate = ChkUpgLayout(lycMain, names.FRM_ALERT_MSG_VIEWER, gClsCurrUser.UserID, gUserType)

        ' The padding upgrade runs only while the setting is False and then sets it True.
        If Not My.Settings.UpgFrmAlertMessageViewerPad Then
            clsUpgradePadding.UpgradePad(lycMain, gLayoutPadding)
            My.Settings.UpgFrmAlertMessageViewerPad = True
        End If

        If bUpdate Then
            objClsBtnLayout = New clsChronosLocalization(Me, True)
            objClsBtnLayout.Localize()
        Else
            ' When no kept screen layout was restored, the setting goes back to False, so the
            ' padding upgrade runs again the next time the screen is built.
            If My.Settings.UpgFrmAlertMessageViewerPad Then
                My.Settings.UpgFrmAlertMessageViewerPad = False
            End If
            objClsBtnLayout = New clsChronosLocalization(Me, False)
            objClsBtnLayout.Localize()
        End If

        'set alert message
        objClsAlertMsg = New clsAlertMsg()
        Dim dateParam As String
        ' Everything below runs only when workstation messages are enabled; otherwise the grids
        ' stay unbound, the datasets stay Nothing and the admin button and tab flags are not
        ' applied.
        If objClsAlertMsg.IsWkstnMsgEnable(gUserID) Then
            ' SQL condition text shared by all three queries: from today minus 7 days through
            ' today, both written as yyyy-MM-dd, so the window spans eight calendar dates counting
            ' both ends.
            dateParam = "last_update between '" _
              + Format(Now.Date.AddDays(-7), gs_DATE_LOOK) _
               + "' and '" _
               + Format(Now.Date, gs_DATE_LOOK) _
                + "'"
            dsAlertMessageInventory = New DataSet
            ' Replaces the empty DataSet created on the line above with the one the service
            ' returns; only Tables(0) is bound.
            dsAlertMessageInventory = objClsAlertMsg.GetAlertMsgForItemInventory(gUserID, gUserType, dateParam, False)
            Dim dvAlertMessage As DataView
            ' The grid is bound to a DataView of the table instead of the table itself; rows
            ' deleted in the view still belong to the kept dataset.
            Dim dsAlertMessageViewMgr As New DataViewManager(dsAlertMessageInventory)
            dvAlertMessage = dsAlertMessageViewMgr.CreateDataView(dsAlertMessageInventory.Tables(0))
            gcInv.DataSource = dvAlertMessage
            ' Columns are looked up by field name and may not exist, so each format is applied
            ' only when the column is present, which avoids a null reference.
            If gvInv.Columns("current_qty") IsNot Nothing Then
                gvInv.Columns("current_qty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                ' With g_DecimalPlace = 2 the mask is "N2", so 1234.5 shows with two decimals and
                ' group separators in the current culture.
                gvInv.Columns("current_qty").DisplayFormat.FormatString = gs_NUM_MASK
            End If

            ' Logged after binding, so the row count written is the number of rows the grid now
            ' shows.
            AddISLog(gvInv, LAYOUT_CURR, gClsCurrUser.UserID, gUserType)
            'shelf life
            dsAlertMessageShelfLife = New DataSet
            dsAlertMessageShelfLife = objClsAlertMsg.GetAlertMsgForItemShelfLife(gUserID, gUserType, dateParam, False)
            ' The same manager variable is reused for the next dataset; the inventory view already
            ' bound keeps its own reference.
            dsAlertMessageViewMgr = New DataViewManager(dsAlertMessageShelfLife)
            Dim dvShelfLife As DataView
            dvShelfLife = dsAlertMessageViewMgr.CreateDataView(dsAlertMessageShelfLife.Tables(0))
            gcShelfLife.DataSource = dvShelfLife
            If gvShelfLife.Columns("band_adj") IsNot Nothing Then
                gvShelfLife.Columns("band_adj").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                ' Dates use the same yyyy-MM-dd pattern as the query window.
                gvShelfLife.Columns("band_adj").DisplayFormat.FormatString = gs_DATE_LOOK
            End If
            If gvShelfLife.Columns("last_in_datetime") IsNot Nothing Then
                gvShelfLife.Columns("last_in_datetime").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                gvShelfLife.Columns("last_in_datetime").DisplayFormat.FormatString = gs_DATE_LOOK
            End If
            AddISLog(gvShelfLife, LAYOUT_CURR, gClsCurrUser.UserID, gUserType)
            'item reserve
            dsAlertMessageItemReserve = New DataSet
            dsAlertMessageItemReserve = objClsAlertMsg.GetAlertMsgForItemReserve(gUserID, gUserType, dateParam, False)
            dsAlertMessageViewMgr = New DataViewManager(dsAlertMessageItemReserve)
            Dim dvItemReserve As DataView
            dvItemReserve = dsAlertMessageViewMgr.CreateDataView(dsAlertMessageItemReserve.Tables(0))
            gcItemReserve.DataSource = dvItemReserve

            If gvItemReserve.Columns("lock_qty") IsNot Nothing Then
                gvItemReserve.Columns("lock_qty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                gvItemReserve.Columns("lock_qty").DisplayFormat.FormatString = gs_NUM_MASK
            End If

            If gvItemReserve.Columns("current_qty") IsNot Nothing Then
                gvItemReserve.Columns("current_qty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                gvItemReserve.Columns("current_qty").DisplayFormat.FormatString = gs_NUM_MASK
            End If
            AddISLog(gvItemReserve, LAYOUT_CURR, gClsCurrUser.UserID, gUserType)

            ' Only administrators may open the layout customisation form; a Nothing user counts as
            ' not an administrator.
            If IsUserAdmin(gClsCurrUser) Then
                cmdShowCustForm.Enabled = True
            Else
                cmdShowCustForm.Enabled = False
            End If

            ' The flags are checked one after another, so setting more than one disposes more than
            ' one page. With no flag set all three tabs remain.
            If b_ShowTPInv Then
                XtraTabPage2.Dispose()
                XtraTabPage3.Dispose()

            End If

            If b_ShowTPShelfLife Then
                XtraTabPage1.Dispose()
                XtraTabPage3.Dispose()

            End If
            If b_ShowTPItemReserve Then
                XtraTabPage1.Dispose()
                XtraTabPage2.Dispose()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the label when the form first appears, so no grid or button holds the initial
    ''' focus.
    ''' </summary>
    Private Sub XtraFrmAlertMessageViewer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        LabelControl1.Focus()
    End Sub

    Private Sub FrmAlertMessageViewer_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key, which closes the form.
        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub

    Private Sub FrmAlertMessageViewer_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arlist As ArrayList
        Dim res As DialogResult

        Select Case tc.SelectedTabPageIndex()
            Case 0
                Dim i() As Integer = gvInv.GetSelectedRows()
                If i.Length > 0 Then
                    res = XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0055, My.Resources.Msg_Title_DEL_EVENTS, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If res = Windows.Forms.DialogResult.No Then Exit Sub
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0054, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                arlist = New ArrayList()
                objClsAlertMsg = New clsAlertMsg
                For k As Integer = 0 To i.Length - 1
                    arlist.Add(gvInv.GetRowCellValue(i(k), "msg_id"))
                Next
                If Not objClsAlertMsg.ArchiveAlertMessageInventory(gUserID, arlist) Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0056, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                gvInv.DeleteSelectedRows()
                gvInv.RefreshData()
            Case 1
                Dim i() As Integer = gvShelfLife.GetSelectedRows()
                If i.Length > 0 Then
                    res = XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0055, My.Resources.Msg_Title_DEL_EVENTS, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If res = Windows.Forms.DialogResult.No Then Exit Sub
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0054, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                arlist = New ArrayList()
                objClsAlertMsg = New clsAlertMsg
                For k As Integer = 0 To i.Length - 1
                    arlist.Add(gvShelfLife.GetRowCellValue(i(k), "msg_id"))
                Next
                If Not objClsAlertMsg.ArchiveAlertMessageShelfLife(gUserID, arlist) Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0056, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                gvShelfLife.DeleteSelectedRows()
                gvShelfLife.RefreshData()
            Case 2
                Dim i() As Integer = gvItemReserve.GetSelectedRows()
                If i.Length > 0 Then
                    res = XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0055, My.Resources.Msg_Title_DEL_EVENTS, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If res = Windows.Forms.DialogResult.No Then Exit Sub
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0054, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                arlist = New ArrayList()
                objClsAlertMsg = New clsAlertMsg
                For k As Integer = 0 To i.Length - 1
                    arlist.Add(gvItemReserve.GetRowCellValue(i(k), "msg_id"))
                Next
                If Not objClsAlertMsg.ArchiveAlertMessageReserve(gUserID, arlist) Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0056, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                gvItemReserve.DeleteSelectedRows()
                gvItemReserve.RefreshData()
        End Select

    End Sub

    ''' <summary>
    ''' Archives every message whose fl_select column is 1 in the dataset behind the current tab,
    ''' then reloads all grids through InitScreen. The tab is chosen by comparing its caption text
    ''' with resource strings, so captions must match those strings exactly or nothing happens.
    ''' </summary>
    Private Sub cmdDelete_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim strSelectPage As String
        Dim rw As DataRow
        strSelectPage = tc.SelectedTabPage.Text
        Select Case strSelectPage
            Case My.Resources.String_TP_Inv
                If XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0039, My.Resources.Msg_Title_ERR, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                    Dim config As clsAlertMsg = New clsAlertMsg
                    Dim rowDB() As System.Data.DataRow
                    ' The dataset is Nothing when InitScreen found workstation messages disabled;
                    ' the handler then stops without archiving.
                    If dsAlertMessageInventory Is Nothing Then Exit Sub
                    ' The flags are read from the kept dataset, not from the grid selection, so
                    ' only rows ticked through the fl_select column count.
                    rowDB = dsAlertMessageInventory.Tables(0).Select("fl_select = 1")
                    If rowDB.Length > 0 Then
                        For Each rw In rowDB
                            ' msg_id is converted with CInt, so a DBNull or non-numeric id throws
                            ' here before anything is archived.
                            config.AddRow(CInt(rw.Item("msg_id")))

                        Next
                    End If

                    ' With no ticked rows nothing is added, but the archive call is still made
                    ' with whatever GetRow returns.
                    If Not config.ArchiveAlertMessageInventory(gUserID, _
                               config.GetRow) Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0041, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' Reloading rebuilds the datasets from the database, so archived messages
                    ' disappear only if the service no longer returns them.
                    InitScreen()
                End If
            Case My.Resources.String_TP_ShelfLife
                If XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0039, My.Resources.Msg_Title_ERR, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                    Dim config As clsAlertMsg = New clsAlertMsg
                    Dim rowDB() As System.Data.DataRow
                    If dsAlertMessageShelfLife Is Nothing Then Exit Sub
                    ' Same flow as the inventory case, against the shelf life dataset and its
                    ' archive method.
                    rowDB = dsAlertMessageShelfLife.Tables(0).Select("fl_select = 1")
                    If rowDB.Length > 0 Then
                        For Each rw In rowDB
                            config.AddRow(CInt(rw.Item("msg_id")))

                        Next
                    End If

                    If Not config.ArchiveAlertMessageShelfLife(gUserID, config.GetRow) Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0041, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    InitScreen()
                End If
            Case My.Resources.String_TP_ItemReserve
                If XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0039, My.Resources.Msg_Title_ERR, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                    Dim config As clsAlertMsg = New clsAlertMsg
                    Dim rowDB() As System.Data.DataRow
                    If dsAlertMessageItemReserve Is Nothing Then Exit Sub
                    ' Same flow again, against the item reserve dataset and its archive method.
                    rowDB = dsAlertMessageItemReserve.Tables(0).Select("fl_select = 1")
                    If rowDB.Length > 0 Then
                        For Each rw In rowDB
                            config.AddRow(CInt(rw.Item("msg_id")))

                        Next
                    End If

                    If Not config.ArchiveAlertMessageReserve(gUserID, config.GetRow) Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0041, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    InitScreen()
                End If
        End Select
    End Sub

    Public Overloads Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Hands the close to the main form's tab-close handler, with this form as sender, instead
        ' of calling Close directly.
        gFrmMain.XtraTabControlMain_CloseButtonClick(Me, e)
    End Sub

    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        ' Opens the layout customisation form of the main layout control; InitScreen enables the
        ' button only for administrators.
        lycMain.ShowCustomizationForm()
        lycMain.CustomizationForm.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub tc_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tc.SelectedPageChanged
        ' Hides any open column customisation window of every grid when the tab changes, so one
        ' left open does not stay over another tab's grid.
        If gvInv.CustomizationForm IsNot Nothing Then gvInv.CustomizationForm.Hide()
        If gvShelfLife.CustomizationForm IsNot Nothing Then gvShelfLife.CustomizationForm.Hide()
        If gvItemReserve.CustomizationForm IsNot Nothing Then gvItemReserve.CustomizationForm.Hide()
    End Sub

#Region "Session, layout and formats the viewer reads"
    ''' <summary>The company database the messages are read from.</summary>
    Private ReadOnly Property gUserID As DBsetting
        Get
            ' Returns the shared database setting; the alert-message calls receive it as their
            ' first argument.
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company whose messages are shown (also the company of the kept layouts).</summary>
    Private ReadOnly Property gUserType As Integer
        Get
            ' The company ID, passed as the company argument of layout restores and log entries.
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The logged-in user.</summary>
    Private ReadOnly Property gClsCurrUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>Keys of the viewer's kept layouts.</summary>
    Private NotInheritable Class names
        ''' <summary>
        ''' Base key of the screen layout; the grid keys below are appended to it.
        ''' </summary>
        Public Const FRM_ALERT_MSG_VIEWER As String = "XtraFrmAlertMessageViewer"
        Public Const GV_INV As String = "|gvInv"
        Public Const GV_SHELF As String = "|gvShelfLife"
        Public Const GV_ITEMRESERVE As String = "|gvItemReserve"
    End Class

    ''' <summary>Name the grids are logged under when they are filled.</summary>
    Private Const LAYOUT_CURR As String = "Current"

    ''' <summary>Date format of the window in the SQL text, and of the dates shown.</summary>
    Private Const gs_DATE_LOOK As String = "yyyy-MM-dd"

    ''' <summary>Display format of quantities: the quantity places (decimalallowed).</summary>
    Private ReadOnly Property gs_NUM_MASK As String
        Get
            ' "N" followed by the decimal place count, for example "N3" for three places.
            Return "N" & g_DecimalPlace
        End Get
    End Property

    ''' <summary>Applies the user's kept column layout of a grid.</summary>
    Private Sub ChkUpgGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        ' Any return value of the restore is ignored here, unlike the screen layout restore below.
        UserLayoutFile.Restore(view, key, userID, companyID)
    End Sub

    ''' <summary>Applies the user's kept screen layout; True when there was one.</summary>
    Private Function ChkUpgLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer) As Boolean
        Return UserLayoutFile.Restore(layout, key, userID, companyID)
    End Function

    ''' <summary>Writes to the program's log which messages a grid shows to whom.</summary>
    Private Sub AddISLog(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal layoutName As String, ByVal userID As String, ByVal companyID As Integer)
        ' Example entry: "Alert messages gvInv (Current): 12 rows shown to " followed by the user
        ' ID and company ID.
        SystemLogging.WriteLog(String.Format("Alert messages {0} ({1}): {2} rows shown to {3}, company {4}", view.Name, layoutName, view.RowCount, userID, companyID))
    End Sub

    ''' <summary>True when the user belongs to the administrators' group.</summary>
    Private Function IsUserAdmin(ByVal user As ClsUserManager) As Boolean
        ' A missing user is treated as not an administrator, so the customisation button stays
        ' disabled.
        If user Is Nothing Then Return False
        Return user.IsAdministratorGroup(user.UserID)
    End Function
#End Region

End Class
