Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmLabelSummary

#Region "Common Variable used in call logic"

    ''' <summary>
    ''' GetDataRelation replaces this instance. The empty one gives its first Tables.Clear an object
    ''' to work on.
    ''' </summary>
    Dim objDsLabelRel As System.Data.DataSet = New System.Data.DataSet 'create new for avoid user press cancel still can get record
    ''' <summary>
    ''' ReloadData replaces this instance. The empty one gives its first Tables.Clear an object to
    ''' work on.
    ''' </summary>
    Dim objDsLabelActive As System.Data.DataSet = New System.Data.DataSet 'create new for avoid user press cancel still can get record 
    ''' <summary>
    ''' Stays Nothing outside a ShowProgress/EndProgress pair.
    ''' </summary>
    Private frmProgress As XtrafrmProgress = Nothing  '  Progress object

#End Region

#Region "Private Function implement business logic"

    ''' <summary>
    ''' Moves the selected relation rows into the active list and unlinks them. Changes stay in
    ''' memory until SaveLabel.
    ''' </summary>
    Private Sub AssignLabels()
        'validate grid row have select before assign        
        If (Me.GridViewOperationLabel.GetSelectedRows Is Nothing) OrElse (Me.GridViewOperationLabel.GetSelectedRows.Length = 0) Then  'have select
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        'assign the highlight label name to last row of label active table and default is today as last modified day
        Dim intCount As Integer = 0
        Dim selrow As DataRow
        Dim dtNewRow As DataRow
        For intCount = 0 To Me.GridViewOperationLabel.GetSelectedRows.Length - 1 ' take each select row
            selrow = Me.GridViewOperationLabel.GetDataRow(Me.GridViewOperationLabel.GetSelectedRows(intCount))
            ' Relation rows with a blank label name add nothing to the active list.
            If selrow.Item("LABEL_NAME").ToString.Trim <> String.Empty Then 'add label name information to label active datatable
                dtNewRow = Me.objDsLabelActive.Tables(0).NewRow
                dtNewRow("LABEL_NAME") = selrow.Item("LABEL_NAME")
                dtNewRow("DISPLAY_NAME") = selrow.Item("DISPLAY_NAME")
                dtNewRow("LABEL_DESC") = selrow.Item("LABEL_DESC")
                dtNewRow("LAST_MODIFIED") = Today ' assign initial value for datetime control
                Me.objDsLabelActive.Tables(0).Rows.Add(dtNewRow)
                dtNewRow = Nothing
            End If
            ' Blanking LABEL_NAME marks the relation row Modified with an empty label name, which
            ' SaveLabel sends as a Delete link. OPERATION is cleared even when the row had no
            ' label name.
            selrow.Item("OPERATION") = String.Empty 'remove to empty for operation display on screen, user may assign same row to one or more operation
            selrow.Item("LABEL_NAME") = String.Empty 'make empty before call save
            selrow = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Moves the selected active label back into the relation list.
    ''' </summary>
    Private Sub RemoveLabels()
        'validate grid row have select before remove        
        If (Me.GridViewActiveLabel.GetSelectedRows Is Nothing) OrElse (Me.GridViewActiveLabel.GetSelectedRows.Length = 0) Then  'have select
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'assign operation label name information back to relation table, if it not assign any thing
        Dim intCount As Integer = 0
        Dim selrow As DataRow
        Dim row As DataRow
        For intCount = 0 To Me.GridViewActiveLabel.GetSelectedRows.Length - 1 ' take each select row
            selrow = Me.GridViewActiveLabel.GetDataRow(Me.GridViewActiveLabel.GetSelectedRows(intCount))
            For Each row In Me.objDsLabelRel.Tables(0).Rows 'search until find a row that does not assign to any operation
                If row.RowState <> DataRowState.Deleted AndAlso row.Item("LABEL_NAME").ToString.Trim = selrow.Item("LABEL_NAME").ToString.Trim Then 'find current active label name at relation label table
                    ' When the relation row still has an operation, a new Added row with the same
                    ' label name goes back into the active list. After the selected row is removed
                    ' below, the label is still listed, now with today's date and the relation
                    ' row's display name and description.
                    If row.Item("OPERATION").ToString.Trim <> String.Empty Then 'if it still in use, here we rearrange
                        Dim drReArrange As DataRow
                        drReArrange = Me.objDsLabelActive.Tables(0).NewRow 'add label name information to label active datatable
                        drReArrange("LABEL_NAME") = selrow.Item("LABEL_NAME")
                        drReArrange("DISPLAY_NAME") = row.Item("DISPLAY_NAME")
                        drReArrange("LABEL_DESC") = row.Item("LABEL_DESC")
                        drReArrange("LAST_MODIFIED") = Today ' assign initial value for datetime control
                        Me.objDsLabelActive.Tables(0).Rows.Add(drReArrange) 'Active label instplace label ready for resign, label name is same as removing
                        drReArrange = Nothing
                    End If
                    ' Overwriting these marks the relation row Modified with a non-empty label
                    ' name, which SaveLabel sends as an Added link.
                    row.Item("DISPLAY_NAME") = selrow.Item("DISPLAY_NAME").ToString()
                    row.Item("LABEL_DESC") = selrow.Item("LABEL_DESC").ToString()
                    ' GoTo ends the search at the first relation row with this label name. When no
                    ' row matches, the loop runs out and control still reaches NEXTLOOP, so the
                    ' active row is removed with no relation change.
                    GoTo NEXTLOOP
                End If
                row = Nothing
            Next
