' Holds the validation, screen and button handlers of the alert module form, which shows a summary
' grid of alert events with item and email detail grids. InitScreen restores saved layouts, dock
' panel and column widths, localizes the form, loads events through clsAlertModule and disables
' the editing buttons when there are no events; FormClosed saves the same layout data back.
' CheckInputData checks the email grid rows and, depending on _SaveExecute, the parameter text and
' item grid, returning False at the first failure. FormClosing uses _getParam and _ParamCheck to
' decide whether to offer saving before the form closes.
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraLayout

Partial Public Class XtraFrmAlertModule
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Declaration "
    ''' <summary>
    ''' Created again in InitScreen, cmdAddAlert_Click and cmdDeleteEvent_Click before each data
    ''' call, so no state is carried between calls.
    ''' </summary>
    Dim oAlertModule As clsAlertModule
    ''' <summary>
    ''' Chooses which branch of CheckInputData's Select Case runs.
    ''' </summary>
    Dim _SaveExecute As String
    ''' <summary>
    ''' Read in FormClosing, where False means there are unsaved changes and the discard prompt is
    ''' shown.
    ''' </summary>
    Dim _ParamCheck As Boolean
    ''' <summary>
    ''' Compared with the trimmed parameter text on closing; any difference forces _ParamCheck to
    ''' False.
    ''' </summary>
    Dim _getParam As String

#End Region

#Region " Validation "

    ''' <summary>
    ''' Returns True only if every check passes; each Exit Function leaves the Boolean at its
    ''' default False, so callers get False after the error message has been shown.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim i As Integer

        ' Each email row is checked in two passes, and the first failing row stops the loop with
        ' that row focused and selected.
        If gvEmail.RowCount > 0 Then
            For i = 0 To gvEmail.RowCount - 1
                ' On failure the column gets a critical error marker so the user can see which
                ' cell is missing.
                If gvEmail.GetRowCellValue(i, "").ToString = String.Empty Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0050, My.Resources.Msg_Title_INCOMPLETE_SETTINGS, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gvEmail.FocusedRowHandle = i
                    gvEmail.SelectRow(i)
                    gvEmail.SetColumnError(gvEmail.Columns(""), "", DXErrorProvider.ErrorType.Critical)
                    gvEmail.Focus()
                    Exit Function
                End If
                ' Clears the marker once the row passes, so a mark left by an earlier failed check
                ' is removed.
                gvEmail.SetColumnError(gvEmail.Columns(""), Nothing)

                If gvEmail.GetRowCellValue(i, "").ToString = String.Empty Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0051, My.Resources.Msg_Title_INCOMPLETE_SETTINGS, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gvEmail.FocusedRowHandle = i
                    gvEmail.SelectRow(i)
                    gvEmail.SetColumnError(gvEmail.Columns(""), "", DXErrorProvider.ErrorType.Critical)
                    gvEmail.Focus()
                    Exit Function
                End If
                gvEmail.SetColumnError(gvEmail.Columns(""), Nothing)
            Next
        End If

        ' Only the first Case whose value matches _SaveExecute runs, and a value that matches none
        ' skips straight to Return True.
        Select Case _SaveExecute
            Case ""
                If gvItem.RowCount = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0046, My.Resources.Msg_Title_INCOMPLETE_SETTINGS, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If

            Case ""
                If gvItem.RowCount = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0046, My.Resources.Msg_Title_INCOMPLETE_SETTINGS, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If

            Case ""
                If gvItem.RowCount = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0046, My.Resources.Msg_Title_INCOMPLETE_SETTINGS, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If

            Case ""
                ' Checks run in order: empty, not numeric, not above 0, above 100, then an empty
                ' item grid, each with its own message.
                If txtParameter.Text.Trim = String.Empty Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0044, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtParameter.SelectAll()
                    txtParameter.Focus()
                    Exit Function
                End If

                If Not IsNumeric(txtParameter.Text.Trim) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0044, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtParameter.SelectAll()
                    txtParameter.Focus()
                    Exit Function
                End If

                ' With the earlier checks the accepted range is above 0 up to 100; for example
                ' "150" passes IsNumeric but fails here with Msg_0090, while "0" fails with
                ' msg_0045.
                If CDbl(txtParameter.Text.Trim) <= 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0045, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtParameter.SelectAll()
                    txtParameter.Focus()
                    Exit Function
                End If

                If CDbl(txtParameter.Text.Trim) > 100 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0090, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtParameter.SelectAll()
                    txtParameter.Focus()
                    Exit Function
                End If

                If gvItem.RowCount = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0046, My.Resources.Msg_Title_INCOMPLETE_SETTINGS, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If

            ' This branch has no checks, so it always reaches Return True.
            Case ""

            Case ""
                ' Unlike the numeric branch, this one uses Common.IsInteger and has no upper
                ' limit.
                If txtParameter.Text.Trim = String.Empty Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0043, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtParameter.SelectAll()
                    txtParameter.Focus()
                    Exit Function
                End If

                If Not Common.IsInteger(txtParameter.Text.Trim) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0043, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtParameter.SelectAll()
                    txtParameter.Focus()
                    Exit Function
                End If

                If CDbl(txtParameter.Text.Trim) <= 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0045, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtParameter.SelectAll()
                    txtParameter.Focus()
                    Exit Function
                End If
        End Select

        Return True
    End Function

