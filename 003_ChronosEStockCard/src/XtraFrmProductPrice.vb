' Shows an editable grid of price rows loaded through either Common.LookupItemUOMPurchasePrice or
' Common.LookupItemUOMSellingPrice, chosen by TableName and optionally filtered by ItemCode and
' ItemUOM, and writes edited rows back through clsItemPrice. Callers set TableName, ItemCode,
' ItemUOM and FromScreen, then call StartInitScreen. StartInitScreen loads the data into the
' DataSet field mdtLookupPriceValue, binds its table to the grid through a DataView, and applies
' captions, formats and the currency lookup editor while a progress window is shown. Grid events
' check numeric cells in ten listed fields and fill a blank companion currency cell with the
' default currency. Saving collects the rows whose state is Modified, passes each to
' clsItemPrice.AddUpdateRow, calls Update once and accepts changes on success; the closing handler
' relies on that accepted state to decide whether to ask about unsaved edits.
Partial Public Class XtraFrmProductPrice

    ''' <summary>
    ''' Selects which branch runs in loading, captioning and saving, by comparison with texts from
    ''' ResourceCommon.GetText. It is also the key under which grid column settings, access rights
    ''' and labels are loaded and saved, and it is passed to the column-name dialog.
    ''' </summary>
    Private mstr_TableName As String
    ''' <summary>
    ''' Despite the prefix this is a DataSet. PopulateDrillDownValue replaces it with the lookup
    ''' result, or CreateTableStyleForPrice replaces it with an empty schema. Tables(0) is the table
    ''' the grid edits, the save reads and the closing check inspects.
    ''' </summary>
    Private mdtLookupPriceValue As New DataSet
    ''' <summary>
    ''' Filled in PopulateColumnCaption; its first row supplies custom captions, and the whole set
    ''' is handed to the column-name dialog. It starts as an empty DataSet, so the Tables.Count
    ''' check there holds even when the table name matches neither label branch.
    ''' </summary>
    Private mdtLabelValue As New DataSet
    ''' <summary>
    ''' Created in CreateTableStyleForPrice through a DataViewManager and bound as the grid's
    ''' DataSource, so grid edits land in the rows of mdtLookupPriceValue's table.
    ''' </summary>
    Private mdvLookupPriceValue As DataView
    ''' <summary>
    ''' One clsItemPrice is built on the shared connection when the form is constructed, and every
    ''' save on this form adds its rows to this same instance before calling Update.
    ''' </summary>
    Private _clsItemPrice As clsItemPrice = New clsItemPrice(GlobalVariable.gcon)
    Private mstr_ItemCode As String
    Private mstr_ItemUOM As String
    ''' <summary>
    ''' A single repository editor: PopulateCurrencyLookup fills it and SetupCurrencyComboBox
    ''' assigns it to each matching currency column, so all those columns share one item list.
    ''' </summary>
    Private rpoCurrency As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Starts with text from ResourceCommon.GetText until a caller sets FromScreen. It is compared
    ''' against other texts to choose between closing through the main form's tab handler and
    ''' Me.Close, and to decide whether FormClosed clears the main form's reference.
    ''' </summary>
    Private _FromScreen As String = ResourceCommon.GetText(2414578, GlobalVariable.gcon)
    ''' <summary>
    ''' Nothing except between ShowProgress and EndProgress, so the SetProgressValue calls in
    ''' StartInitScreen must stay between those two calls.
    ''' </summary>
    Private mgdxProgress As XtrafrmProgress = Nothing

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Set before the form is shown; FormClosed, cmdClose_Click and cmdSave_Click read it to choose
    ''' how the form closes and what it clears.
    ''' </summary>
    Public Property FromScreen() As String
        Get
            Return _FromScreen
        End Get
        Set(ByVal strScreen As String)
            _FromScreen = strScreen
        End Set
    End Property
    ''' <summary>
    ''' Must be set before StartInitScreen, since PopulateDrillDownValue and
    ''' CreateTableStyleForPrice read it to choose the lookup and the schema. A value matching none
    ''' of the texts CreateTableStyleForPrice compares against leaves the grid without a DataSource.
    ''' </summary>
    Public Property TableName() As String
        Get
            Return mstr_TableName
        End Get
        Set(ByVal value As String)
            mstr_TableName = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing means no item filter. Any other value, including an empty string, is passed to the
    ''' lookup as a filter and appended to the window title.
    ''' </summary>
    Public Property ItemCode() As String
        Get
            Return mstr_ItemCode
        End Get
        Set(ByVal value As String)
            mstr_ItemCode = value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same rule as ItemCode for the unit. Together the two choose one of four lookup
    ''' calls in PopulateDrillDownValue.
    ''' </summary>
    Public Property ItemUOM() As String
        Get
            Return mstr_ItemUOM
        End Get
        Set(ByVal value As String)
            mstr_ItemUOM = value
        End Set
    End Property

    ''' <summary>
    ''' Runs once closing is final. It saves the column layout under the table name, user and
    ''' company, then, unless FromScreen matches the checked text, clears a form reference on
    ''' GlobalVariable.eStock so the main form does not keep pointing at a closed form.
    ''' </summary>
    Private Sub FrmProductPrice_closed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        GlobalVariable.SaveGridColumnSetting(Me.GridViewitemUOMPrice, mstr_TableName, User.UserID, GlobalVariable.gintCompanyID)

        If Not Me.FromScreen = ResourceCommon.GetText(2415106, GlobalVariable.gcon) Then

            ' Any table name other than this text clears frmItemSellingPrice, including a name
            ' that matched no branch during loading.
            If mstr_TableName = ResourceCommon.GetText(2415128, GlobalVariable.gcon) Then
                GlobalVariable.eStock.frmPurchasePrice = Nothing
            Else
                GlobalVariable.eStock.frmItemSellingPrice = Nothing
            End If
        End If


    End Sub


    ''' <summary>
    ''' Prompts only when CloseReason is UserClosing; any other close reason skips the check. Only
    ''' rows in the Modified state count, so added or deleted rows alone do not trigger the prompt.
    ''' </summary>
    Private Sub FrmProductPrice_FormClosing(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim mdrSave As System.Windows.Forms.DialogResult

        If e.CloseReason = CloseReason.UserClosing Then

            ' GetChanges returns Nothing when no row is Modified. That is the state right after
            ' loading, because CreateTableStyleForPrice accepts changes, and after a successful
            ' save, because SaveItemPrice accepts changes.
            If mdtLookupPriceValue.Tables(0).GetChanges(DataRowState.Modified) IsNot Nothing Then

                ' Button2 is No, so pressing Enter at this prompt closes the form without saving.
                mdrSave = DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                     My.Resources.Msg_COM_DISCARD, _
                                                                     My.Resources.Msg_Title_QUES, _
                                                                     MessageBoxButtons.YesNoCancel, _
                                                                     MessageBoxIcon.Question, _
                                                                     MessageBoxDefaultButton.Button2)

                ' Cancel keeps the form open. Yes saves and then closes, but keeps the form open
                ' when the save leaves rows unsaved. No closes without saving.
                If mdrSave = DialogResult.Cancel Then
                    e.Cancel = True
                ElseIf mdrSave = DialogResult.Yes Then
                    SaveItemPrice()
                    ' A failed or silently aborted save skips AcceptChanges, so the Modified rows
                    ' remain and this second check finds them.
                    If mdtLookupPriceValue.Tables(0).GetChanges(DataRowState.Modified) IsNot Nothing Then
                        e.Cancel = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the shared rpoCurrency editor through the shared connection, then applies the
    ''' program-wide currency lookup settings to it. StartInitScreen calls it before the grid is
    ''' bound, so the items are ready when SetupCurrencyComboBox assigns the editor.
    ''' </summary>
    Private Sub PopulateCurrencyLookup()
        ResourceCommon.PopulateCurrencyLookup(GlobalVariable.gcon, rpoCurrency)
        GlobalVariable.SetCurrencyLookup(rpoCurrency)
    End Sub

    ''' <summary>
    ''' Must run after the grid is bound, since it walks the grid's columns. Each column whose field
    ''' name ends with the checked suffix is hidden, kept out of the customization form and given
    ''' the currency editor. When no tables are loaded, nothing changes.
    ''' </summary>
    Private Sub SetupCurrencyComboBox()
        Dim mclmItemToCurrColum As DevExpress.XtraGrid.Columns.GridColumn

        If mdtLookupPriceValue.Tables.Count > 0 Then
            rpoCurrency.NullText = "" 'showดูทั้งหมดของข้อมูล  จะใส่ เลือก สกุลเงิน ... แทนก็ได้
            For Each mclmItemToCurrColum In GridViewitemUOMPrice.Columns
                If mclmItemToCurrColum.FieldName.EndsWith(ResourceCommon.GetText(2415148, GlobalVariable.gcon)) Then
                    mclmItemToCurrColum.Visible = False
                    mclmItemToCurrColum.OptionsColumn.ShowInCustomizationForm = False

                    mclmItemToCurrColum.ColumnEdit = rpoCurrency
                End If

            Next

        End If

    End Sub


    ''' <summary>
    ''' Update paints any pending areas of this form first. The new progress window is then shown
    ''' and refreshed at once, so it is drawn before the synchronous loading in StartInitScreen
    ''' takes the thread.
    ''' </summary>
    Protected Overridable Sub ShowProgress()
        If Not Me Is Nothing Then
            Me.Update()
        End If


        mgdxProgress = New XtrafrmProgress(Me, True)
        mgdxProgress.Show()
        mgdxProgress.Refresh()
    End Sub

    ''' <summary>
    ''' Must follow ShowProgress, because it disposes mgdxProgress without checking for Nothing. It
    ''' resets the field so the next ShowProgress starts with a fresh window.
    ''' </summary>
    Protected Overridable Sub EndProgress()
        mgdxProgress.Dispose()
        mgdxProgress = Nothing
    End Sub

    ''' <summary>
    ''' Perform core processing.
    ''' </summary>
    ''' <remarks></remarks>
    Sub StartInitScreen()
        ' Order matters: skins first, then the currency items, then data loading and grid binding,
        ' then the currency editor, which needs the bound columns. TableName, ItemCode and ItemUOM
        ' must already be set, because PopulateDrillDownValue reads them.
        ShowProgress()

        Common.ApplyDefaultSkin(Me)
        Common.ApplyDefaultSkinGridView(Me.GridViewitemUOMPrice, Me.GridCtrlItemPrice, False, False)
        Common.setActiveBackColor(Me)

        ' The values 25, 50, 75 and 100 mark fixed stages of this method, not a measure of the
        ' work done.
        Me.mgdxProgress.SetProgressValue(25)
        PopulateCurrencyLookup()

        ' Loads the data, binds the grid and applies captions and formats; each later step depends
        ' on the grid having its columns.
        PopulateDrillDownValue()
        Me.mgdxProgress.SetProgressValue(50)

        SetupCurrencyComboBox()
        Me.mgdxProgress.SetProgressValue(75)

        ' Turns on the filter row. Edits typed there raise the same cell events as data rows,
        ' which is why CellValueChanged excludes the auto-filter row handle.
        Me.GridViewitemUOMPrice.OptionsView.ShowAutoFilterRow = True

        Me.mgdxProgress.SetProgressValue(100)

        EndProgress()
    End Sub

    ''' <summary>
    ''' Called at the end of PopulateColumnCaption, so widths and formats apply after the captions.
    ''' The ten listed fields get width 80 and numeric display with the global quantity format;
    ''' other fields ending with the checked suffix get width 80 and keep their format.
    ''' </summary>
    Private Sub SetLookAndFeel()
        Dim mclmAddDecimalPoint2 As DevExpress.XtraGrid.Columns.GridColumn

        ' With a grid that has no columns, both the formatting loop and the sort setup are
        ' skipped.
        If Me.GridViewitemUOMPrice.Columns.Count > 0 Then

            For Each mclmAddDecimalPoint2 In GridViewitemUOMPrice.Columns
                Select Case mclmAddDecimalPoint2.FieldName
                    Case ResourceCommon.GetText(2415168, GlobalVariable.gcon), ResourceCommon.GetText(2415182, GlobalVariable.gcon), _
                        ResourceCommon.GetText(2415196, GlobalVariable.gcon), ResourceCommon.GetText(2415210, GlobalVariable.gcon), _
                        ResourceCommon.GetText(2415224, GlobalVariable.gcon), ResourceCommon.GetText(2415238, GlobalVariable.gcon), _
                        ResourceCommon.GetText(2415252, GlobalVariable.gcon), ResourceCommon.GetText(2415266, GlobalVariable.gcon), _
                        ResourceCommon.GetText(2415280, GlobalVariable.gcon), ResourceCommon.GetText(2415294, GlobalVariable.gcon)

                        mclmAddDecimalPoint2.Width = 80
                        mclmAddDecimalPoint2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        mclmAddDecimalPoint2.DisplayFormat.FormatString = GlobalVariable.gcslueQtyFiguresFormat
                    Case Else
                        If mclmAddDecimalPoint2.FieldName.EndsWith(ResourceCommon.GetText(2415310, GlobalVariable.gcon)) Then
                            mclmAddDecimalPoint2.Width = 80
                        End If
                End Select
            Next
            ' Two separate lookups: the first names the column given sort index 0, and the second
            ' names the column given an ascending sort order.
            Me.GridViewitemUOMPrice.Columns.Item(ResourceCommon.GetText(2415330, GlobalVariable.gcon)).SortIndex = 0
            Me.GridViewitemUOMPrice.Columns.Item(ResourceCommon.GetText(2415352, GlobalVariable.gcon)).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

        End If
    End Sub
    ''' <summary>
    ''' Localizes the form's controls, then picks the lookup by TableName and the filters by which
    ''' of ItemCode and ItemUOM are Nothing. It sets the window title to match and ends by building
    ''' the grid through CreateTableStyleForPrice.
    ''' </summary>
    Private Sub PopulateDrillDownValue()
        '---- populate value at runtime -----

        Dim locclsChronosLocalization As New clsChronosLocalization(Me, False)
        ' Runs before the title is assigned below, so any title the localizer applies is replaced
        ' by the branch that follows.
        locclsChronosLocalization.Localize()

        If mstr_TableName = ResourceCommon.GetText(2415374, GlobalVariable.gcon) Then
            ' Four cases, each filter being Nothing or not, with Nothing passed through as no
            ' filter. Example: with ItemCode set and ItemUOM Nothing, the second branch passes the
            ' code with Nothing for the unit and appends the code to the title.
            If mstr_ItemCode Is Nothing AndAlso mstr_ItemUOM Is Nothing Then
                mdtLookupPriceValue = Common.LookupItemUOMPurchasePrice(GlobalVariable.gcon, GlobalVariable.gintCompanyID, Nothing, Nothing)
                Me.Text = GlobalVariable._ClsLocalize.GetLocalizeText(ResourceCommon.GetText(2415394, GlobalVariable.gcon))

            ElseIf mstr_ItemCode IsNot Nothing AndAlso mstr_ItemUOM Is Nothing Then
                mdtLookupPriceValue = Common.LookupItemUOMPurchasePrice(GlobalVariable.gcon, GlobalVariable.gintCompanyID, mstr_ItemCode, Nothing)
                ' The title is localized text followed by a separator text and the raw item code;
                ' the code itself is not localized.
                Me.Text = GlobalVariable._ClsLocalize.GetLocalizeText(ResourceCommon.GetText(2415460, GlobalVariable.gcon)) & ResourceCommon.GetText(2415526, GlobalVariable.gcon) & mstr_ItemCode
            ElseIf mstr_ItemCode Is Nothing AndAlso mstr_ItemUOM IsNot Nothing Then
                mdtLookupPriceValue = Common.LookupItemUOMPurchasePrice(GlobalVariable.gcon, GlobalVariable.gintCompanyID, Nothing, mstr_ItemUOM)
                Me.Text = GlobalVariable._ClsLocalize.GetLocalizeText(ResourceCommon.GetText(2415536, GlobalVariable.gcon)) & ResourceCommon.GetText(2415602, GlobalVariable.gcon) & mstr_ItemUOM
            ElseIf mstr_ItemCode IsNot Nothing AndAlso mstr_ItemUOM IsNot Nothing Then
                mdtLookupPriceValue = Common.LookupItemUOMPurchasePrice(GlobalVariable.gcon, GlobalVariable.gintCompanyID, mstr_ItemCode, mstr_ItemUOM)
                ' With both filters set, the title places the code and the unit between separate
                ' texts looked up here.
                Me.Text = GlobalVariable._ClsLocalize.GetLocalizeText(ResourceCommon.GetText(2415612, GlobalVariable.gcon)) & ResourceCommon.GetText(2415678, GlobalVariable.gcon) & mstr_ItemCode & ResourceCommon.GetText(2415688, GlobalVariable.gcon) & _
                           mstr_ItemUOM & ResourceCommon.GetText(2415712, GlobalVariable.gcon)
            End If

        ElseIf mstr_TableName = ResourceCommon.GetText(2415718, GlobalVariable.gcon) Then

            ' Mirrors the four cases above but calls the selling lookup; only the lookup and the
            ' title texts differ.
            If mstr_ItemCode Is Nothing AndAlso mstr_ItemUOM Is Nothing Then
                mdtLookupPriceValue = Common.LookupItemUOMSellingPrice(GlobalVariable.gcon, GlobalVariable.gintCompanyID, Nothing, Nothing)
                Me.Text = GlobalVariable._ClsLocalize.GetLocalizeText(ResourceCommon.GetText(2415736, GlobalVariable.gcon))

            ElseIf mstr_ItemCode IsNot Nothing AndAlso mstr_ItemUOM Is Nothing Then
                mdtLookupPriceValue = Common.LookupItemUOMSellingPrice(GlobalVariable.gcon, GlobalVariable.gintCompanyID, mstr_ItemCode, Nothing)
                Me.Text = GlobalVariable._ClsLocalize.GetLocalizeText(ResourceCommon.GetText(2415800, GlobalVariable.gcon)) & ResourceCommon.GetText(2415864, GlobalVariable.gcon) & mstr_ItemCode
            ElseIf mstr_ItemCode Is Nothing AndAlso mstr_ItemUOM IsNot Nothing Then
                mdtLookupPriceValue = Common.LookupItemUOMSellingPrice(GlobalVariable.gcon, GlobalVariable.gintCompanyID, Nothing, mstr_ItemUOM)
                Me.Text = GlobalVariable._ClsLocalize.GetLocalizeText(ResourceCommon.GetText(2415874, GlobalVariable.gcon)) & ResourceCommon.GetText(2415938, GlobalVariable.gcon) & mstr_ItemUOM
            ElseIf mstr_ItemCode IsNot Nothing AndAlso mstr_ItemUOM IsNot Nothing Then
                mdtLookupPriceValue = Common.LookupItemUOMSellingPrice(GlobalVariable.gcon, GlobalVariable.gintCompanyID, mstr_ItemCode, mstr_ItemUOM)
                Me.Text = GlobalVariable._ClsLocalize.GetLocalizeText(ResourceCommon.GetText(2415948, GlobalVariable.gcon)) & ResourceCommon.GetText(2416012, GlobalVariable.gcon) & mstr_ItemCode & ResourceCommon.GetText(2416022, GlobalVariable.gcon) & _
                          mstr_ItemUOM & ResourceCommon.GetText(2416046, GlobalVariable.gcon)
            End If

        End If

        ' Runs whether or not a branch matched. When none matched, mdtLookupPriceValue keeps the
        ' DataSet it held before this call.
        Call CreateTableStyleForPrice(mstr_TableName)

    End Sub
    ''' <summary>
    ''' If the loaded DataSet lacks the expected table, or that table has no rows, a fresh DataSet
    ''' with a fixed schema and no rows replaces it, so the grid still shows its columns. Otherwise
    ''' the loaded table is kept. Either way the table is bound through a DataView, grid columns 0
    ''' to 4 are set up by position, the saved layout is loaded, captions are applied and changes
    ''' are accepted.
    ''' </summary>
    Protected Sub CreateTableStyleForPrice(ByVal TableName As String)
        Dim mColumnStyle As DevExpress.XtraGrid.Columns.GridColumn

        If TableName = ResourceCommon.GetText(2416052, GlobalVariable.gcon) Then
            ' Example: a lookup returning the table with 0 rows falls through to the empty schema
            ' below, while one with 3 rows jumps to Nextstep and is bound as it is.
            If mdtLookupPriceValue IsNot Nothing Then
                If mdtLookupPriceValue.Tables.Contains(ResourceCommon.GetText(2416072, GlobalVariable.gcon)) Then
                    If mdtLookupPriceValue.Tables(ResourceCommon.GetText(2416114, GlobalVariable.gcon)).Rows.Count = 0 Then
                        mdtLookupPriceValue = Nothing
                    Else
                        GoTo Nextstep
                    End If
                Else
                    mdtLookupPriceValue = Nothing
                End If
            End If


            mdtLookupPriceValue = New DataSet

            mdtLookupPriceValue.Tables.Clear()


            ' The grid setup below addresses columns 0 to 4 by position, so reordering these
            ' Columns.Add calls changes which columns end up hidden or read-only.
            mdtLookupPriceValue.Tables.Add(ResourceCommon.GetText(2416156, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416198, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(ResourceCommon.GetText(2416206, GlobalVariable.gcon)).Columns(ResourceCommon.GetText(2416248, GlobalVariable.gcon)).Unique = True

            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416256, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416278, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416298, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416334, GlobalVariable.gcon))
            ' Columns added with GetType(Double) hold numeric values; those added without a type
            ' default to String.
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416374, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416388, GlobalVariable.gcon))
            ' DefaultValue applies only to rows created later in this table, not to rows already
            ' present.
            mdtLookupPriceValue.Tables(0).Columns(ResourceCommon.GetText(2416420, GlobalVariable.gcon)).DefaultValue = GlobalVariable.gstrdefaultCurrencyCode
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416452, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416466, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416498, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416512, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416544, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416558, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416590, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416604, GlobalVariable.gcon))
' Both paths join here, with mdtLookupPriceValue holding either the loaded rows or the empty
' schema.
Nextstep:
            ' The view is created from a DataViewManager over the whole DataSet for the named
            ' table; binding it to the grid is what the positional column calls below act on.
            Dim _dvmItemToCurr As DataViewManager = New DataViewManager(mdtLookupPriceValue)

            mdvLookupPriceValue = _dvmItemToCurr.CreateDataView( _
                                            mdtLookupPriceValue.Tables(ResourceCommon.GetText(2416636, GlobalVariable.gcon)))

            Me.GridCtrlItemPrice.DataSource = mdvLookupPriceValue
            ' Column 0 is hidden and kept out of the customization form, so users cannot show it.
            ' Columns 1 to 4 are made read-only and given captions from resource text, which the
            ' saved layout or the labels may replace afterwards.
            Me.GridViewitemUOMPrice.Columns(0).Visible = False
            Me.GridViewitemUOMPrice.Columns(0).OptionsColumn.ShowInCustomizationForm = False
            Me.GridViewitemUOMPrice.Columns(1).OptionsColumn.AllowEdit = False
            Me.GridViewitemUOMPrice.Columns(1).Caption = ResourceCommon.GetText(2416678, GlobalVariable.gcon)
            Me.GridViewitemUOMPrice.Columns(2).OptionsColumn.AllowEdit = False
            Me.GridViewitemUOMPrice.Columns(2).Caption = ResourceCommon.GetText(2416700, GlobalVariable.gcon)
            Me.GridViewitemUOMPrice.Columns(3).OptionsColumn.AllowEdit = False
            Me.GridViewitemUOMPrice.Columns(3).Caption = ResourceCommon.GetText(2416720, GlobalVariable.gcon)

            Me.GridViewitemUOMPrice.Columns(4).OptionsColumn.AllowEdit = False
            Me.GridViewitemUOMPrice.Columns(4).Caption = ResourceCommon.GetText(2416756, GlobalVariable.gcon)


            ' Restores the user's saved layout for this table name and company. It runs before
            ' PopulateColumnCaption, so label captions set there win over any caption restored
            ' here.
            GlobalVariable.LoadGridColumnSetting(Me.GridViewitemUOMPrice, mstr_TableName, User.UserID, GlobalVariable.gintCompanyID)

            ' Header wrapping is set on every column after the saved layout loads.
            For Each mColumnStyle In GridViewitemUOMPrice.Columns
                mColumnStyle.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            Next
            PopulateColumnCaption()
            ' Marks every row Unchanged, so the Modified checks in SaveItemPrice and FormClosing
            ' see only edits made after loading.
            mdtLookupPriceValue.Tables(ResourceCommon.GetText(2416796, GlobalVariable.gcon)).AcceptChanges()
        ElseIf TableName = ResourceCommon.GetText(2416838, GlobalVariable.gcon) Then
            ' Mirrors the first branch for the other table name, with its own schema. The same
            ' positional setup, layout load, captions and AcceptChanges follow.
            If mdtLookupPriceValue IsNot Nothing Then
                If mdtLookupPriceValue.Tables.Contains(ResourceCommon.GetText(2416856, GlobalVariable.gcon)) Then
                    If mdtLookupPriceValue.Tables(ResourceCommon.GetText(2416896, GlobalVariable.gcon)).Rows.Count = 0 Then
                        mdtLookupPriceValue = Nothing
                    Else
                        GoTo Nextstep2
                    End If
                Else
                    mdtLookupPriceValue = Nothing
                End If
            End If

            mdtLookupPriceValue = New DataSet

            mdtLookupPriceValue.Tables.Clear()

            mdtLookupPriceValue.Tables.Add(ResourceCommon.GetText(2416936, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2416976, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(ResourceCommon.GetText(2416984, GlobalVariable.gcon)).Columns(ResourceCommon.GetText(2417024, GlobalVariable.gcon)).Unique = True

            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417032, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417054, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417090, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417130, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417144, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417176, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417190, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417222, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417236, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417268, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417282, GlobalVariable.gcon))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417314, GlobalVariable.gcon), GetType(Double))
            mdtLookupPriceValue.Tables(0).Columns.Add(ResourceCommon.GetText(2417330, GlobalVariable.gcon))