NEXTLOOP:
            ' Rows.Remove detaches the row instead of marking it Deleted, so SaveLabel sends no
            ' delete for it. Only the relation row update and any re-added active row reach the
            ' database.
            Me.objDsLabelActive.Tables(0).Rows.Remove(selrow)
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' Deletes the selected active labels, first asking whether to unlink one relation row that
    ''' still uses the label.
    ''' </summary>
    Private Sub DeleteLabels()
        'validate grid row have select before delete        
        If (Me.GridViewActiveLabel.GetSelectedRows Is Nothing) OrElse (Me.GridViewActiveLabel.GetSelectedRows.Length = 0) Then  'have select
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim intCount As Integer = 0
        Dim selrow As DataRow
        Dim rowactive As DataRow
        Dim dr As DataRow()
        For intCount = 0 To Me.GridViewActiveLabel.GetSelectedRows.Length - 1 ' take each select row
            selrow = Me.GridViewActiveLabel.GetDataRow(Me.GridViewActiveLabel.GetSelectedRows(intCount))
            ' Select returns only current rows, so relation rows already deleted are not counted.
            ' The filter string is closed by the trailing quote added here.
            dr = Me.objDsLabelRel.Tables(0).Select(Common.KEY_LABEL_NAME & ConvertSQLString(selrow.Item("LABEL_NAME").ToString) & "'")
            If dr.Length > 0 Then 'selected label info is already exists on active list
                'setup confirm dialog for user select which information will keep as default setting and which one will overwrite
                Dim strReplaceWarning As DialogResult
                strReplaceWarning = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_STILL_IN_USE, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If strReplaceWarning = Windows.Forms.DialogResult.Yes Then
                    'setup rearrange at operation for which operation have same label name as selected label name
                    Dim rowOp As DataRow
                    ' With Yes, only the relation row equal to dr(0) by label, event and operation
                    ' is unlinked. Other operations using the same label keep it.
                    For Each rowOp In Me.objDsLabelRel.Tables(0).Rows
                        If rowOp.RowState <> DataRowState.Deleted AndAlso _
                           rowOp.Item("LABEL_NAME").ToString.Trim = dr(0).Item("LABEL_NAME").ToString.Trim AndAlso _
                           rowOp.Item("EVENT").ToString.Trim = dr(0).Item("EVENT").ToString.Trim AndAlso _
                           rowOp.Item("OPERATION").ToString.Trim = dr(0).Item("OPERATION").ToString.Trim Then
                            rowOp.Item("LABEL_NAME") = String.Empty
                            rowOp.Item("EVENT") = String.Empty
                            rowOp = Nothing
                            Exit For
                        End If
                        rowOp = Nothing
                    Next
                ElseIf strReplaceWarning = Windows.Forms.DialogResult.No Then
                    dr = Nothing
                    ' No ends the whole Sub, so this active row stays and the remaining selected
                    ' rows are not processed.
                    Exit Sub
                End If
            End If

            dr = Nothing
            'delete the selected label from Active Label table
            For Each rowactive In Me.objDsLabelActive.Tables(0).Rows
                If rowactive.RowState <> DataRowState.Deleted AndAlso _
                   rowactive.Item("LABEL_NAME").ToString.Trim = selrow.Item("LABEL_NAME").ToString.Trim AndAlso _
                   rowactive.Item("DISPLAY_NAME").ToString.Trim = selrow.Item("DISPLAY_NAME").ToString.Trim AndAlso _
                   rowactive.Item("LABEL_DESC").ToString.Trim = selrow.Item("LABEL_DESC").ToString.Trim Then
                    ' Delete marks a loaded row Deleted, so SaveLabel sends it using its Original
                    ' values. A row added since the last save just disappears and is never sent.
                    rowactive.Delete()
                    rowactive = Nothing
                    ' Exit For must stay right after Delete. Delete on an Added row removes it
                    ' from Rows outright, which would break the For Each enumeration. Only the
                    ' first row matching label name, display name and description is deleted.
                    Exit For
                End If
                rowactive = Nothing
            Next
        Next

    End Sub

    ''' <summary>
    ''' Loads the active-label list and binds it read-only to the left grid.
    ''' </summary>
    Private Sub ReloadData()

        'reload screen with original database record

        'clear all before reload again
        Me.objDsLabelActive.Tables.Clear()

        'reload active label data
        Me.objDsLabelActive = Common.LookupLabelActive(g_CHQL, g_intUserCompanyKey)
        ' The check reads Tables(0) but binds the table by name. AssignLabels, RemoveLabels,
        ' DeleteLabels and SaveLabel all use Tables(0), so the named table must be the first one.
        If Me.objDsLabelActive.Tables.Count > 0 AndAlso Me.objDsLabelActive.Tables(0).Rows.Count > 0 Then
            Dim objAvailableDataView As DataViewManager = New DataViewManager(Me.objDsLabelActive)
            Dim objAvailableView As DataView = objAvailableDataView.CreateDataView(Me.objDsLabelActive.Tables(Common.TABLE_NAME_LABELACTIVE))
            Me.GridCtrlActiveLabel.DataSource = objAvailableView
            ' These flags only stop edits through the grid. The methods above still change the
            ' rows in code.
            objAvailableView.AllowDelete = False
            objAvailableView.AllowEdit = False
            objAvailableView.AllowNew = False

            'handle hidden field
            Call lock_DisplayColumns(Me.GridViewActiveLabel, Common.TABLE_NAME_LABELACTIVE, g_CHUser.UserID, g_intUserCompanyKey)
            Call lock_ReadOnlyColumns(Me.GridViewActiveLabel, Common.TABLE_NAME_LABELACTIVE, g_CHUser.UserID, g_intUserCompanyKey)
            ' AcceptChanges makes the loaded rows Unchanged, so HasChanges and SaveLabel see only
            ' edits made after loading.
            Me.objDsLabelActive.AcceptChanges() 'clear change for previous action success
        Else 'create new blank dataset for binding, if not show error
            ' An empty result is replaced by a hand-built table holding the four columns captioned
            ' below. Without these columns, the .Columns(...) lookups at the end return Nothing
            ' and setting Caption throws. This branch also runs when the table exists but has no
            ' rows, so the returned schema is dropped.
            Me.objDsLabelActive.Tables.Clear()                                                               'create table
            Me.objDsLabelActive.Tables.Add(Common.TABLE_NAME_LABELACTIVE)
            Me.objDsLabelActive.Tables(Common.TABLE_NAME_LABELACTIVE).Columns.Add(Common.FIELD_LABEL_NAME)  'add columns
            Me.objDsLabelActive.Tables(Common.TABLE_NAME_LABELACTIVE).Columns.Add(Common.FIELD_DISPLAY_NAME)
            Me.objDsLabelActive.Tables(Common.TABLE_NAME_LABELACTIVE).Columns.Add(Common.FIELD_LABEL_DESC)
            Me.objDsLabelActive.Tables(Common.TABLE_NAME_LABELACTIVE).Columns.Add(Common.FIELD_LAST_MODIFIED)
            Me.objDsLabelActive.Tables(Common.TABLE_NAME_LABELACTIVE).Columns(Common.FIELD_LAST_MODIFIED).DataType = GetType(System.DateTime)  'change to datetime in order to use dateedit control
            ' NewRow on this table fills LAST_MODIFIED with the date the table was built.
            Me.objDsLabelActive.Tables(Common.TABLE_NAME_LABELACTIVE).Columns(Common.FIELD_LAST_MODIFIED).DefaultValue = Today ' assign initial value for datetime control

            Dim objAvailableDataView As DataViewManager = New DataViewManager(Me.objDsLabelActive)
            Dim objAvailableView As DataView = objAvailableDataView.CreateDataView(Me.objDsLabelActive.Tables(Common.TABLE_NAME_LABELACTIVE))
            Me.GridCtrlActiveLabel.DataSource = objAvailableView
            objAvailableView.AllowDelete = False
            objAvailableView.AllowEdit = False
            objAvailableView.AllowNew = False

            'handle hidden field
            Call lock_DisplayColumns(Me.GridViewActiveLabel, Common.TABLE_NAME_LABELACTIVE, g_CHUser.UserID, g_intUserCompanyKey)
            Call lock_ReadOnlyColumns(Me.GridViewActiveLabel, Common.TABLE_NAME_LABELACTIVE, g_CHUser.UserID, g_intUserCompanyKey)

            Me.objDsLabelActive.AcceptChanges() 'clear change for previous action success
        End If
        With Me.GridViewActiveLabel
            .Columns(Common.FIELD_LABEL_NAME).Caption = display_LabelName
            .Columns(Common.FIELD_DISPLAY_NAME).Caption = display_DisplayName
            .Columns(Common.FIELD_LABEL_DESC).Caption = display_LabelDesc
            .Columns(Common.FIELD_LAST_MODIFIED).Caption = display_LastModifiedby
        End With

    End Sub

    ''' <summary>
    ''' Loads label-to-operation links and binds them read-only to the right grid.
    ''' </summary>
    Private Sub GetDataRelation()

        'reload screen with original database record
        Me.objDsLabelRel.Tables.Clear()
        'reload relation ship data
        Me.objDsLabelRel = Common.LookupLabelRelation(g_CHQL, g_intUserCompanyKey)
        ' Same rule as ReloadData: the named relation table must be Tables(0).
        If Me.objDsLabelRel.Tables.Count > 0 AndAlso Me.objDsLabelRel.Tables(0).Rows.Count > 0 Then
            Dim objOperationDataView As DataViewManager = New DataViewManager(Me.objDsLabelRel)
            Dim objOperationView As DataView = objOperationDataView.CreateDataView(Me.objDsLabelRel.Tables(Common.TABLE_NAME_LABELRELATIONSHIP))
            Me.gridctrloperationLabel.DataSource = objOperationView
            objOperationView.AllowDelete = False
            objOperationView.AllowEdit = False
            objOperationView.AllowNew = False

            'handle hidden field
            Call lock_DisplayColumns(Me.GridViewOperationLabel, Common.TABLE_NAME_LABELRELATIONSHIP, g_CHUser.UserID, g_intUserCompanyKey)
            Call lock_ReadOnlyColumns(Me.GridViewOperationLabel, Common.TABLE_NAME_LABELRELATIONSHIP, g_CHUser.UserID, g_intUserCompanyKey)

            Me.objDsLabelRel.AcceptChanges() 'clear change for previous action success
        Else
            Me.objDsLabelRel.Tables.Clear()                                                           'create table 
            Me.objDsLabelRel.Tables.Add(Common.TABLE_NAME_LABELRELATIONSHIP)
            Me.objDsLabelRel.Tables(Common.TABLE_NAME_LABELRELATIONSHIP).Columns.Add(Common.FIELD_OPERATION)  'add columns
            Me.objDsLabelRel.Tables(Common.TABLE_NAME_LABELRELATIONSHIP).Columns.Add(Common.FIELD_EVENT)
            Me.objDsLabelRel.Tables(Common.TABLE_NAME_LABELRELATIONSHIP).Columns.Add(Common.FIELD_LABEL_NAME)
            Me.objDsLabelRel.Tables(Common.TABLE_NAME_LABELRELATIONSHIP).Columns.Add(Common.FIELD_LAST_MODIFIED)

            Dim objOperationDataView As DataViewManager = New DataViewManager(Me.objDsLabelRel)
            Dim objOperationView As DataView = objOperationDataView.CreateDataView(Me.objDsLabelRel.Tables(Common.TABLE_NAME_LABELRELATIONSHIP))
            Me.gridctrloperationLabel.DataSource = objOperationView
            objOperationView.AllowDelete = False
            objOperationView.AllowEdit = False
            objOperationView.AllowNew = False

            'handle hidden field
            Call lock_DisplayColumns(Me.GridViewOperationLabel, Common.TABLE_NAME_LABELRELATIONSHIP, g_CHUser.UserID, g_intUserCompanyKey)
            Call lock_ReadOnlyColumns(Me.GridViewOperationLabel, Common.TABLE_NAME_LABELRELATIONSHIP, g_CHUser.UserID, g_intUserCompanyKey)

            Me.objDsLabelRel.AcceptChanges() 'clear change for previous action success
        End If

        With Me.GridViewOperationLabel
            .Columns(Common.FIELD_OPERATION).Caption = display_LabelOperation
            .Columns(Common.FIELD_EVENT).Caption = display_LabelEvent
            .Columns(Common.FIELD_LABEL_NAME).Caption = display_LabelName
            .Columns(Common.FIELD_LAST_MODIFIED).Caption = display_LastModifiedby
        End With

    End Sub

    Protected Overridable Sub ShowProgress()

        If Not Me Is Nothing Then Me.Update()

        frmProgress = New XtrafrmProgress(Me, False)

        frmProgress.Show()
        frmProgress.Refresh()

    End Sub

    Protected Overridable Sub EndProgress()

        ' Needs a preceding ShowProgress. With frmProgress Nothing this throws.
        frmProgress.Dispose()
        frmProgress = Nothing

    End Sub