#End Region

#Region " Screen Events "

    ''' <summary>
    ''' The prompt appears only when the user closes the form; other close reasons skip it and close
    ''' without asking.
    ''' </summary>
    Private Sub XtraFrmAlertModule_FormClosing(ByVal sender As Object, _
                                               ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If e.CloseReason = CloseReason.UserClosing Then

            'Because parameter have not Apply value
            If _getParam <> txtParameter.Text.Trim Then _ParamCheck = False

            If _ParamCheck = False Then

                ' Button2 makes No the default, and No lets the close go ahead without saving.
                Dim result As Windows.Forms.DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.Yes Then

                    ' The save handler runs in place, and the close is cancelled if _ParamCheck is
                    ' still False afterwards, so a failed save keeps the form open.
                    cmdSave_Click(sender, e)
                    If Not _ParamCheck Then
                        e.Cancel = True
                    End If

                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel keeps the form open with its edits intact.
                    e.Cancel = True

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Moves focus to the summary layout each time the form is activated.
    ''' </summary>
    Private Sub XtraFrmAlertModule_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        lycSummary.Focus()

    End Sub

    ''' <summary>
    ''' Call this before the form is used; the order matters because localization depends on whether
    ''' the saved layouts loaded.
    ''' </summary>
    Public Sub InitScreen()

        ' The tooltips are set from resources only when a language setting exists.
        If My.Settings.language <> "" Then
            cmdShowCustForm.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            cmdShowCustForm.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
            cmdShowCustFormDP.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            cmdShowCustFormDP.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        Dim bSummaryLayout, bMainLayout As Boolean
        Dim oLocalization, oDefaultLocalization As clsChronosLocalization

        'Load saved layout, dock panel and columns width
        bMainLayout = LoadLayoutControlInfo(lycMain, "", gUserInfo.UserID, gDBConnectionString)
        ' Each Load call returns whether saved data was found; only the two layout results are
        ' kept.
        bSummaryLayout = LoadLayoutControlInfo(lycSummary, "", gUserInfo.UserID, gDBConnectionString)
        LoadDockPanelInfo(dpnl, Me.Name, gUserInfo.UserID, gDBConnectionString)
        LoadColumnsWidthOfGridView(gvAlertSum, "", gUserInfo.UserID, gDBConnectionString)
        LoadColumnsWidthOfGridView(gvItem, "", gUserInfo.UserID, gDBConnectionString)
        LoadColumnsWidthOfGridView(gvEmail, "", gUserInfo.UserID, gDBConnectionString)

        ' The padding upgrade runs once while the setting is False and then sets it to True.
        If Not My.Settings.UpgAlertModulePad Then
            clsUpgradePadding.UpgradePad(lycMain, gLayoutPadding)
            clsUpgradePadding.UpgradePad(lycSummary, gLayoutPadding)
            My.Settings.UpgAlertModulePad = True
        End If

        If bMainLayout AndAlso bSummaryLayout Then
            oLocalization = New clsChronosLocalization(Me, True)
            oLocalization.Localize()
        Else
            ' If either layout did not load, the flag is reset, so the padding upgrade runs again
            ' on the next open, and the form is localized with False instead of True.
            If My.Settings.UpgAlertModulePad Then
                My.Settings.UpgAlertModulePad = False
            End If
            oDefaultLocalization = New clsChronosLocalization(Me, False)
            oDefaultLocalization.Localize()
        End If

        'Call GetAlertSelectedEvents method to retrieve data and save in Dataset
        'Initial clsAlertModule object
        oAlertModule = New clsAlertModule
        ' The grid is bound only when the first table has at least one row, so an empty result
        ' leaves it unbound and the buttons below are disabled.
        Dim ds As New DataSet

        'Get data from AlertModule.Events table
        ds = oAlertModule.GetAlertSelectedEvents(gComCode, gDBConnectionString)

        'Get AlertModule.Events data from initial ds's dataset (count rows)
        If Not ds Is Nothing AndAlso ds.Tables.Count <> 0 AndAlso ds.Tables(0).Rows.Count <> 0 Then
            Dim m_vDataView As New DataViewManager(ds)
            'Gridview contain AlertModule.Events data from ds's dataset
            gcAlertSum.DataSource = m_vDataView.CreateDataView(ds.Tables(0))
            'Collaborator customer name column last gap in ColumnView - can stretch -> assign option is False
            gvAlertSum.OptionsView.ColumnAutoWidth = False

            'Load and save column's width GridView
            Load_Save_Grid_ColumnsWidth(gvAlertSum, Me.Name, gUserInfo.UserID, gDBConnectionString)

            'Số tiền tích lũy
            If Not gvAlertSum.Columns("AccumulatedAmount") Is Nothing Then
                ' AccumulatedAmount is formatted with the shared gs_FORMAT_VALUE pattern, but only
                ' if that column exists in the returned data.
                gvAlertSum.Columns("AccumulatedAmount").DisplayFormat.FormatType = FormatType.Custom
                gvAlertSum.Columns("AccumulatedAmount").DisplayFormat.FormatString = gs_FORMAT_VALUE
            End If
        End If

        ' The controller skin is set explicitly, with UseDefaultLookAndFeel off, so that the skin
        ' name takes effect.
        BarAndDockingController1.LookAndFeel.SkinName = Common.g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        ' Set skin for GridControl and GridView [ColumnView - GridView - BandedGridView] when Load Form
        ' Mapping Method with Skin control and GotFocus event
        Common.ApplyDefaultSkinGridView(gvAlertSum, gcAlertSum, False, False)
        Common.ApplyDefaultSkinGridView(gvItem, gcItemDetails, False, False)
        Common.ApplyDefaultSkinGridView(gvEmail, gcAlertEmail, False, False)


        ' With no events there is nothing to edit, so every editing and delete button is disabled;
        ' this method does not enable them again.
        If gvAlertSum.RowCount = 0 Then
            cmdAddItem.Enabled = False
            cmdAddress.Enabled = False
            cmdConfig.Enabled = False
            cmdSave.Enabled = False
            cmdDelete.Enabled = False
            cmdDeleteEvent.Enabled = False
        End If

    End Sub

    'Press Escape to quick close screen
    Private Sub XtraFrmAlertModule_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'Escape Key
        If e.KeyChar = Chr(27) Then
            ' Chr(27) is the Escape character; closing here goes through FormClosing, so the
            ' unsaved-changes prompt still applies.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs after FormClosing has allowed the close, so layouts, column widths and the dock panel
    ''' are saved under the form name each time the form actually closes.
    ''' </summary>
    Private Sub XtraFrmAlertModule_FormClosed(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Khi dong form phai luu layout cua no
        SaveLayoutControlInfo(lycMain, Me.Name, gUserInfo.UserID, gDBConnectionString)
        SaveLayoutControlInfo(lycSummary, Me.Name, gUserInfo.UserID, gDBConnectionString)

        ' Save position, width of columns in Gridview before Exit Form.
        SaveColumnsWidthOfGridView(gvAlertSum, Me.Name, gUserInfo.UserID, gDBConnectionString)
        SaveColumnsWidthOfGridView(gvItem, Me.Name, gUserInfo.UserID, gDBConnectionString)
        SaveColumnsWidthOfGridView(gvEmail, Me.Name, gUserInfo.UserID, gDBConnectionString)

        ' Save dock panel info before Exit Form.
        SaveDockPanelInfo(dpnl, Me.Name, gUserInfo.UserID, gDBConnectionString)

    End Sub
#End Region

#Region " Button Events "
    ''' <summary>
    ''' ShowDialog blocks until the event dialog closes, and the event list is then queried again so
    ''' new events appear.
    ''' </summary>
    Private Sub cmdAddAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAlert.Click
        Dim oAlertEvents As New XtraFrmAlertEvent
        'Call formAlertEvents as a dialog
        oAlertEvents.ShowDialog()
        'Call GetAlertSelectedEvents method to retrieve data and save in Dataset
        'Initial clsAlertModule object
        oAlertModule = New clsAlertModule
        'Define dataset object
        Dim dsAlert As New DataSet
        'Get data from AlertModule.Events table
        dsAlert = oAlertModule.GetAlertSelectedEvents(gComCode, gDBConnectionString)
        'Get AlertModule.Events data from initial dsAlert's dataset (count rows)
        If Not dsAlert Is Nothing AndAlso dsAlert.Tables.Count <> 0 AndAlso dsAlert.Tables(0).Rows.Count <> 0 Then
            ' As in InitScreen, an empty result leaves the grid bound to its previous data.
            Dim m_vDataView As New DataViewManager(dsAlert)
            'Gridview contain AlertModule.Events data from dsAlert's dataset
            gcAlertSum.DataSource = m_vDataView.CreateDataView(dsAlert.Tables(0))
            'Collaborator customer name column last gap in ColumnView - can stretch -> assign option is False
            gvAlertSum.OptionsView.ColumnAutoWidth = False
            'Load and save column's width GridView
            Load_Save_Grid_ColumnsWidth(gvAlertSum, Me.Name, gUserInfo.UserID, gDBConnectionString)
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after the reload.
        oAlertEvents.Dispose()
    End Sub

    Private Sub cmdDeleteEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteEvent.Click

        ' Stops at once if the grid is empty; otherwise a selection is required and deletion needs
        ' a Yes answer.
        If gvAlertSum.RowCount = 0 Then Exit Sub
        'Kiem tra xem co duoc chon hay khong?
        Dim i As Integer
        Dim RowSelect As Integer() = gvAlertSum.GetSelectedRows()
        If RowSelect.Length > 0 Then
            'Bạn có muốn xóa hết các thông tin liên quan đến sự kiện?
            Dim result As Windows.Forms.DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0039, My.Resources.Msg_Title_DEL_EVENTS, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            ' Answering No leaves both the database and the grid unchanged.
            If result = Windows.Forms.DialogResult.No Then Exit Sub
        Else
            'Bạn chưa chọn sự kiện nào, xin vui lòng chọn
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0040, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Collects the alert_id of each selected row so that all of them go to
        ' DeleteAlertSelectedEvents in a single call.
        Dim AlertCode As New ArrayList

        oAlertModule = New clsAlertModule

        For i = 0 To RowSelect.Length - 1

            ' Each selected row contributes its alert ID, and the IDs are deleted together in
            ' one call.
            AlertCode.Add(gvAlertSum.GetRowCellValue(RowSelect(i), "alert_id"))

        Next

        ' If the call fails, the grid is not touched and keeps showing the rows the user tried to
        ' delete.
        If Not oAlertModule.DeleteAlertSelectedEvents(gComCode, gDBConnectionString, AlertCode) Then
            'Không xóa được thông tin, có lỗi trong quá trình xóa
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0041, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            ' On success the rows are removed from the grid directly rather than reloaded, and
            ' both detail grids are cleared because they showed data for the deleted events.
            gvAlertSum.DeleteSelectedRows()
            gvAlertSum.RefreshData()
            gcItemDetails.DataSource = Nothing
            gcAlertEmail.DataSource = Nothing
        End If


    End Sub

    ''' <summary>
    ''' FromScreen is set before the dialog opens, and the form is disposed after it closes because
    ''' ShowDialog does not dispose it.
    ''' </summary>
    Private Sub cmdConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConfig.Click
        Dim frm As New XtraFrmAlertConfiguration
        frm.FromScreen = "XtraFrmAlertModule"
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The form is closed through the main form's tab control handler, with this form passed as
        ' the sender, rather than by calling Me.Close directly.
        gMainForm.XtraTabControlMain_CloseButtonClick(Me, e)
    End Sub

#End Region

End Class
