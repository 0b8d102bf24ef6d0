' Loads the conversion-rate rows for one currency into an editable grid and, when the form is
' saved or closed, writes the user's edits back through clsCurrency. On load, InitData fetches the
' rows for the focused currency and accepts them, so afterwards the DataSet change tracking holds
' only the user's own edits. IsSaveCurrencyOK turns the deleted, modified and added rows into
' queued clsCurrency calls and runs Save. On success it accepts the changes and marks the focused
' row in the caller's list with whether any rates remain. Both the save button and the close
' prompt go through IsSaveCurrencyOK, and the layout is restored on load and saved on close under
' the same mode, user and company key.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmCurrency
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Selects whether the save sequence runs at all, and forms part of the key for the saved
    ''' layout: the mode the caller hands over (TableMode).
    ''' </summary>
    Private ReadOnly Property strModeCurrency As String
        Get
            Return m_TableMode
        End Get
    End Property
    ''' <summary>
    ''' Decides which Save result counts as success in IsSaveCurrencyOK: the save pair needs
    ''' "Complete", and the new pair rejects only "Failed" and "NoRecordUpdated". Any other value
    ''' means Save is never called.
    ''' </summary>
    Dim strMasterCode As String
    ''' <summary>The currency the caller focused (FocusedRow) and the list it came from (OriginalDs).</summary>
    Private ReadOnly Property drMaster As DataRow
        Get
            Return m_FocusedRow
        End Get
    End Property
    Private ReadOnly Property dsMaster As DataSet
        Get
            Return m_OriginalDs
        End Get
    End Property
    ''' <summary>
    ''' Working copy of the conversion rows. Its change tracking is what IsSaveCurrencyOK and the
    ''' close prompt read, so it is accepted after loading and after each successful save.
    ''' </summary>
    Dim dsDetail As DataSet

    Protected Function IsSaveCurrencyOK() As Boolean

        Dim ok As Boolean = True

        ' A result of -1 means validation failed, so the method stops before anything is queued.
        Dim valresult As Integer = ValidateData()

        If valresult = -1 Then
            Return False
        End If

        If dsDetail Is Nothing Then
            Return False
        End If

        If Not dsDetail.Tables.Contains(TABLE_CURRENCY_CONVERT_DETAIL) Then
            Return False
        End If

        ' Only in MODE_ADD is anything sent. In any other mode the method falls through and
        ' returns True with the edits still pending.
        If strModeCurrency = MODE_ADD Then

            Dim master As New clsCurrency(gc_CREDENTIAL)

            ' Deleted rows throw when their current version is read, so every field comes from
            ' DataRowVersion.Original. Rows whose original ID is null have no stored record to
            ' remove and are skipped.
            If (dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).GetChanges(DataRowState.Deleted) IsNot Nothing) AndAlso (dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).GetChanges(DataRowState.Deleted).Rows.Count > 0) Then

                For Each dr As DataRow In dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).GetChanges(DataRowState.Deleted).Rows

                    If Not Convert.IsDBNull(dr(COL_CURRENCY_CONVERT_ID, DataRowVersion.Original)) Then
                        Dim r As New clsCurrency.CurencyConvertTable
                        r.intCurrencyConvertID = CInt(dr(COL_CURRENCY_CONVERT_ID, DataRowVersion.Original))
                        r.strFromCurrency = dr(COL_FROM_CURRENCY, DataRowVersion.Original).ToString
                        r.strToCurrency = dr(COL_TO_CURRENCY, DataRowVersion.Original).ToString
                        r.dblConvertRatio = CDbl(dr(COL_CONVERT_RATIO, DataRowVersion.Original))
                        r.dtFromDate = CDate(dr(COL_FROM_DATE, DataRowVersion.Original))
                        r.dtToDate = CDate(dr(COL_TO_DATE, DataRowVersion.Original))
                        r.intCompanyID = gnCurrentCompanyID
                        master.AddRemoveRow(r)
                    End If

                Next

            End If

            ' Modified rows are read at their current values and keep their ID, so the update
            ' targets the existing record. Rows with a null ID are skipped.
            If (dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).GetChanges(DataRowState.Modified) IsNot Nothing) AndAlso (dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).GetChanges(DataRowState.Modified).Rows.Count > 0) Then

                For Each dr As DataRow In dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).GetChanges(DataRowState.Modified).Rows

                    If Not Convert.IsDBNull(dr(COL_CURRENCY_CONVERT_ID)) Then
                        Dim r As New clsCurrency.CurencyConvertTable
                        r.intCurrencyConvertID = CInt(dr(COL_CURRENCY_CONVERT_ID))
                        r.strFromCurrency = dr(COL_FROM_CURRENCY).ToString
                        r.strToCurrency = dr(COL_TO_CURRENCY).ToString
                        r.dblConvertRatio = CDbl(dr(COL_CONVERT_RATIO))
                        r.dtFromDate = CDate(dr(COL_FROM_DATE))
                        r.dtToDate = CDate(dr(COL_TO_DATE))
                        r.intCompanyID = gnCurrentCompanyID
                        master.AddUpdateRow(r)
                    End If

                Next

            End If

            ' Added rows are queued without an ID, because the table holds none for them yet.
            If (dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).GetChanges(DataRowState.Added) IsNot Nothing) AndAlso (dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).GetChanges(DataRowState.Added).Rows.Count > 0) Then

                For Each dr As DataRow In dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).GetChanges(DataRowState.Added).Rows

                    Dim r As New clsCurrency.CurencyConvertTable
                    r.strFromCurrency = dr(COL_FROM_CURRENCY).ToString
                    r.strToCurrency = dr(COL_TO_CURRENCY).ToString
                    r.dblConvertRatio = CDbl(dr(COL_CONVERT_RATIO))
                    r.dtFromDate = CDate(dr(COL_FROM_DATE))
                    r.dtToDate = CDate(dr(COL_TO_DATE))
                    r.intCompanyID = gnCurrentCompanyID
                    master.AddRow(r)

                Next

            End If

            If strMasterCode = MODE_SAVE Or strMasterCode = MODE_SAVECLOSE Then

                ' Any result other than "Complete", including "NoRecordUpdated", is reported as a
                ' failure on this path.
                If master.Save() <> "Complete" Then

                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False

                End If

                ' Clearing the change tracking stops a second save from resending the same rows.
                ' It also lets the Close below pass FormClosing without the discard prompt.
                dsDetail.AcceptChanges()

                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf strMasterCode = MODE_NEW Or strMasterCode = MODE_NEWCLOSE Then

                ' Only "Failed" and "NoRecordUpdated" stop the save here; every other result is
                ' treated as success.
                Dim stateResult As String = master.Save()

                If stateResult = "Failed" Then

                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False

                ElseIf stateResult = "NoRecordUpdated" Then

                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_NO_RECORD_UPDATE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False

                End If

                dsDetail.AcceptChanges()
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            ' Runs whenever MODE_ADD is set, even when strMasterCode matched neither branch and
            ' nothing was saved.
            UpdateCurrencyAlreadySetFlag()
            Me.Close()

        End If

        ' ok is never changed, so every path that reaches this line returns True.
        Return ok

    End Function

    ''' <summary>
    ''' Writes back to the caller's currency list whether this currency now has any conversion rows.
    ''' It needs drMaster to be set, because the filter is built from its master ID.
    ''' </summary>
    Protected Sub UpdateCurrencyAlreadySetFlag()

        If Not dsMaster Is Nothing Then
            If dsMaster.Tables.Count > 0 Then

                ' Builds a filter such as "master_id = 12" from the focused row's ID.
                Dim drRows() As DataRow = dsMaster.Tables(0).Select("master_id = " + drMaster(COL_MASTER_ID).ToString)

                If drRows.Length > 0 Then

                    Dim recHasDetail As Boolean = False

                    ' Uses the grid's row count, not the table's. For example, 3 rates give True
                    ' and an empty grid gives False.
                    If GridViewCurrencyConvert.RowCount > 0 Then
                        recHasDetail = True
                    End If

                    ' Only the first matching row is updated, because the loop exits after one
                    ' pass.
                    For Each dr As DataRow In drRows

                        dr(COL_ALREADY_SET_FLAG) = recHasDetail
                        ' Accepting the edit keeps the flag change from appearing as a pending
                        ' change in the caller's list.
                        dr.AcceptChanges()
                        Exit For

                    Next

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Stamps each remaining detail row with the ID the store holds for it, then accepts the table
    ''' so those stamps don't count as edits.
    ''' </summary>
    Protected Sub UpdateBackToLocalList()

        ' Select() with no filter returns only current rows, so deleted rows are already left out
        ' here.
        Dim drDetail() As DataRow = dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Select()

        If drDetail.Length > 0 Then

            Dim trx As New clsCurrency(gc_CREDENTIAL)
            Dim convertid As Integer

            For Each dr As DataRow In drDetail
                If dr.RowState <> DataRowState.Deleted Then
                    ' A match is looked up by from-currency, to-currency and date range. The dates
                    ' go through ToString and DateTime.Parse under the current culture. A result
                    ' of -1 means no match, and the row's ID is left as it was.
                    convertid = trx.GetIDForRecord(dr(COL_FROM_CURRENCY).ToString, dr(COL_TO_CURRENCY).ToString, DateTime.Parse(dr(COL_FROM_DATE).ToString), DateTime.Parse(dr(COL_TO_DATE).ToString))
                    If convertid <> -1 Then
                        dr(COL_CURRENCY_CONVERT_ID) = convertid
                    End If
                End If
            Next

            trx = Nothing

            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).AcceptChanges()

        End If

    End Sub

    ''' <summary>
    ''' The form closes only on success. If the save fails, the form stays open with the edits
    ''' intact.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If IsSaveCurrencyOK() Then
            'save ok
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Binds the data, then shows the caller's currency code and description. These are locked
    ''' because the rates being edited belong to that row.
    ''' </summary>
    Private Sub InitializeDataControl()

        InitData()

        If Not drMaster Is Nothing Then
            txtCode.Text = drMaster(COL_CURRENCY_CODE).ToString
            txtdesc.Text = drMaster(COL_DESCRIPTION).ToString
            txtCode.Properties.ReadOnly = True
            txtdesc.Properties.ReadOnly = True
        End If

        If strModeCurrency = MODE_NEW Then
            Me.Text = My.Resources.text_frmCurrency_New
        End If

    End Sub

    Private Sub FrmCurrency_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Only user-initiated closes are checked for unsaved edits. Other close reasons skip the
        ' prompt and close with any edits unsaved.
        If e.CloseReason = CloseReason.UserClosing Then

            If dsDetail IsNot Nothing AndAlso dsDetail.GetChanges() IsNot Nothing Then

                ' Yes saves, No discards and Cancel keeps the form open. No is the default button.
                Dim result As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.Yes Then

                    ' If the save is refused, for example when validation fails, the close is
                    ' cancelled so the edits are not lost.
                    If Not IsSaveCurrencyOK() Then

                        e.Cancel = True
                    End If


                ElseIf result = Windows.Forms.DialogResult.Cancel Then

                    e.Cancel = True

                ElseIf result = Windows.Forms.DialogResult.No Then

                    e.Cancel = False

                End If

            End If

        End If

        ' Runs on every closing attempt, including ones cancelled above. It uses the same key that
        ' FormClosing's counterpart in Load restores from.
        WinLayoutManager.SaveLayout(LayoutControlCurrency, strModeCurrency, CurrentUser.UserID, gnCurrentCompanyID)

    End Sub

    Private Sub FrmCurrency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)

        ApplyDefaultSkinGridView(GridViewCurrencyConvert, detailGrid, False, False)

        ' Data is bound before the saved layout is restored with the same mode, user and company
        ' key that FormClosing saves under.
        InitializeDataControl()

        WinLayoutManager.RestoreLayout(LayoutControlCurrency, strModeCurrency, CurrentUser.UserID, gnCurrentCompanyID)

        InitDateControl(reserve_col11)
        InitDateControl(reserve_col12)

        ' Layout customization is available only to users who pass the permission check.
        If ClsUserPermission(CurrentUser) = True Then
            sbCustomization.Enabled = True
        Else
            sbCustomization.Enabled = False
        End If

        LayoutControlCurrency.OptionsCustomizationForm.DefaultRestoreDirectory = AppPath + DIR_CUSTOMIZATION_LAYOUT
        LayoutControlCurrency.OptionsCustomizationForm.DefaultSaveDirectory = AppPath + DIR_CUSTOMIZATION_LAYOUT
        LayoutControlCurrency.OptionsCustomizationForm.ShowPropertyGrid = True

        ' The padding upgrade runs once: setting the flag afterwards keeps it from running again
        ' while the setting stays True.
        If Not My.Settings.UpgGeneralEditorPad Then
            clsUpgradePadding.UpgradePad(LayoutControlCurrency, PaddingGeneral)
            My.Settings.UpgGeneralEditorPad = True
        End If

    End Sub

    Private Sub LayoutControl1_KeyDown(ByVal sender As Object, ByVal e As System.EventArgs)
        LayoutControlCurrency.Focus()
    End Sub

    ''' <summary>
    ''' Ensures dsDetail holds the detail table with typed columns. Columns are added only when the
    ''' table has none, so an existing schema is kept. The from- and to-currency columns keep
    ''' DataColumn's default type, String.
    ''' </summary>
    Protected Sub CreateTableStyle()

        If dsDetail Is Nothing Then
            dsDetail = New DataSet
        End If

        If Not dsDetail.Tables.Contains(TABLE_CURRENCY_CONVERT_DETAIL) Then
            dsDetail.Tables().Add(TABLE_CURRENCY_CONVERT_DETAIL)
        End If

        If dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns.Count = 0 Then

            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns.Add(COL_CURRENCY_CONVERT_ID)
            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns(COL_CURRENCY_CONVERT_ID).DataType = GetType(Integer)

            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns.Add(COL_FROM_CURRENCY)
            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns.Add(COL_TO_CURRENCY)

            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns.Add(COL_CONVERT_RATIO)
            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns(COL_CONVERT_RATIO).DataType = GetType(Double)

            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns.Add(COL_FROM_DATE)
            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns(COL_FROM_DATE).DataType = GetType(DateTime)

            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns.Add(COL_TO_DATE)
            dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL).Columns(COL_TO_DATE).DataType = GetType(DateTime)

        End If

    End Sub

    ''' <summary>
    ''' Loads the rates for the focused currency and wires up the grid, the currency lookup editor
    ''' and the ratio formats.
    ''' </summary>
    Protected Sub InitData()

        CreateTableStyle()

        ' The lookup is keyed by the focused currency code and the company, or by an empty code
        ' when no row is focused. Its result replaces the dataset that CreateTableStyle prepared.
        dsDetail = LookupCurrencyConvertDetail(gc_CREDENTIAL, If(drMaster Is Nothing, String.Empty, drMaster(COL_CURRENCY_CODE).ToString), gnCurrentCompanyID)

        ' Marking the loaded rows as Unchanged means GetChanges later reports only the user's
        ' edits. Both IsSaveCurrencyOK and the close prompt rely on this.
        dsDetail.AcceptChanges()
        Dim dsDetailView As DataView
        Dim dsMainView As DataView
        Dim manager As New DataViewManager(dsDetail)
        dsDetailView = manager.CreateDataView(dsDetail.Tables(TABLE_CURRENCY_CONVERT_DETAIL))
        detailGrid.DataSource = dsDetailView

        ' The already-set flag is computed by UpdateCurrencyAlreadySetFlag, so it is not editable
        ' in the grid.
        GridViewCurrencyConvert.Columns(COL_ALREADY_SET_FLAG).OptionsColumn.AllowEdit = False

        Dim manager2 As New DataViewManager(dsMaster)
        dsMainView = manager.CreateDataView(dsMaster.Tables(0))
        If Not drMaster Is Nothing Then
            ' Limits the lookup to currencies of the focused row's entity type, for example
            ' "entity_type_id = 2".
            dsMainView.RowFilter = "entity_type_id = " + drMaster(COL_ENTITY_TYPE_ID).ToString
        End If
        ' Display and value are both the currency code, so a cell stores the code it shows.
        RepLkCurrency.DataSource = dsMainView
        RepLkCurrency.DisplayMember = TABLE_CURRENCY_CODE
        RepLkCurrency.ValueMember = TABLE_CURRENCY_CODE
        RepLkCurrency.View.Columns(TABLE_CURRENCY_DESC).Visible = False
        If RepLkCurrency.View.Columns.ColumnByFieldName("currency_code") Is Nothing = False Then
            RepLkCurrency.View.Columns(TABLE_CURRENCY_CODE).Visible = False
            RepLkCurrency.View.Columns(TABLE_CURRENCY_CODE).OptionsColumn.ShowInCustomizationForm = False
        End If

        ' Both ratio columns share one numeric format, so current and previous rates line up.
        GridViewCurrencyConvert.Columns(COL_CONVERT_RATIO).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridViewCurrencyConvert.Columns(COL_CONVERT_RATIO).DisplayFormat.FormatString = FORMAT_CURRENCY_CONVERT_RATIO

        GridViewCurrencyConvert.Columns(COL_PREV_CONVERT_RATIO).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridViewCurrencyConvert.Columns(COL_PREV_CONVERT_RATIO).DisplayFormat.FormatString = FORMAT_CURRENCY_CONVERT_RATIO

    End Sub

    ''' <summary>
    ''' Gives only the from-currency cells the currency lookup editor; every other column keeps its
    ''' default editor.
    ''' </summary>
    Private Sub GridViewCurrencyConvert_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridViewCurrencyConvert.CustomRowCellEdit
        If Not e.Column Is Nothing Then
            If e.Column.FieldName = COL_FROM_CURRENCY Then
                e.RepositoryItem = RepLkCurrency
            End If
        End If
    End Sub


End Class