#End Region

#Region " Control Events "

    Private Sub XtraFrmLabelSummary_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'form refer to nothing after user close the form
        g_frmMain.frmLabelListing = Nothing
    End Sub

    Private Sub FrmLabelSummary_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As System.Windows.Forms.DialogResult

        'store last gridview and layout before close form
        Call SaveGridLayout(GridViewOperationLabel, Common.TABLE_NAME_LABELRELATIONSHIP, g_CHUser.UserID, g_intUserCompanyKey)
        Call SaveGridLayout(GridViewActiveLabel, Common.TABLE_NAME_LABELACTIVE, g_CHUser.UserID, g_intUserCompanyKey)
        Call SaveLayoutControlLayout(LayoutControlLabelSummary, "LABEL_SUMMARY", g_CHUser.UserID, g_intUserCompanyKey)
        ' Only a user close prompts. Closes from code or at shutdown drop pending changes without
        ' asking.
        If e.CloseReason = CloseReason.UserClosing Then
            If Me.objDsLabelRel.HasChanges Or Me.objDsLabelActive.HasChanges Then
                result = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If result = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                Else
                    If result = Windows.Forms.DialogResult.Yes Then  'User choose Yes.
                        ' SaveLabel keeps pending changes when Save does not succeed, so the
                        ' close is cancelled in that case.
                        SaveLabel()
                        If Me.objDsLabelRel.HasChanges Or Me.objDsLabelActive.HasChanges Then
                            e.Cancel = True
                        End If
                    End If
                End If
            Else
                e.Cancel = False
            End If
        Else
            e.Cancel = False
        End If

    End Sub

    ''' <summary>
    ''' Order matters: data is loaded and bound before footers, button states and the second layout
    ''' restore.
    ''' </summary>
    Public Sub StartInitScreen()

        ' ShowProgress must run first, because SetProgressValue and EndProgress use frmProgress
        ' and fail on Nothing.
        ShowProgress()
        frmProgress.SetProgressValue(25)

        ' Process label code if not yet created.
        InsertDefaultLabelIfDinHave()

        'skin control
        Common.ApplyDefaultSkin(Me)

        'skin background color
        Common.setActiveBackColor(Me)

        Common.ApplyDefaultSkinGridView(Me.GridViewActiveLabel, Me.GridCtrlActiveLabel, False, False)
        Common.ApplyDefaultSkinGridView(Me.GridViewOperationLabel, Me.gridctrloperationLabel, False, False)

        'handle hidden field
        Call lock_ReadOnlyColumns(Me.GridViewActiveLabel, Common.TABLE_NAME_LABELACTIVE, g_CHUser.UserID, g_intUserCompanyKey)
        Call lock_ReadOnlyColumns(Me.GridViewOperationLabel, Common.TABLE_NAME_LABELRELATIONSHIP, g_CHUser.UserID, g_intUserCompanyKey)

        'restore last layout
        Dim blnUpgradePadding As Boolean = RestoreLayoutControlLayout(LayoutControlLabelSummary, "LABEL_SUMMARY", g_CHUser.UserID, g_intUserCompanyKey)

        'label list (Frm upgrade padding)
        If My.Settings.UpgFrmLabelSummaryPad = False Then
            Call clsUpgradePadding.UpgradePad(Me.LayoutControlLabelSummary, TranslationControls)
            My.Settings.UpgFrmLabelSummaryPad = True
        End If
        If blnUpgradePadding Then
            ' The localization flag follows whether a saved layout was restored.
            Dim objCHLocalization As clsChronosLocalization = New clsChronosLocalization(Me, True)
            objCHLocalization.Localize()
        Else
            'label list (Frm upgrade padding) close
            If My.Settings.UpgFrmLabelSummaryPad = True Then
                ' Resetting the flag means UpgradePad runs again on the next start whenever
                ' RestoreLayoutControlLayout returned False.
                My.Settings.UpgFrmLabelSummaryPad = False
            End If
            Dim objCHLocalization As clsChronosLocalization = New clsChronosLocalization(Me, False)
            objCHLocalization.Localize()
        End If

        frmProgress.SetProgressValue(50)

        Dim strLastCondition As String = String.Empty

        'reload active label data
        Call ReloadData()
        frmProgress.SetProgressValue(75)

        'reload relationship data
        Call GetDataRelation()
        ' The button state set here is overwritten by the relation grid check below, so the final
        ' state follows the relation grid's row count.
        If Me.GridViewActiveLabel.RowCount > 0 Then
            UpdateButtonStatus(False)
            Me.GridViewActiveLabel.SelectRow(-1)
            ' Footer counts are set only when rows exist at start. A grid that starts empty shows
            ' no footer.
            Me.GridViewActiveLabel.Columns("LAST_MODIFIED").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
            Me.GridViewActiveLabel.Columns("LAST_MODIFIED").SummaryItem.DisplayFormat = "Count {0}"
            GridViewActiveLabel.OptionsView.ShowFooter = True
        End If
        frmProgress.SetProgressValue(100)

        If Me.GridViewOperationLabel.RowCount > 0 Then
            ' Set default focus to the first row.
            Me.GridViewOperationLabel.FocusedRowHandle = 0
            'display count on footer
            Me.GridViewOperationLabel.Columns("OPERATION").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
            Me.GridViewOperationLabel.Columns("OPERATION").SummaryItem.DisplayFormat = "Count {0}"
            GridViewOperationLabel.OptionsView.ShowFooter = True
            ' Enable the label buttons
            UpdateButtonStatus(True)
        Else
            UpdateButtonStatus(False)
        End If

        'stock service version upgrade layout
        If My.Settings.CallLabelListLayUpgrade = False Then
            ' When the flag is False, the layout is restored a second time, after data binding.
            ' When it is True, this second restore is skipped once and the flag cleared, so later
            ' starts restore twice again.
            Call RestoreLayoutControlLayout(LayoutControlLabelSummary, "LABEL_SUMMARY", g_CHUser.UserID, g_intUserCompanyKey)
        Else
            My.Settings.CallLabelListLayUpgrade = False
        End If

        ' Column visibility is applied again last, after both layout restores.
        Call lock_DisplayColumns(GridViewOperationLabel, Common.TABLE_NAME_LABELRELATIONSHIP, g_CHUser.UserID, g_intUserCompanyKey)
        Call lock_DisplayColumns(GridViewActiveLabel, Common.TABLE_NAME_LABELACTIVE, g_CHUser.UserID, g_intUserCompanyKey)

        EndProgress()

    End Sub

    Private Sub FrmLabelSummary_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Queues every pending change from both DataSets in one clsLabelLibrary and sends them with a
    ''' single Save. Relation changes are queued before active-label changes.
    ''' </summary>
    Private Sub SaveLabel()
        'user click on save button for save all change back to database
        'set user interfspace to wait cursor before save
        Me.Cursor = Cursors.WaitCursor

        'collect all change from dataset, for live server then update to database
        'processing on hand held and pc is use local dataset only

        'create object for system operation file
        Dim objLabelLibrary As clsLabelLibrary = New clsLabelLibrary(g_CHQL)

        'for relation info on hand held, it does not same pc table, make all change as modified
        'for delete up manage it, because removing more store and operation save delete to pda table before export
        'default all saving data is modify if there have no any change
        'add, delete flug does not put in pc data table, so setup it here
        Dim objLabelRelationship As clsLabelLibrary.LabelRelTable
        If Me.objDsLabelRel.HasChanges Then
            If Me.objDsLabelRel.Tables.Count > 0 AndAlso Me.objDsLabelRel.Tables(0).GetChanges(DataRowState.Deleted) IsNot Nothing AndAlso Me.objDsLabelRel.Tables(0).GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
                Dim rowRelDelete As System.Data.DataRow
                For Each rowRelDelete In Me.objDsLabelRel.Tables(0).GetChanges(DataRowState.Deleted).Rows
                    objLabelRelationship = New clsLabelLibrary.LabelRelTable
                    objLabelRelationship.intCompanyID = g_intUserCompanyKey
                    ' Reading current values of a Deleted row throws, so label name and operation
                    ' come from the Original version.
                    objLabelRelationship.strLabelName = rowRelDelete.Item(Common.FIELD_LABEL_NAME, System.Data.DataRowVersion.Original).ToString
                    objLabelRelationship.strOperation = rowRelDelete.Item(Common.FIELD_OPERATION, System.Data.DataRowVersion.Original).ToString
                    objLabelRelationship.intStatus = 1 ' just tell middle for this operation that user delete this Operation at handheld
                    objLabelRelationship.strType = DataSetOperation.Delete
                    'add relational table
                    objLabelLibrary.AddLabelRelationTable(objLabelRelationship)
                Next
            End If
            If Me.objDsLabelRel.Tables.Count > 0 AndAlso Me.objDsLabelRel.Tables(0).GetChanges(DataRowState.Modified) IsNot Nothing AndAlso Me.objDsLabelRel.Tables(0).GetChanges(DataRowState.Modified).Rows.Count > 0 Then
                Dim rowRelMod As System.Data.DataRow
                For Each rowRelMod In Me.objDsLabelRel.Tables(0).GetChanges(DataRowState.Modified).Rows
                    objLabelRelationship = New clsLabelLibrary.LabelRelTable
                    objLabelRelationship.intCompanyID = g_intUserCompanyKey
                    objLabelRelationship.strLabelName = rowRelMod.Item(Common.FIELD_LABEL_NAME).ToString
                    objLabelRelationship.strOperation = rowRelMod.Item(Common.FIELD_OPERATION).ToString
                    objLabelRelationship.intStatus = 1 ' setup for active as default
                    If rowRelMod.Item(Common.FIELD_LABEL_NAME).ToString.Trim <> String.Empty Then 'tell middle for this operation that user assign or change instruction
                        objLabelRelationship.strType = DataSetOperation.Added
                        ' For an assigned link, the label name sent is replaced by the ID that
                        ' GetIDValue looks up in the active-label table. A Delete link keeps the
                        ' empty label name.
                        objLabelRelationship.strLabelName = CStr(Common.GetIDValue(g_CHQL, Common.TABLE_NAME_LABELACTIVE, rowRelMod.Item(Common.FIELD_LABEL_NAME).ToString, g_intUserCompanyKey))
                    Else ' tell middle for this operation that user remove all instruction linkage
                        objLabelRelationship.strType = DataSetOperation.Delete
                        objLabelRelationship.strOperation = rowRelMod.Item(Common.FIELD_OPERATION, System.Data.DataRowVersion.Original).ToString
                    End If
                    'add relational table
                    objLabelLibrary.AddLabelRelationTable(objLabelRelationship)
                Next
            End If
            If Me.objDsLabelRel.Tables.Count > 0 AndAlso Me.objDsLabelRel.Tables(0).GetChanges(DataRowState.Added) IsNot Nothing AndAlso Me.objDsLabelRel.Tables(0).GetChanges(DataRowState.Added).Rows.Count > 0 Then
                Dim rowRelAdd As System.Data.DataRow
                For Each rowRelAdd In Me.objDsLabelRel.Tables(0).GetChanges(DataRowState.Added).Rows
                    objLabelRelationship = New clsLabelLibrary.LabelRelTable
                    objLabelRelationship.intCompanyID = g_intUserCompanyKey
                    objLabelRelationship.strLabelName = CStr(Common.GetIDValue(g_CHQL, Common.TABLE_NAME_LABELACTIVE, rowRelAdd.Item(Common.FIELD_LABEL_NAME).ToString, g_intUserCompanyKey))
                    objLabelRelationship.strOperation = rowRelAdd.Item(Common.FIELD_OPERATION).ToString
                    objLabelRelationship.intStatus = 1 ' setup for active as default
                    objLabelRelationship.strType = DataSetOperation.Added
                    'add relational table
                    objLabelLibrary.AddLabelRelationTable(objLabelRelationship)
                Next
            End If
        End If

        'for adding active Operation infomation on pc and handheld
        'for modify up express on hand held update manage it, otherwise on pc
        Dim objOperationInstruction As clsLabelLibrary.LabelActiveTable
        If Me.objDsLabelActive.HasChanges Then
            If Me.objDsLabelActive.Tables.Count > 0 AndAlso Me.objDsLabelActive.Tables(0).GetChanges(DataRowState.Deleted) IsNot Nothing AndAlso Me.objDsLabelActive.Tables(0).GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
                Dim rowActDelete As System.Data.DataRow
                For Each rowActDelete In Me.objDsLabelActive.Tables(0).GetChanges(DataRowState.Deleted).Rows
                    objOperationInstruction = New clsLabelLibrary.LabelActiveTable
                    objOperationInstruction.dtLastModified = Today
                    objOperationInstruction.strLabelName = rowActDelete.Item(Common.FIELD_LABEL_NAME, System.Data.DataRowVersion.Original).ToString
                    ' For active-label rows the display name travels in strOperation.
                    objOperationInstruction.strOperation = rowActDelete.Item(Common.FIELD_DISPLAY_NAME, System.Data.DataRowVersion.Original).ToString
                    objOperationInstruction.strType = DataSetOperation.Delete
                    objOperationInstruction.intCompanyID = g_intUserCompanyKey
                    'add new, delete and modify information to temp table
                    objLabelLibrary.AddActiveLabelTable(objOperationInstruction)
                Next
            End If

            If Me.objDsLabelActive.Tables.Count > 0 AndAlso Me.objDsLabelActive.Tables(0).GetChanges(DataRowState.Modified) IsNot Nothing AndAlso Me.objDsLabelActive.Tables(0).GetChanges(DataRowState.Modified).Rows.Count > 0 Then
                Dim rowActMod As System.Data.DataRow
                For Each rowActMod In Me.objDsLabelActive.Tables(0).GetChanges(DataRowState.Modified).Rows
                    objOperationInstruction = New clsLabelLibrary.LabelActiveTable
                    objOperationInstruction.dtLastModified = Today
                    objOperationInstruction.strLabelName = rowActMod.Item(Common.FIELD_LABEL_NAME).ToString
                    objOperationInstruction.strOperation = rowActMod.Item(Common.FIELD_DISPLAY_NAME).ToString
                    objOperationInstruction.strType = DataSetOperation.Modified
                    objOperationInstruction.intCompanyID = g_intUserCompanyKey
                    'add new, delete and modify information to temp table
                    objLabelLibrary.AddActiveLabelTable(objOperationInstruction)
                Next
            End If

            If Me.objDsLabelActive.Tables.Count > 0 AndAlso Me.objDsLabelActive.Tables(0).GetChanges(DataRowState.Added) IsNot Nothing AndAlso Me.objDsLabelActive.Tables(0).GetChanges(DataRowState.Added).Rows.Count > 0 Then
                Dim rowActMod As System.Data.DataRow
                For Each rowActMod In Me.objDsLabelActive.Tables(0).GetChanges(DataRowState.Added).Rows
                    objOperationInstruction = New clsLabelLibrary.LabelActiveTable
                    objOperationInstruction.dtLastModified = Today
                    objOperationInstruction.strLabelName = rowActMod.Item(Common.FIELD_LABEL_NAME).ToString
                    objOperationInstruction.strOperation = rowActMod.Item(Common.FIELD_DISPLAY_NAME).ToString
                    objOperationInstruction.dtLastModified = Today
                    objOperationInstruction.intCompanyID = g_intUserCompanyKey
                    ' Newly added active rows are sent with type Modified, the same as edited
                    ' rows, so the library receives no Added type for active labels.
                    objOperationInstruction.strType = DataSetOperation.Modified

                    'add new, delete and modify information to temp table
                    objLabelLibrary.AddActiveLabelTable(objOperationInstruction)
                Next
            End If
        End If

        'call middle tier save along labelrelation, active labels
        If Me.objDsLabelRel.HasChanges Or Me.objDsLabelActive.HasChanges Then
            Dim strReturn As String = objLabelLibrary.Save()
            ' "false" and "duplicate" show the same message and leave both DataSets with their
            ' pending changes, so the user can retry or is prompted again on close.
            If strReturn = "false" Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf strReturn = "duplicate" Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf strReturn = clsLabelLibrary.EditState.Success Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' AcceptChanges clears HasChanges so closing no longer prompts. It also drops
                ' Deleted rows from the tables.
                Me.objDsLabelActive.AcceptChanges() 'clear change for previous action success
                Me.objDsLabelRel.AcceptChanges() 'clear change for previous action success
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Me.Cursor = Cursors.Default

    End Sub