Nextstep2:
            Dim _dvmItemToCurr As DataViewManager = New DataViewManager(mdtLookupPriceValue)
            mdvLookupPriceValue = _dvmItemToCurr.CreateDataView(mdtLookupPriceValue.Tables(ResourceCommon.GetText(2417364, GlobalVariable.gcon)))

            Me.GridCtrlItemPrice.DataSource = mdvLookupPriceValue
            Me.GridViewitemUOMPrice.Columns(0).Visible = False
            Me.GridViewitemUOMPrice.Columns(0).OptionsColumn.ShowInCustomizationForm = False
            Me.GridViewitemUOMPrice.Columns(1).OptionsColumn.AllowEdit = False
            Me.GridViewitemUOMPrice.Columns(1).Caption = ResourceCommon.GetText(2417404, GlobalVariable.gcon)
            Me.GridViewitemUOMPrice.Columns(2).OptionsColumn.AllowEdit = False
            Me.GridViewitemUOMPrice.Columns(2).Caption = ResourceCommon.GetText(2417426, GlobalVariable.gcon)
            Me.GridViewitemUOMPrice.Columns(3).OptionsColumn.AllowEdit = False
            Me.GridViewitemUOMPrice.Columns(3).Caption = ResourceCommon.GetText(2417446, GlobalVariable.gcon)

            Me.GridViewitemUOMPrice.Columns(4).OptionsColumn.AllowEdit = False
            Me.GridViewitemUOMPrice.Columns(4).Caption = ResourceCommon.GetText(2417482, GlobalVariable.gcon)

            GlobalVariable.LoadGridColumnSetting(Me.GridViewitemUOMPrice, mstr_TableName, User.UserID, GlobalVariable.gintCompanyID)

            For Each mColumnStyle In GridViewitemUOMPrice.Columns
                mColumnStyle.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            Next

            PopulateColumnCaption()
            mdtLookupPriceValue.Tables(ResourceCommon.GetText(2417522, GlobalVariable.gcon)).AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Loads a label row for the current table name. For each label column whose name matches a
    ''' known name, a non-blank value in row 0 becomes the caption of the corresponding grid column.
    ''' The method ends with SetLookAndFeel.
    ''' </summary>
    Private Sub PopulateColumnCaption()
        Dim mdcGetColumns As System.Data.DataColumn

        If mstr_TableName = ResourceCommon.GetText(2417562, GlobalVariable.gcon) Then
            mdtLabelValue = Common.LookupLabel(GlobalVariable.gcon, GlobalVariable.gintCompanyID, ResourceCommon.GetText(2417582, GlobalVariable.gcon))
        ElseIf mstr_TableName = ResourceCommon.GetText(2417602, GlobalVariable.gcon) Then
            mdtLabelValue = Common.LookupLabel(GlobalVariable.gcon, GlobalVariable.gintCompanyID, ResourceCommon.GetText(2417620, GlobalVariable.gcon))
        End If

        ' With no label table or no label rows, captions keep what the positional setup and the
        ' saved layout gave them. Example: a value of three spaces trims to empty and is skipped,
        ' while a value such as Special replaces the caption.
        If (mdtLabelValue.Tables.Count > 0) AndAlso (mdtLabelValue.Tables(0).Rows.Count > 0) Then
            If mstr_TableName = ResourceCommon.GetText(2417638, GlobalVariable.gcon) Then
                ' Only the first label row is read. Because the loop walks the label table's
                ' columns, a known name that is not a column there never matches and its grid
                ' caption is left alone.
                For Each mdcGetColumns In mdtLabelValue.Tables(0).Columns
                    If mdcGetColumns.ColumnName = ResourceCommon.GetText(2417658, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            ' The untrimmed value becomes the caption; trimming is used only for
                            ' the blank test, so a value with surrounding spaces keeps them.
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2417684, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    ElseIf mdcGetColumns.ColumnName = ResourceCommon.GetText(2417698, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2417742, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    ElseIf mdcGetColumns.ColumnName = ResourceCommon.GetText(2417774, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2417800, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    ElseIf mdcGetColumns.ColumnName = ResourceCommon.GetText(2417814, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2417858, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    ElseIf mdcGetColumns.ColumnName = ResourceCommon.GetText(2417890, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2417916, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    ElseIf mdcGetColumns.ColumnName = ResourceCommon.GetText(2417930, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2417974, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    ElseIf mdcGetColumns.ColumnName = ResourceCommon.GetText(2418006, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418032, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    ElseIf mdcGetColumns.ColumnName = ResourceCommon.GetText(2418046, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418090, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    ElseIf mdcGetColumns.ColumnName = ResourceCommon.GetText(2418122, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418148, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    ElseIf mdcGetColumns.ColumnName = ResourceCommon.GetText(2418162, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418206, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdcGetColumns.ColumnName).ToString
                        End If

                    End If
                Next
            ElseIf mstr_TableName = ResourceCommon.GetText(2418238, GlobalVariable.gcon) Then
                ' The second table name follows the same pattern, with its own pairs of label and
                ' grid column names.
                For Each mdclumns As System.Data.DataColumn In mdtLabelValue.Tables(0).Columns
                    If mdclumns.ColumnName = ResourceCommon.GetText(2418256, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418282, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If

                    ElseIf mdclumns.ColumnName = ResourceCommon.GetText(2418296, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418340, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If

                    ElseIf mdclumns.ColumnName = ResourceCommon.GetText(2418372, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418398, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If


                    ElseIf mdclumns.ColumnName = ResourceCommon.GetText(2418412, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418456, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If

                    ElseIf mdclumns.ColumnName = ResourceCommon.GetText(2418488, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418514, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If

                    ElseIf mdclumns.ColumnName = ResourceCommon.GetText(2418528, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418572, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If

                    ElseIf mdclumns.ColumnName = ResourceCommon.GetText(2418604, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418630, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If


                    ElseIf mdclumns.ColumnName = ResourceCommon.GetText(2418644, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418688, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If


                    ElseIf mdclumns.ColumnName = ResourceCommon.GetText(2418720, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418748, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If


                    ElseIf mdclumns.ColumnName = ResourceCommon.GetText(2418764, GlobalVariable.gcon) Then
                        If mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString.Trim <> String.Empty Then
                            GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2418810, GlobalVariable.gcon)).Caption = mdtLabelValue.Tables(0).Rows(0)(mdclumns.ColumnName).ToString
                        End If

                    End If

                Next
            End If
        End If
        ' Runs whether or not labels were found, so formats and sorting are applied in every case.
        SetLookAndFeel()
    End Sub

    ''' <summary>
    ''' Acts on the button's current text rather than its identity. The save text runs
    ''' SaveItemPrice; the close text closes through the main form's tab handler or through
    ''' Me.Close, depending on FromScreen. A FromScreen matching neither checked text, or any other
    ''' button text, does nothing.
    ''' </summary>
    Public Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If cmdClose.Text = My.Resources.String_COM_cmdSave2_Text Then
            SaveItemPrice()
        ElseIf cmdClose.Text = My.Resources.String_COM_cmdClose2_Text Then
            If Me.FromScreen = ResourceCommon.GetText(2418844, GlobalVariable.gcon) Then
                ' Passes this form as sender to the main form's tab close handler instead of
                ' closing it directly.
                GlobalVariable.eStock.XtraTabControlMain_CloseButtonClick(Me, e)
            ElseIf Me.FromScreen = ResourceCommon.GetText(2418866, GlobalVariable.gcon) Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the column-name dialog modally for this grid's view and table name, with five fixed
    ''' label names and the label DataSet loaded in PopulateColumnCaption. The dialog is disposed as
    ''' soon as ShowDialog returns.
    ''' </summary>
    Private Sub cmdChgColName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChgColName.Click
        Dim mfrm As XtraFrmChangeGridName
        Dim mArlFixedLabelName As ArrayList

        mfrm = New XtraFrmChangeGridName
        mArlFixedLabelName = New ArrayList

        ' These five names go to the dialog as FixedLabelName; how they are used there is up to
        ' the dialog.
        mArlFixedLabelName.Add(ResourceCommon.GetText(2418892, GlobalVariable.gcon))
        mArlFixedLabelName.Add(ResourceCommon.GetText(2418900, GlobalVariable.gcon))
        mArlFixedLabelName.Add(ResourceCommon.GetText(2418922, GlobalVariable.gcon))
        mArlFixedLabelName.Add(ResourceCommon.GetText(2418942, GlobalVariable.gcon))
        mArlFixedLabelName.Add(ResourceCommon.GetText(2418978, GlobalVariable.gcon))

        mfrm.TableName = mstr_TableName
        mfrm.ModifiedGrid = Me.GridViewitemUOMPrice
        mfrm.FixedLabelName = mArlFixedLabelName
        mfrm.LabelTable = mdtLabelValue
        mfrm.StartPosition = FormStartPosition.CenterScreen
        mfrm.ShowDialog()
        mfrm.Dispose()
    End Sub

    ''' <summary>
    ''' Copies each Modified row into a new clsItemPrice.ItemPriceTable and adds it with
    ''' AddUpdateRow, then calls Update once for the purchase or selling table and reports the
    ''' result. When no row is Modified, nothing happens.
    ''' </summary>
    Private Sub SaveItemPrice()
        Dim mstr_Result As String
        Dim rowPriceTable As clsItemPrice.ItemPriceTable
        Dim rowChanged As DataRow

        ' Each GetChanges call returns a new copy of the changed rows, so the loops below read
        ' copies holding the edited values, not the grid's own rows.
        If mdtLookupPriceValue.Tables(0).GetChanges(DataRowState.Modified) IsNot Nothing Then
            If mdtLookupPriceValue.Tables(0).GetChanges(DataRowState.Modified).Rows.Count > 0 Then
                ' The first table name fills cost slots 1 to 5 and their currency codes; the
                ' second branch fills slots 6 to 10.
                If mstr_TableName = ResourceCommon.GetText(2419018, GlobalVariable.gcon) Then
                    For Each rowChanged In mdtLookupPriceValue.Tables(0).GetChanges(DataRowState.Modified).Rows
                        rowPriceTable = New clsItemPrice.ItemPriceTable()
                        ' The key is parsed with Integer.Parse, so the key column must hold an
                        ' integer. Example: "17" gives Idx 17.
                        rowPriceTable.Idx = Integer.Parse(rowChanged(ResourceCommon.GetText(2419038, GlobalVariable.gcon)).ToString)

                        ' Blank cells are skipped, leaving the field as the new ItemPriceTable set
                        ' it; a DBNull cell's ToString is empty, so cleared cells count as blank
                        ' too. Example: 12.5 becomes dblCost1 = 12.5 through CDbl, which uses the
                        ' current culture.
                        If Not rowChanged(ResourceCommon.GetText(2419046, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost1 = CDbl(rowChanged(ResourceCommon.GetText(2419060, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419074, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost1 = rowChanged(ResourceCommon.GetText(2419106, GlobalVariable.gcon)).ToString
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419138, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost2 = CDbl(rowChanged(ResourceCommon.GetText(2419152, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419166, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost2 = rowChanged(ResourceCommon.GetText(2419198, GlobalVariable.gcon)).ToString
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419230, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost3 = CDbl(rowChanged(ResourceCommon.GetText(2419244, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419258, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost3 = rowChanged(ResourceCommon.GetText(2419290, GlobalVariable.gcon)).ToString
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419322, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost4 = CDbl(rowChanged(ResourceCommon.GetText(2419336, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419350, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost4 = rowChanged(ResourceCommon.GetText(2419382, GlobalVariable.gcon)).ToString
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419414, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost5 = CDbl(rowChanged(ResourceCommon.GetText(2419428, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419442, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost5 = rowChanged(ResourceCommon.GetText(2419474, GlobalVariable.gcon)).ToString
                        End If
                        ' The company comes from the session global rather than from the row.
                        rowPriceTable.intCompanyID = GlobalVariable.gintCompanyID
                        'check บริษัท
                        _clsItemPrice.AddUpdateRow(rowPriceTable)
                    Next
                ElseIf mstr_TableName = ResourceCommon.GetText(2419506, GlobalVariable.gcon) Then
                    For Each rowChanged In mdtLookupPriceValue.Tables(0).GetChanges(DataRowState.Modified).Rows
                        rowPriceTable = New clsItemPrice.ItemPriceTable()
                        rowPriceTable.Idx = Integer.Parse(rowChanged(ResourceCommon.GetText(2419524, GlobalVariable.gcon)).ToString)

                        If Not rowChanged(ResourceCommon.GetText(2419532, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost6 = CDbl(rowChanged(ResourceCommon.GetText(2419546, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419560, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost6 = rowChanged(ResourceCommon.GetText(2419592, GlobalVariable.gcon)).ToString
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419624, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost7 = CDbl(rowChanged(ResourceCommon.GetText(2419638, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419652, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost7 = rowChanged(ResourceCommon.GetText(2419684, GlobalVariable.gcon)).ToString
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419716, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost8 = CDbl(rowChanged(ResourceCommon.GetText(2419730, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419744, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost8 = rowChanged(ResourceCommon.GetText(2419776, GlobalVariable.gcon)).ToString
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419808, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost9 = CDbl(rowChanged(ResourceCommon.GetText(2419822, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419836, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost9 = rowChanged(ResourceCommon.GetText(2419868, GlobalVariable.gcon)).ToString
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419900, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.dblCost10 = CDbl(rowChanged(ResourceCommon.GetText(2419916, GlobalVariable.gcon)).ToString)
                        End If
                        If Not rowChanged(ResourceCommon.GetText(2419932, GlobalVariable.gcon)).ToString = String.Empty Then
                            rowPriceTable.strCurrCost10 = rowChanged(ResourceCommon.GetText(2419966, GlobalVariable.gcon)).ToString
                        End If
                        ' As in the first branch, the company is taken from the session global
                        ' before the row is added.
                        rowPriceTable.intCompanyID = GlobalVariable.gintCompanyID
                        _clsItemPrice.AddUpdateRow(rowPriceTable)
                    Next
                End If

                ' Preset result used when the table name matches neither Update branch; it is then
                ' compared below like any other result.
                mstr_Result = ResourceCommon.GetText(2420000, GlobalVariable.gcon)
                If mstr_TableName = ResourceCommon.GetText(2420008, GlobalVariable.gcon) Then
                    mstr_Result = _clsItemPrice.Update(clsItemPrice.PriceTable.Purchase)
                ElseIf mstr_TableName = ResourceCommon.GetText(2420028, GlobalVariable.gcon) Then
                    mstr_Result = _clsItemPrice.Update(clsItemPrice.PriceTable.Selling)
                End If

                ' Three outcomes by result text: one shows the failure message, a second returns
                ' with no message, and anything else counts as success. Both early exits skip
                ' AcceptChanges, so the rows stay Modified and a later close prompts again.
                If mstr_Result = ResourceCommon.GetText(2420046, GlobalVariable.gcon) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                               My.Resources.Msg_COM_SAVE_FAILED, _
                                                               My.Resources.Msg_Title_ERR, _
                                                               MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf mstr_Result = ResourceCommon.GetText(2420054, GlobalVariable.gcon) Then
                    Exit Sub
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                               My.Resources.Msg_COM_SAVE_OK, _
                                                               My.Resources.Msg_Title_INFO, _
                                                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Clears the Modified state, so FormClosing and later saves see no pending
                    ' edits.
                    mdtLookupPriceValue.Tables(0).AcceptChanges()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Uses the same text-driven dispatch as cmdClose_Click, except that any FromScreen other than
    ''' the checked text closes with Me.Close instead of doing nothing.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If cmdSave.Text = My.Resources.String_COM_cmdSave2_Text Then
            SaveItemPrice()
        ElseIf cmdSave.Text = My.Resources.String_COM_cmdClose2_Text Then
            If Me.FromScreen = ResourceCommon.GetText(2420062, GlobalVariable.gcon) Then
                GlobalVariable.eStock.XtraTabControlMain_CloseButtonClick(Me, e)
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a committed edit in one of the ten listed fields, fills that row's companion field,
    ''' named by the edited field name plus a suffix, with the default currency code when it is
    ''' blank. Example: entering 40 where the companion is empty writes gstrdefaultCurrencyCode
    ''' there, while a companion already holding a code is left alone.
    ''' </summary>
    Private Sub GridViewitemUOMPrice_CellValueChanged(ByVal sender As System.Object, _
                                                      ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewitemUOMPrice.CellValueChanged

        If e.Column IsNot Nothing Then

            Select Case e.Column.FieldName
                Case ResourceCommon.GetText(2420084, GlobalVariable.gcon), ResourceCommon.GetText(2420098, GlobalVariable.gcon), _
                    ResourceCommon.GetText(2420112, GlobalVariable.gcon), ResourceCommon.GetText(2420126, GlobalVariable.gcon), _
                    ResourceCommon.GetText(2420140, GlobalVariable.gcon), ResourceCommon.GetText(2420154, GlobalVariable.gcon), _
                    ResourceCommon.GetText(2420168, GlobalVariable.gcon), ResourceCommon.GetText(2420182, GlobalVariable.gcon), _
                    ResourceCommon.GetText(2420196, GlobalVariable.gcon), ResourceCommon.GetText(2420210, GlobalVariable.gcon)
                    ' The auto-filter row is excluded because filter entries also raise this event
                    ' and that row has no DataRow to write into.
                    If e.RowHandle <> DevExpress.XtraGrid.GridControl.AutoFilterRowHandle AndAlso GridViewitemUOMPrice.GetRowCellValue(e.RowHandle, e.Column.FieldName & ResourceCommon.GetText(2420226, GlobalVariable.gcon)).ToString.Trim = String.Empty Then
                        ' Writing through the DataRow marks the row Modified, so SaveItemPrice
                        ' picks up the currency together with the edited value.
                        DirectCast(GridViewitemUOMPrice.GetDataRow(e.RowHandle), DataRow)(e.Column.FieldName & ResourceCommon.GetText(2420248, GlobalVariable.gcon)) = GlobalVariable.gstrdefaultCurrencyCode
                    End If
                Case Else
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Checks the editor value in the ten listed fields as it changes. A non-numeric value or one
    ''' below zero shows an error, clears the cell to DBNull and sends a keystroke text; zero and
    ''' positive numbers pass. Example: "-2" gets the positive-number message and "abc" the numeric
    ''' one. An empty value is not numeric, so deleting every digit also shows the message.
    ''' </summary>
    Private Sub GridViewitemUOMPrice_CellValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewitemUOMPrice.CellValueChanging
        If e.Column IsNot Nothing Then

            Select Case e.Column.FieldName
                Case ResourceCommon.GetText(2420270, GlobalVariable.gcon), ResourceCommon.GetText(2420284, GlobalVariable.gcon), _
                    ResourceCommon.GetText(2420298, GlobalVariable.gcon), ResourceCommon.GetText(2420312, GlobalVariable.gcon), _
                    ResourceCommon.GetText(2420326, GlobalVariable.gcon), ResourceCommon.GetText(2420340, GlobalVariable.gcon), _
                        ResourceCommon.GetText(2420354, GlobalVariable.gcon), ResourceCommon.GetText(2420368, GlobalVariable.gcon), _
                        ResourceCommon.GetText(2420382, GlobalVariable.gcon), ResourceCommon.GetText(2420396, GlobalVariable.gcon)
                    If IsNumeric(e.Value) Then
                        If CDbl(e.Value) < 0 Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, _
                                                                    My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GridViewitemUOMPrice.SetRowCellValue(e.RowHandle, e.Column, DBNull.Value)
                            ' Sends the keystroke text looked up here once the cell is cleared;
                            ' the focus handlers below use the same mechanism.
                            System.Windows.Forms.SendKeys.Send(ResourceCommon.GetText(2420412, GlobalVariable.gcon))
                        End If
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_COM_MUST_NUMERIC, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Error)
                        GridViewitemUOMPrice.SetRowCellValue(e.RowHandle, e.Column, DBNull.Value)
                        System.Windows.Forms.SendKeys.Send(ResourceCommon.GetText(2420424, GlobalVariable.gcon))
                    End If
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sends a keystroke text whenever a column gains focus; when the focused column is Nothing,
    ''' nothing is sent.
    ''' </summary>
    Private Sub GridViewitemUOMPrice_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridViewitemUOMPrice.FocusedColumnChanged
        If Not e.FocusedColumn Is Nothing Then
            System.Windows.Forms.SendKeys.Send(ResourceCommon.GetText(2420436, GlobalVariable.gcon))
        End If
    End Sub

    ''' <summary>
    ''' The test admits every data row handle and any negative handle, such as the auto-filter row.
    ''' Example: with RowCount 10, handles 0 to 9 and all negative handles send the keystroke.
    ''' </summary>
    Private Sub GridViewitemUOMPrice_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewitemUOMPrice.FocusedRowChanged
        If e.FocusedRowHandle <= GridViewitemUOMPrice.RowCount - 1 Then
            System.Windows.Forms.SendKeys.Send(ResourceCommon.GetText(2420448, GlobalVariable.gcon))
        End If

    End Sub

    ''' <summary>
    ''' Form.Shown fires on the first display. This handler applies access rights for this table,
    ''' user and company to the grid, then sets a count summary with a display format from resource
    ''' text and turns on the footer so the summary is visible. The two column names are looked up
    ''' separately.
    ''' </summary>
    Private Sub XtraFrmProductPrice_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        GlobalVariable.ApplyGridAccessRight(Me.GridViewitemUOMPrice, mstr_TableName, User.UserID, GlobalVariable.gintCompanyID)


        Me.GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2420460, GlobalVariable.gcon)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        Me.GridViewitemUOMPrice.Columns(ResourceCommon.GetText(2420482, GlobalVariable.gcon)).SummaryItem.DisplayFormat = ResourceCommon.GetText(2420504, GlobalVariable.gcon)
        Me.GridViewitemUOMPrice.OptionsView.ShowFooter = True

    End Sub

End Class