#End Region


#Region " Form control events "

    Public Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Dispatch matches the literal caption. Any other caption, such as a translated one, makes
        ' the click do nothing.
        If cmdClose.Text = "Close" Then
            Call g_frmMain.XtraTabControlMain_CloseButtonClick(Me, e)
        ElseIf cmdClose.Text = "Cancel" Then
            SaveLabel()
        End If
    End Sub

    Private Sub FsmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Same literal-caption rule as cmdClose_Click.
        If cmdSave.Text = "Save" Then
            SaveLabel()
        ElseIf cmdSave.Text = "Back" Then
            Call g_frmMain.XtraTabControlMain_CloseButtonClick(Me, e)
        End If
    End Sub

    Private Sub cmdAddlabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddlabel.Click
        'addd a new label template
        If g_ProductEditionLimit.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.LabelDesignOnly1) Then
            g_ProductEditionLimit.ShowEditionLockMsg(Me.LookAndFeel)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim FrmLabelDesigner As XtraFrmLabelDesigner
        FrmLabelDesigner = New XtraFrmLabelDesigner
        FrmLabelDesigner.WindowState = System.Windows.Forms.FormWindowState.Maximized
        FrmLabelDesigner.StartPosition = FormStartPosition.CenterScreen
        ' The designer gets this form's DataSet itself, not a copy. Whatever it changes there
        ' shows in the grid and is sent by the next SaveLabel.
        FrmLabelDesigner.labelSummary = Me.objDsLabelActive
        FrmLabelDesigner.TableMode = "New"

        FrmLabelDesigner.ShowDialog()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub cmdEditLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditLabel.Click

        'modify existing label template
        If Me.GridViewActiveLabel.GetSelectedRows.Length > 0 Then ' have select
            Me.Cursor = Cursors.WaitCursor
            Dim FrmLabelDesigner As XtraFrmLabelDesigner
            FrmLabelDesigner = New XtraFrmLabelDesigner
            FrmLabelDesigner.WindowState = System.Windows.Forms.FormWindowState.Maximized
            FrmLabelDesigner.StartPosition = FormStartPosition.CenterScreen
            FrmLabelDesigner.labelSummary = Me.objDsLabelActive
            ' The first selected row is passed as the live DataRow, which may differ from the
            ' focused row.
            FrmLabelDesigner.FocusedRow = Me.GridViewActiveLabel.GetDataRow(Me.GridViewActiveLabel.GetSelectedRows(0))
            FrmLabelDesigner.TableMode = "Modify"
            FrmLabelDesigner.ShowDialog() 'wait until user press save before apply to listing
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmdCopyLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyLabel.Click

        'loarn a identical label template from exising templaye and let user rename, user only have to modify label desc, and replace. - HD-114

        If Me.GridViewActiveLabel.GetSelectedRows.Length > 0 Then ' have select
            Me.Cursor = Cursors.WaitCursor
            Dim FrmLabelDesigner As XtraFrmLabelDesigner
            FrmLabelDesigner = New XtraFrmLabelDesigner
            FrmLabelDesigner.WindowState = System.Windows.Forms.FormWindowState.Maximized
            FrmLabelDesigner.StartPosition = FormStartPosition.CenterScreen
            FrmLabelDesigner.labelSummary = Me.objDsLabelActive
            FrmLabelDesigner.TableMode = "Copy"
            ' Same as edit: the first selected row is passed as the live DataRow.
            FrmLabelDesigner.FocusedRow = Me.GridViewActiveLabel.GetDataRow(Me.GridViewActiveLabel.GetSelectedRows(0))
            FrmLabelDesigner.ShowDialog() 'wait until user press save before apply to listing
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub cmdAssignLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAssignLabel.Click

        ' The ">>" button sits between the grids and moves the selected row from the active list
        ' on the left to the relation list on the right, which is the work RemoveLabels does.
        RemoveLabels()

    End Sub

    Private Sub cmdRemovePrintingLabel_Click(sender As System.Object, e As System.EventArgs) Handles cmdRemovePrintingLabel.Click

        ' The "<<" button moves the selected relation rows into the active list, which is the work
        ' AssignLabels does.
        AssignLabels()

    End Sub

    Private Sub cmdRemoveLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveLabel.Click
        'remove label template
        DeleteLabels()
    End Sub

    Private Sub cmdPreviewLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreviewLbl.Click
        If Me.GridViewActiveLabel.GetSelectedRows.Length = 0 Then
            Exit Sub
        Else
            ' Preview uses the first selected row only. A blank label name does nothing.
            Dim strLabelName As String = Me.GridViewActiveLabel.GetDataRow(Me.GridViewActiveLabel.GetSelectedRows(0)).Item("LABEL_NAME").ToString
            If strLabelName.Trim <> String.Empty Then
                Dim objPrintInfo As clsPrintLabelInfo = New clsPrintLabelInfo
                objPrintInfo.intCompanyID = g_intUserCompanyKey
                objPrintInfo.PreviewOnly = True
                objPrintInfo.strLabelName = strLabelName.Trim
                objPrintInfo.strOperation = Me.GridViewActiveLabel.GetRowCellValue(Me.GridViewActiveLabel.GetSelectedRows(0), Common.FIELD_DISPLAY_NAME).ToString

                'preview select label
                g_CHQL.OpenDB()
                Dim objPrintEngine As clsLabelPrintingEngine = New clsLabelPrintingEngine
                Dim pstatus As clsLabelPrintingEngine.PrintStatus = objPrintEngine.PreviewLabelByName(g_CHQL, objPrintInfo)
                g_CHQL.CloseDB()
                Select Case pstatus
                    Case clsLabelPrintingEngine.PrintStatus.Success
                        ' Only the Success branch uses PreviewDoc. Every other status shows its
                        ' message and leaves.
                        Me.LabelPreviewDialog.Document = objPrintInfo.PreviewDoc
                        Me.LabelPreviewDialog.ShowDialog()
                    Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_INVALID_LABEL_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_INVALID_PRINTER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                End Select
            End If
        End If

    End Sub

#End Region

#Region " Not business logic function "

    Private Sub UpdateButtonStatus(ByVal ListHasItems As Boolean)
        ' Add, Save, Close and "<<" are never disabled here.
        Me.cmdAssignLabel.Enabled = ListHasItems
        Me.cmdCopyLabel.Enabled = ListHasItems
        Me.cmdEditLabel.Enabled = ListHasItems
        Me.cmdPreviewLbl.Enabled = ListHasItems
        Me.cmdRemoveLabel.Enabled = ListHasItems
    End Sub

    Private Sub GridCtrlActiveLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridCtrlActiveLabel.MouseDown
        ' Check whether should enable edit button.
        Dim currentView As DevExpress.XtraGrid.Views.Grid.GridView = Me.GridViewActiveLabel
        ' MousePosition is in screen coordinates and must be converted to the grid's client area
        ' before hit testing.
        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = _
            currentView.CalcHitInfo( _
                TryCast(sender, System.Windows.Forms.Control). _
                PointToClient(System.Windows.Forms.Control.MousePosition))
        ' Group rows and positions off any row have negative handles, so clicking a header or
        ' empty space disables the buttons.
        If hitInfo.RowHandle >= 0 Then
            ' Enable Edit button.
            UpdateButtonStatus(True)
        Else
            ' Disable Edit button.
            UpdateButtonStatus(False)
        End If
    End Sub

    Private Sub XtraFrmLabelSummary_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

    End Sub

#End Region

#Region " Session, captions and layout helpers the screen reads "

    ''' <summary>The company database the labels are kept in.</summary>
    Private ReadOnly Property g_CHQL As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>What the edition allows.</summary>
    Private ReadOnly Property g_ProductEditionLimit As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>The padding the layout upgrade applies.</summary>
    Private ReadOnly Property TranslationControls As Integer
        Get
            Return gLayoutPadding
        End Get
    End Property

    ''' <summary>Column captions of the two grids.</summary>
    Private Const display_LabelName As String = "Label Name"
    Private Const display_DisplayName As String = "Display Name"
    Private Const display_LabelDesc As String = "Description"
    Private Const display_LastModifiedby As String = "Last Modified"
    Private Const display_LabelOperation As String = "Operation"
    Private Const display_LabelEvent As String = "Event"

    ''' <summary>Text safe inside a quoted DataTable filter value.</summary>
    Private Function ConvertSQLString(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>Applies the user's kept columns of the grid (order, width, which are shown).</summary>
    Private Sub lock_DisplayColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Restore(view, "XtraFrmLabelSummary|" & key, userID, companyID)
    End Sub

    ''' <summary>The grids only show: no column takes input.</summary>
    Private Sub lock_ReadOnlyColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            col.OptionsColumn.AllowEdit = False
        Next
    End Sub

    Private Sub SaveGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Save(view, "XtraFrmLabelSummary|" & key, userID, companyID)
    End Sub

    Private Sub SaveLayoutControlLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Save(layout, key, userID, companyID)
    End Sub

    Private Function RestoreLayoutControlLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer) As Boolean
        Return UserLayoutFile.Restore(layout, key, userID, companyID)
    End Function

    ''' <summary>
    ''' Every label designed for the company (its format rows) that the library has no entry for yet
    ''' gets one, under its operation and today's date, so the list shows it.
    ''' </summary>
    Private Sub InsertDefaultLabelIfDinHave()
        Using cn As New SqlClient.SqlConnection(g_DbConnection.DBConnectionString)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("INSERT INTO CPLABELLIBRARYMaster (strLabelName, strName, strOperation, dtLastModified, intCompanyID) " & _
                                                  "SELECT f.strName, f.strName, MIN(f.strPrintFuncType), @today, f.intCompanyID FROM CPLABELLIBRARYFORMAT f " & _
                                                  "WHERE f.intCompanyID = @company AND NOT EXISTS (SELECT * FROM CPLABELLIBRARYMaster m " & _
                                                  "WHERE m.intCompanyID = f.intCompanyID AND UPPER(m.strLabelName) = UPPER(f.strName)) " & _
                                                  "GROUP BY f.strName, f.intCompanyID", cn)
                cmd.Parameters.AddWithValue("@company", g_CompanyID)
                cmd.Parameters.AddWithValue("@today", Today)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

#End Region

End Class
