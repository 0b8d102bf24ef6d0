' Lets the user build stock filter conditions in a modal window and returns them in an
' AdvancedSearchResult. PerformAdvancedSearch opens the form in SHOWMODE, using the caller's
' result or a new one. Load then restores saved layouts, fills oDS with the searchable-field rows,
' copies earlier filter values into them and loads the lookup lists that the grid's cell editors
' use. The item, location and serial-number pickers write their filter and display text into the
' result as soon as they finish. Accept checks the grid rows, joins them into the stock filter
' text, sets m_SearchOK and closes; Cancel clears m_SearchOK. Closing saves the grid and layout
' control layouts per user and company.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmAdvancedSearch
    Private DataSource As DataSet = New DataSet
    ''' <summary>
    ''' Filter rows the grid edits and Accept reads. SetDataSet fills this in SHOWMODE; in
    ''' INSERTMODE it must already hold a table through AdditionalDataSet, because Load, FormClosing
    ''' and Accept all use it without a null check.
    ''' </summary>
    Private oDS As DataSet
    ''' <summary>
    ''' Transaction types from GetSRTxnType. BuildComboBoxRepository reads its first table, so
    ''' GetSRTxnType must run first.
    ''' </summary>
    Private oSRtxntype As DataSet
    Private m_TableMode As String
    ''' <summary>
    ''' Editors created once per form. Load registers every one of them with gcAdvancedInfo, and
    ''' CustomRowCellEdit assigns the date, check and combo editors to value cells row by row.
    ''' </summary>
    Private oRepositoryDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private oRepositoryCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private oRepositoryNumericEdit As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    ''' <summary>
    ''' One combo per list-type field. Each is filled once, by FillLookup or by the Build methods,
    ''' and then shared by every row that CustomRowCellEdit maps to it.
    ''' </summary>
    Private oRepositoryComboBoxSRTxnType As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private oRepositoryComboBoxCurrency As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private oRepositoryComboBoxGenBudget As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private oRepositoryComboBoxGenSource As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private oRepositoryComboBoxINField1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private oRepositoryComboBoxINField2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private oRepositoryComboBoxInvLocation As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private oRepositoryComboBoxINField6 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Set once a list has been loaded, even if the load returned no items, so FillLookup and
    ''' CellValueChanging never fetch the same list twice.
    ''' </summary>
    Private boolComboBoxGenBudgetLoaded As Boolean = False
    Private boolComboBoxGenSourceLoaded As Boolean = False
    Private boolComboBoxInvLocationLoaded As Boolean = False
    Private boolComboBoxINField2Loaded As Boolean = False
    Private boolComboBoxINField1Loaded As Boolean = False
    Private boolComboBoxINField6Loaded As Boolean = False

    Private LocalizeText As LocalizeText = New LocalizeText()
    ''' <summary>
    ''' Starts empty and is replaced by GetCurrency during Load, before
    ''' BuildComboBoxRepositoryCurrency reads its first table.
    ''' </summary>
    Private dsCurrency As DataSet = New DataSet
    ''' <summary>
    ''' The object PerformAdvancedSearch returns. The pickers and Accept write into it, and Load
    ''' reads it to restore earlier choices.
    ''' </summary>
    Public m_AdvancedSearchResult As AdvancedSearchResult = Nothing

    ''' <summary>
    ''' SetDataSet acts only on "SHOWMODE" (it loads oDS) and "INSERTMODE" (it keeps what
    ''' AdditionalDataSet supplied). Any other text leaves oDS as it is.
    ''' </summary>
    Public Property TableMode As String
        Get
            Return m_TableMode
        End Get
        Set(value As String)
            m_TableMode = value
        End Set
    End Property

    ''' <summary>
    ''' Supplies oDS before Load runs. In SHOWMODE, SetDataSet replaces whatever was set here with
    ''' the result of LookupINField.
    ''' </summary>
    Public Property AdditionalDataSet As DataSet
        Get
            Return oDS
        End Get
        Set(value As DataSet)
            oDS = value
        End Set
    End Property

    ''' <summary>
    ''' Clears the items first so that a repeated call does not list a type twice. It then adds one
    ''' item per row, taken from the Description column of the first table.
    ''' </summary>
    Private Sub BuildComboBoxRepository()
        oRepositoryComboBoxSRTxnType.Items.Clear()
        For Each oRow As DataRow In oSRtxntype.Tables(0).Rows
            oRepositoryComboBoxSRTxnType.Items.Add(oRow(C_Str_name).ToString)
        Next
    End Sub

    ''' <summary>
    ''' When no table comes back, the code adds a table and its columns so that later code reading
    ''' Tables(0) has a table to work with. The C_Str_OH column is removed from the table that comes back.
    ''' </summary>
    Private Sub GetSRTxnType()
        oSRtxntype = Common.LookupSRTxnType(oAppServer, gc_Company, False, "")
        If oSRtxntype.Tables.Count > 0 Then
            oSRtxntype.Tables(0).Columns.Remove(C_Str_OH)
        Else
            oSRtxntype.Tables.Add(c_STR_oSrTxnTyp)
            ' C_Str_cstatus and C_Str_name are both "Description", so the fallback table has the
            ' column BuildComboBoxRepository reads. With no rows, the transaction-type list simply
            ' stays empty.
            oSRtxntype.Tables(0).Columns.Add(C_Str_cstatus)
            oSRtxntype.Tables(0).Columns.Add(C_STR_iSRType)
        End If
    End Sub

    ''' <summary>
    ''' Same fallback as GetSRTxnType. If the lookup returns no tables, an empty tblCurrency with ID
    ''' and Code columns is added, and the currency list shows nothing.
    ''' </summary>
    Private Sub GetCurrency()
        dsCurrency = Common.LookupCurrency(oAppServer)
        If dsCurrency.Tables.Count = 0 Then
            dsCurrency.Tables.Add(c_STR_oCurr)
            dsCurrency.Tables(0).Columns.Add(C_STR_ISORID)
            dsCurrency.Tables(0).Columns.Add(C_STR_cISOCurrCode)
        End If
    End Sub

    ''' <summary>
    ''' Lists each currency by its Code column. Rows keep their lookup order, and the list is
    ''' cleared first so a repeated call adds no duplicates.
    ''' </summary>
    Private Sub BuildComboBoxRepositoryCurrency()
        oRepositoryComboBoxCurrency.Items.Clear()

        For Each oRow As DataRow In dsCurrency.Tables(0).Rows
            oRepositoryComboBoxCurrency.Items.Add(oRow(C_STR_cISOCurrCode).ToString)
        Next

    End Sub

    ''' <summary>
    ''' Blocks until the window closes. When a result is passed in, that same object is filled in
    ''' place and returned, so its earlier filters reappear on screen; the caller tells Accept from
    ''' Cancel by m_SearchOK.
    ''' </summary>
    Public Shared Function PerformAdvancedSearch(Optional SearchResult As AdvancedSearchResult = Nothing) As AdvancedSearchResult
        Dim _form As XtraFrmAdvancedSearch = New XtraFrmAdvancedSearch()
        _form.TableMode = "SHOWMODE"
        _form.StartPosition = FormStartPosition.CenterScreen
        If SearchResult IsNot Nothing Then
            _form.m_AdvancedSearchResult = SearchResult
        Else
            _form.m_AdvancedSearchResult = New AdvancedSearchResult
        End If

        ' The size is fixed at 800 by 600 before showing, and the saved layout only arranges items
        ' inside that size.
        _form.Size = g_fmAdvancedSearchDailog_Size

        _form.ShowDialog()
        Return _form.m_AdvancedSearchResult
    End Function

    Private Sub sbCustomization_Click(sender As Object, e As EventArgs) Handles sbCustomization.Click
        ' Lets the user move and hide layout items. FormClosed saves the arrangement, and Load
        ' restores it next time.
        LayoutControl1.ShowCustomizationForm()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Only the grid result is marked as not accepted. Item, location and serial filters that
        ' the pickers already wrote stay in the result. FormClosing can still ask about unsaved
        ' grid edits, and answering Yes there runs Accept, which sets m_SearchOK back to True.
        m_AdvancedSearchResult.m_SearchOK = False
        Me.Close()
    End Sub

    Private Sub XtraFrmAdvancedSearch_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dim GridViewAdvancedSearchCopy As DevExpress.XtraGrid.Views.Grid.GridView
        ' The grid column layout is saved only when the grid shows rows. The layout control layout
        ' below is saved on every close.
        If GridViewAdvancedSearch.RowCount > 0 Then
            GridViewAdvancedSearchCopy = Me.GridViewAdvancedSearch
            SaveGridColumnLayout(GridViewAdvancedSearchCopy, GRID_ADVANCED_SEARCH, oLoginUser.UserID, gc_Company)
            Me.GridViewAdvancedSearch = GridViewAdvancedSearchCopy
        End If

        SaveLayoutControlLayout(LayoutControl1, ADVANCED_SEARCH, oLoginUser.UserID, gc_Company)

    End Sub

    Private Sub XtraFrmAdvancedSearch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Applies only to closes with reason UserClosing. Accept calls AcceptChanges before its
        ' own Close, so on that path oDS shows no changes and no question is asked.
        If e.CloseReason = CloseReason.UserClosing Then
            If oDS.HasChanges() Then
                ' The default button is the second one (No), so pressing Enter closes the window
                ' and drops the edits without building a filter.
                Dim Mesg As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button2)
                If Mesg = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel keeps the window open. Yes builds the filter through Accept. No
                    ' closes without touching m_SearchOK.
                    e.Cancel = True
                ElseIf Mesg = Windows.Forms.DialogResult.Yes Then
                    cmdAccept_Click(Me, Nothing)
                End If
            End If
        End If
    End Sub

    Private Sub XtraFrmAdvancedSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        ' Tooltips for the customization button are swapped for resource text only when the
        ' language setting is not "en".
        If My.Settings.language <> "en" Then
            sbCustomization.ToolTip = My.Resources.String_COM_cmdShowCustForm1_ToolTip
            sbCustomization.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkinGridView(Me.GridViewAdvancedSearch, Me.gcAdvancedInfo, False, False)

        Dim IsValidate As Boolean
        ' True only when a saved layout file exists for this user and company. That result chooses
        ' the localization mode and decides whether the padding flag stays set.
        IsValidate = LoadLayoutControlLayout(LayoutControl1, ADVANCED_SEARCH, oLoginUser.UserID, gc_Company)
        ' The padding upgrade runs once and sets its flag. When there was no saved layout, the
        ' flag is cleared again below, so the upgrade runs again on every load until a layout has
        ' been saved.
        If Not My.Settings.UpgFrmAdvancedSearchPad Then
            clsUpgradePadding.UpgradePad(LayoutControl1, FmxPaddingDefault)
            My.Settings.UpgFrmAdvancedSearchPad = True
        End If
        If IsValidate = True Then
            Dim oClsChronosLocalization As clsChronosLocalization
            ' With a restored layout, the localizer is told so through its second argument.
            ' Without one it gets False.
            oClsChronosLocalization = New clsChronosLocalization(Me, True)
            oClsChronosLocalization.Localize()
        Else
            If My.Settings.UpgFrmAdvancedSearchPad Then
                My.Settings.UpgFrmAdvancedSearchPad = False
            End If

            Dim oClsChronosLocalization As clsChronosLocalization
            oClsChronosLocalization = New clsChronosLocalization(Me, False)
            oClsChronosLocalization.Localize()
        End If

        ' Order matters. SetDataSet must fill and bind oDS before the grid layout is applied and
        ' before LoadAdvancedSearchResultToScreen writes earlier values into oDS.Tables(0).
        SetDataSet()
        LoadGridColumnLayout(GridViewAdvancedSearch, GRID_ADVANCED_SEARCH, oLoginUser.UserID, gc_Company)
        Me.LoadAdvancedSearchResultToScreen(m_AdvancedSearchResult)

        ' The lookups come after the grid is bound. Each Build step needs its Get step first,
        ' because it reads that dataset's first table.
        GetSRTxnType()
        BuildComboBoxRepository()
        GetCurrency()
        BuildComboBoxRepositoryCurrency()
        FillLookup()

        SetDateTimeMask(oRepositoryDateEdit)

        ' Registering with the grid control lets CustomRowCellEdit hand these shared editors to
        ' individual cells.
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryDateEdit)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryCheckEdit)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryNumericEdit)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryComboBoxSRTxnType)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryComboBoxCurrency)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryComboBoxGenSource)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryComboBoxGenBudget)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryComboBoxINField1)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryComboBoxINField2)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryComboBoxInvLocation)
        Me.gcAdvancedInfo.RepositoryItems.Add(Me.oRepositoryComboBoxINField6)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills each lookup-backed combo when it is still empty and not yet flagged, then sets its
    ''' flag. Calling it again does nothing.
    ''' </summary>
    Protected Sub FillLookup()
        If Me.oRepositoryComboBoxGenBudget.Items.Count = 0 AndAlso Not Me.boolComboBoxGenBudgetLoaded Then
            LookupListFiller().GetDataForLookup(C_Str_GenBudget, Me.oRepositoryComboBoxGenBudget)
            Me.boolComboBoxGenBudgetLoaded = True
        End If

        If Me.oRepositoryComboBoxGenSource.Items.Count = 0 AndAlso Not Me.boolComboBoxGenSourceLoaded Then
            LookupListFiller().GetDataForLookup(C_Str_GenSource, Me.oRepositoryComboBoxGenSource)
            Me.boolComboBoxGenSourceLoaded = True
        End If

        If Me.oRepositoryComboBoxInvLocation.Items.Count = 0 AndAlso Not Me.boolComboBoxInvLocationLoaded Then
            LookupListFiller().GetDataForLookup(c_Str_InvLoc, Me.oRepositoryComboBoxInvLocation)
            Me.boolComboBoxInvLocationLoaded = True
        End If

        If Me.oRepositoryComboBoxINField1.Items.Count = 0 AndAlso Not Me.boolComboBoxINField1Loaded Then
            LookupListFiller().GetDataForLookup(C_Str_INField1, Me.oRepositoryComboBoxINField1)
            Me.boolComboBoxINField1Loaded = True
        End If

        If Me.oRepositoryComboBoxINField2.Items.Count = 0 AndAlso Not Me.boolComboBoxINField2Loaded Then
            LookupListFiller().GetDataForLookup(C_Str_INField2, Me.oRepositoryComboBoxINField2)
            Me.boolComboBoxINField2Loaded = True
        End If

        If Me.oRepositoryComboBoxINField6.Items.Count = 0 AndAlso Not Me.boolComboBoxINField6Loaded Then
            LookupListFiller().GetDataForLookup(C_Str_INField6, Me.oRepositoryComboBoxINField6)
            Me.boolComboBoxINField6Loaded = True
        End If

    End Sub

    ''' <summary>
    ''' The parameter has the same name as the field, so this body works only on the object passed
    ''' in, which Load passes as the field itself.
    ''' </summary>
    Private Sub LoadAdvancedSearchResultToScreen(ByRef m_AdvancedSearchResult As AdvancedSearchResult)
        If m_AdvancedSearchResult IsNot Nothing Then
            ' NOTE ระบบจะคืนค่าจัดเก็บค่าเดิม
            If m_AdvancedSearchResult.m_dsStockFilter IsNot Nothing AndAlso m_AdvancedSearchResult.m_dsStockFilter.Tables.Count > 0 AndAlso m_AdvancedSearchResult.m_dsStockFilter.Tables(0).Rows.Count > 0 Then
                ' Restores earlier grid values by matching ColumnName. Deleted rows are skipped,
                ' only the first matching row in oDS takes the value, and names missing from oDS
                ' are dropped without notice.
                For Each drAdvanced As DataRow In m_AdvancedSearchResult.m_dsStockFilter.Tables(0).Rows
                    If drAdvanced.RowState <> DataRowState.Deleted Then
                        For Each drTemp As DataRow In oDS.Tables(0).Rows
                            If drAdvanced(C_STR_ColumnName).ToString.Equals(drTemp(C_STR_ColumnName).ToString) Then
                                drTemp(C_STR_FilterValue) = drAdvanced(C_STR_FilterValue)
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If

            ' Each text box shows the saved display text, trimmed. An empty or missing display
            ' text leaves the box as the designer set it.
            If m_AdvancedSearchResult.m_strDisplayItemCodeFilter IsNot Nothing AndAlso m_AdvancedSearchResult.m_strDisplayItemCodeFilter.ToString.Trim <> String.Empty Then
                Me.txtItemCode.Text = m_AdvancedSearchResult.m_strDisplayItemCodeFilter.ToString.Trim
            End If
            If m_AdvancedSearchResult.m_strDisplayLocationCodeFilter IsNot Nothing AndAlso m_AdvancedSearchResult.m_strDisplayLocationCodeFilter.ToString.Trim <> String.Empty Then
                Me.txtLocCode.Text = m_AdvancedSearchResult.m_strDisplayLocationCodeFilter.ToString.Trim
            End If
            If m_AdvancedSearchResult.m_strDisplaySerialNoFilter IsNot Nothing AndAlso m_AdvancedSearchResult.m_strDisplaySerialNoFilter.ToString.Trim <> String.Empty Then
                Me.txtSerialNo.Text = m_AdvancedSearchResult.m_strDisplaySerialNoFilter.ToString.Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the grid to a DataView over the CustomizeInTable table. Nothing is bound when oDS has
    ''' no tables or its first table has no rows, and the column setup below is skipped in that case
    ''' too.
    ''' </summary>
    Private Sub SetDataSet()
        If Me.TableMode = "INSERTMODE" Then
        ElseIf Me.TableMode = "SHOWMODE" Then
            oDS = Common.LookupINField(oAppServer.DBConnection, gc_Company, False, False, True)
        End If
        If oDS.Tables.Count > 0 AndAlso oDS.Tables(0).Rows.Count > 0 Then
            Dim dvManager As DataViewManager = New DataViewManager(oDS)
            Dim dataview As DataView = dvManager.CreateDataView(oDS.Tables(C_Str_StockFilter))
            gcAdvancedInfo.DataSource = dataview
            ' AllowNew is False, so the grid has no new-item row. Users can only fill in the field
            ' rows that were loaded.
            dataview.AllowNew = False
            ' Gives the filter "ColumnName IN ('CustomField1',...,'ExpDate')". Only those six
            ' fields appear, and every other row of the table stays hidden but still sits in oDS.
            dataview.RowFilter = C_STR_ColumnName & " IN (" & C_Str_SearchFieldID & ")"

            ' Best-fits the columns and applies the saved column layout. The captions and
            ' visibility set below come after it, so they take effect after the saved layout is
            ' applied.
            CalGridColumnsLayout(Me.GridViewAdvancedSearch, GRID_ADVANCED_SEARCH, oLoginUser.UserID, gc_Company)

            ' Columns are found by position, so this depends on the column order of the table
            ' LookupINField returns. Positions 0 to 3 are hidden.
            GridViewAdvancedSearch.Columns(0).Visible = False
            GridViewAdvancedSearch.Columns(1).Visible = False
            GridViewAdvancedSearch.Columns(2).Visible = False
            GridViewAdvancedSearch.Columns(3).Visible = False

            ' Position 4 is the read-only field name. Position 5 is the value column;
            ' CustomRowCellEdit finds it by this same caption (COM0049), so the two texts must
            ' match.
            GridViewAdvancedSearch.Columns(4).Caption = LocalizeText.GetLocalizeText("COM0048")
            GridViewAdvancedSearch.Columns(4).OptionsColumn.AllowEdit = False
            GridViewAdvancedSearch.Columns(5).Caption = LocalizeText.GetLocalizeText("COM0049")
            GridViewAdvancedSearch.Columns(5).AppearanceCell.BackColor = Color.LightGoldenrodYellow

            GridViewAdvancedSearch.Columns(6).Caption = LocalizeText.GetLocalizeText("COM0050")
            ' Status is read-only by name. Position 7 is hidden but sorted ascending, which sets
            ' the order the rows appear in.
            GridViewAdvancedSearch.Columns(C_STR_Status).OptionsColumn.AllowEdit = False

            GridViewAdvancedSearch.Columns(7).Visible = False
            GridViewAdvancedSearch.Columns(7).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            GridViewAdvancedSearch.Columns(C_STR_LineExt900).Visible = False
            GridViewAdvancedSearch.Columns(C_STR_LineExt150).Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Commits grid edits, keeps a copy of oDS, then rebuilds both filter strings from scratch from
    ''' every non-deleted row with a value.
    ''' </summary>
    Private Sub cmdAccept_Click(sender As Object, e As EventArgs) Handles cmdAccept.Click
        If oDS.HasChanges Then
            ' AcceptChanges marks every edit as unchanged. FormClosing then sees no changes, and
            ' the copy below carries no pending row states.
            oDS.AcceptChanges()
        End If
        ' The copy is stored before any check. If a check below fails, this copy and the partly
        ' built strings stay in the result, the window stays open, and m_SearchOK is not set.
        m_AdvancedSearchResult.m_dsStockFilter = oDS.Copy()

        m_AdvancedSearchResult.m_strStockTableFilter = New System.Text.StringBuilder
        m_AdvancedSearchResult.m_strDisplayStockTableFilter = New System.Text.StringBuilder

        For Each dr As DataRow In oDS.Tables(0).Rows
            If dr.RowState <> DataRowState.Deleted AndAlso dr(C_STR_FilterValue).ToString.Trim <> String.Empty Then
                ' " AND " goes before every condition except the first. For example, values in
                ' CustomField1 and CustomField3 give two conditions joined by one AND.
                If m_AdvancedSearchResult.m_strStockTableFilter.ToString.Trim <> String.Empty Then
                    m_AdvancedSearchResult.m_strStockTableFilter.Append(" AND ")
                    m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(" AND ")
                End If

                ' The DataType column picks both the check and the text written. Rows of any other
                ' type are skipped, and no AND is added for them.
                Select Case dr(C_STR_DataType).ToString
                    Case C_STR_String
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_LIKE)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(dr(C_STR_ColumnName).ToString)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_QUOTE)
                        ' Only the filter text doubles quotes in the value; the display text keeps
                        ' it raw. For example, O'Neil becomes O''Neil in the filter but stays
                        ' O'Neil in the display.
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(FixSqlPattern(dr(C_STR_FilterValue).ToString))
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_QUOTE_PERCENT)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_LIKE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(dr(C_STR_ColumnName).ToString)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_QUOTE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(dr(C_STR_FilterValue).ToString)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_QUOTE_PERCENT)
                    Case C_STR_DateTime
                        ' The value must parse as a date. The filter and display text both get it
                        ' in yyyy-MM-dd form, whatever format the user typed.
                        If Not IsDate(dr(C_STR_FilterValue).ToString.Trim) Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_INVALID_DATE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_LIKE)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(dr(C_STR_ColumnName).ToString)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_QUOTE)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(Format(CDate(dr(C_STR_FilterValue).ToString), g_ToServerDate))
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_QUOTE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_LIKE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(dr(C_STR_ColumnName).ToString)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_QUOTE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(Format(CDate(dr(C_STR_FilterValue).ToString), g_ToServerDate))
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_QUOTE)
                    Case C_STR_CheckBox
                        ' The check ignores case and surrounding spaces, but the value is written
                        ' exactly as stored. For example, " true " passes and is written with its
                        ' spaces.
                        If dr(C_STR_FilterValue).ToString.Trim.ToUpper <> "TRUE" AndAlso dr(C_STR_FilterValue).ToString.Trim.ToUpper <> "FALSE" Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_INVALID_BOOL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_LIKE)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(dr(C_STR_ColumnName).ToString)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_QUOTE)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(dr(C_STR_FilterValue).ToString)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_QUOTE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_LIKE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(dr(C_STR_ColumnName).ToString)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_QUOTE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(dr(C_STR_FilterValue).ToString)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_QUOTE)
                    Case C_STR_Numeric
                        ' The value must parse as a number and must not be negative. For example,
                        ' 0 passes and -1 shows the must-be-positive message.
                        If Not IsNumeric(dr(C_STR_FilterValue).ToString) Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_INVALID_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        If CDbl(dr(C_STR_FilterValue).ToString) < 0 Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_LIKE)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(dr(C_STR_ColumnName).ToString)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(C_STR_QUOTE)
                        m_AdvancedSearchResult.m_strStockTableFilter.Append(dr(C_STR_FilterValue).ToString)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_LIKE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(dr(C_STR_ColumnName).ToString)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(C_STR_QUOTE)
                        m_AdvancedSearchResult.m_strDisplayStockTableFilter.Append(dr(C_STR_FilterValue).ToString)
                End Select
            End If
        Next
        ' Reached only when every row passed its check.
        m_AdvancedSearchResult.m_SearchOK = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the item search, seeded with the current text. A successful pick replaces the text
    ''' with the display text from the search; otherwise the box keeps its old text.
    ''' </summary>
    Private Sub txtItemCode_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtItemCode.ButtonClick
        Dim sOldItemCodeBackup As String = String.Empty
        Dim sOldDisplayItemCodeBackup As String = String.Empty
        If Me.txtItemCode.Text.Trim <> String.Empty Then
            sOldItemCodeBackup = Me.txtItemCode.Text.Trim
            sOldDisplayItemCodeBackup = sOldItemCodeBackup
        End If
        ' The backup is passed ByRef. SearchItemCode overwrites it with the display text on
        ' success, or with an empty string when the search reports failure.
        SearchItemCode(sOldDisplayItemCodeBackup)
        If sOldDisplayItemCodeBackup.Trim = String.Empty Then
            Me.txtItemCode.Text = sOldItemCodeBackup
        Else
            Me.txtItemCode.Text = sOldDisplayItemCodeBackup
        End If
    End Sub

    ''' <summary>
    ''' Runs the multi-select location dialog. On OK it rebuilds both location filters; on cancel it
    ''' clears them. The ByRef argument gets the text for the box, or an empty string on cancel.
    ''' </summary>
    Private Sub FillMultiSelectToLocationCodeText(ByRef sOldDisplayLocCodeBackup As String)
        Dim _SelectLocationFrom As XtraFrmSearchLocation = New XtraFrmSearchLocation
        Dim alReturnValue As System.Collections.ArrayList = New System.Collections.ArrayList

        _SelectLocationFrom.WindowState = FormWindowState.Normal
        _SelectLocationFrom.StartPosition = FormStartPosition.CenterScreen
        ' Passes -1 as MaximumAllowSelect and asks for the picks back as an ArrayList.
        _SelectLocationFrom.MaximumAllowSelect = -1
        _SelectLocationFrom.DataReturnType = XtraFrmSearchLocation.ReturnType.ArrayList
        _SelectLocationFrom.ShowDialog()

        If Not _SelectLocationFrom.Canceled Then
            alReturnValue = _SelectLocationFrom.SelectedLocationList

            m_AdvancedSearchResult.m_strLocationCodeFilter = New System.Text.StringBuilder
            m_AdvancedSearchResult.m_strDisplayLocationCodeFilter = New System.Text.StringBuilder

            For i As Integer = 0 To alReturnValue.Count - 1
                ' Separators go before every entry except the first. For picks A and B the filter
                ' becomes 'A','B', the display filter A,B, and the returned text "A, B".
                If i <> 0 Then
                    sOldDisplayLocCodeBackup = sOldDisplayLocCodeBackup & C_Str_CommaSpace
                    m_AdvancedSearchResult.m_strLocationCodeFilter.Append(C_Str_InQuote)
                    m_AdvancedSearchResult.m_strDisplayLocationCodeFilter.Append(C_Str_InQuote)
                End If
                sOldDisplayLocCodeBackup = sOldDisplayLocCodeBackup & alReturnValue(i).ToString
                m_AdvancedSearchResult.m_strLocationCodeFilter.Append(C_Str_Quote)
                ' Quotes inside a code are doubled only in the filter. The display filter and the
                ' returned text keep the code as picked.
                m_AdvancedSearchResult.m_strLocationCodeFilter.Append(FixSqlPattern(alReturnValue(i).ToString))
                m_AdvancedSearchResult.m_strLocationCodeFilter.Append(C_Str_Quote)
                m_AdvancedSearchResult.m_strDisplayLocationCodeFilter.Append(alReturnValue(i).ToString)
            Next
        Else
            ' Cancel clears both filters, so the result no longer filters by location, even though
            ' the caller puts the old text back in the box.
            m_AdvancedSearchResult.m_strLocationCodeFilter = New System.Text.StringBuilder
            m_AdvancedSearchResult.m_strDisplayLocationCodeFilter = New System.Text.StringBuilder
            sOldDisplayLocCodeBackup = String.Empty
        End If

        ' The dialog is disposed here because ShowDialog does not dispose it.
        _SelectLocationFrom.Dispose()
        _SelectLocationFrom = Nothing
    End Sub

    Private Sub SearchItemCode(ByRef sOldDisplayItemCodeBackup As String)
        ' The current display text seeds the item search. True asks for the result form of
        ' SearchItemResults, and only inventory items are offered.
        Dim oSearchFrom As SearchItemResult = XtraFrmSearchItem.SearchItemResults(sOldDisplayItemCodeBackup, True, ItemType.Inventory)
        If oSearchFrom.bStatus Then
            m_AdvancedSearchResult.m_strItemCodeFilter = New System.Text.StringBuilder
            m_AdvancedSearchResult.m_strDisplayItemCodeFilter = New System.Text.StringBuilder
            ' The where clause and display text come straight from the item search. Both are
            ' rebuilt rather than appended, so an earlier pick is replaced.
            m_AdvancedSearchResult.m_strItemCodeFilter.Append(oSearchFrom.strWhereClause)
            m_AdvancedSearchResult.m_strDisplayItemCodeFilter.Append(oSearchFrom.strItemDisplay)
            sOldDisplayItemCodeBackup = oSearchFrom.strItemDisplay
        Else
            ' A search that reports failure clears both item filters.
            m_AdvancedSearchResult.m_strItemCodeFilter = New System.Text.StringBuilder
            m_AdvancedSearchResult.m_strDisplayItemCodeFilter = New System.Text.StringBuilder
            sOldDisplayItemCodeBackup = String.Empty
        End If
    End Sub

    Private Sub txtLocCode_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLocCode.ButtonClick
        Dim sOldLocCodeBackup As String = String.Empty
        If Me.txtLocCode.Text.Trim <> String.Empty Then
            sOldLocCodeBackup = Me.txtLocCode.Text.Trim
        End If

        Dim sOldDispLocCodeBackup As String = String.Empty
        ' The string starts empty, so after a pick it holds only the new locations. Its emptiness
        ' tells a cancel apart from a pick.
        FillMultiSelectToLocationCodeText(sOldDispLocCodeBackup)

        If sOldDispLocCodeBackup.Trim = String.Empty Then
            Me.txtLocCode.Text = sOldLocCodeBackup
        Else
            Me.txtLocCode.Text = sOldDispLocCodeBackup
        End If
    End Sub

    ''' <summary>
    ''' Runs after the box loses focus. A non-empty serial is checked on the server before it
    ''' becomes a filter; an empty box clears both serial filters.
    ''' </summary>
    Private Sub txtSerialNo_Validated(sender As Object, e As EventArgs) Handles txtSerialNo.Validated
        If Me.txtSerialNo.Text.Trim <> String.Empty Then
            If Not Common.IsValidSerialNo(oAppServer, Me.txtSerialNo.Text, gc_Company) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_INVALID_SERIAL_NO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' An invalid serial returns focus to the box and leaves the previous serial filter
                ' as it was.
                Me.txtSerialNo.Focus()
                Exit Sub
            End If
            m_AdvancedSearchResult.m_strSerialNoFilter = New System.Text.StringBuilder
            ' Both constants are a single quote, so the filter is the untrimmed text with its
            ' quotes doubled, wrapped in quotes. The display text wraps the raw text in quotes.
            m_AdvancedSearchResult.m_strSerialNoFilter.Append(C_Str_ISNULL_SERIALNO & FixSqlPattern(Me.txtSerialNo.Text) & C_Str_DOT_ONEEQ1)
            m_AdvancedSearchResult.m_strDisplaySerialNoFilter = New System.Text.StringBuilder
            m_AdvancedSearchResult.m_strDisplaySerialNoFilter.Append(Chr(39) & Me.txtSerialNo.Text & Chr(39))
        ElseIf Me.txtSerialNo.Text.Trim = String.Empty Then
            m_AdvancedSearchResult.m_strSerialNoFilter = New System.Text.StringBuilder
            m_AdvancedSearchResult.m_strDisplaySerialNoFilter = New System.Text.StringBuilder
        End If

    End Sub

    Private Sub GridViewAdvancedSearch_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewAdvancedSearch.CellValueChanged
        ' Reacts only to edits in the value column. The row's DataType decides how the typed value
        ' is checked or rewritten.
        If e.Column Is GridViewAdvancedSearch.Columns(C_STR_FilterValue) Then
            Dim sDataType As String = GridViewAdvancedSearch.GetDataRow(e.RowHandle)(C_STR_DataType).ToString
            If sDataType = C_STR_Numeric Then
                If e.Value IsNot Nothing Then
                    If Not IsNumeric(e.Value) Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        ' A non-numeric value is cleared to DBNull and the row is refocused, so
                        ' Accept skips that row as empty.
                        GridViewAdvancedSearch.GetDataRow(e.RowHandle)(C_STR_FilterValue) = DBNull.Value
                        GridViewAdvancedSearch.FocusedRowHandle = e.RowHandle
                        Exit Sub
                    End If
                End If
            ElseIf sDataType = C_STR_DateTime Then
                If e.Value IsNot Nothing Then
                    If IsDate(e.Value) Then
                        ' A valid date is stored as yyyy-MM-dd text. An unparseable one stays as
                        ' typed, and Accept then rejects it with the invalid-date message.
                        GridViewAdvancedSearch.GetDataRow(e.RowHandle)(C_STR_FilterValue) = Format(CDate(e.Value), g_ToServerDate)
                    End If
                End If
            ElseIf sDataType = C_STR_CheckBox Then
                ' The check editor's value is written back to the row so Accept sees it.
                If e.Value IsNot Nothing Then
                    GridViewAdvancedSearch.GetDataRow(e.RowHandle)(C_STR_FilterValue) = e.Value
                End If
            End If
        End If
    End Sub

    Private Sub GridViewAdvancedSearch_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewAdvancedSearch.CellValueChanging
        ' Runs on every non-empty change in any column. A list that is still unloaded is filled
        ' the first time the user types in its row.
        If e.Column IsNot Nothing AndAlso e.Value IsNot Nothing AndAlso e.Value.ToString.Trim <> String.Empty Then
            ' The field is taken from the focused row. The constants used here have the same text
            ' as the lookup names, so one name serves both.
            Select Case GridViewAdvancedSearch.GetFocusedRowCellValue(C_STR_ColumnName).ToString
                Case C_STT_GenBudget
                    If Me.oRepositoryComboBoxGenBudget.Items.Count = 0 AndAlso Not Me.boolComboBoxGenBudgetLoaded Then
                        ClsShowProgress.ShowLookupListProgress(C_Str_GenBudget, Me.oRepositoryComboBoxGenBudget)
                        Me.boolComboBoxGenBudgetLoaded = True
                        ' After the list loads, the trimmed typed value is sent to the focused
                        ' editor again as keystrokes.
                        System.Windows.Forms.SendKeys.Send(e.Value.ToString.Trim)
                    End If
                Case C_STR_iGenSource
                    If Me.oRepositoryComboBoxGenSource.Items.Count = 0 AndAlso Not Me.boolComboBoxGenSourceLoaded Then
                        ClsShowProgress.ShowLookupListProgress(C_Str_GenSource, Me.oRepositoryComboBoxGenSource)
                        Me.boolComboBoxGenSourceLoaded = True
                        System.Windows.Forms.SendKeys.Send(e.Value.ToString.Trim)
                    End If
                Case C_STR_IInvLoc
                    If Me.oRepositoryComboBoxInvLocation.Items.Count = 0 AndAlso Not Me.boolComboBoxInvLocationLoaded Then
                        ClsShowProgress.ShowLookupListProgress(c_Str_InvLoc, Me.oRepositoryComboBoxInvLocation)
                        Me.boolComboBoxInvLocationLoaded = True
                        System.Windows.Forms.SendKeys.Send(e.Value.ToString.Trim)
                    End If
                Case C_Str_INField1
                    If Me.oRepositoryComboBoxINField1.Items.Count = 0 AndAlso Not Me.boolComboBoxINField1Loaded Then
                        ClsShowProgress.ShowLookupListProgress(C_Str_INField1, Me.oRepositoryComboBoxINField1)
                        Me.boolComboBoxINField1Loaded = True
                        System.Windows.Forms.SendKeys.Send(e.Value.ToString.Trim)
                    End If
                Case C_Str_INField2
                    If Me.oRepositoryComboBoxINField2.Items.Count = 0 AndAlso Not Me.boolComboBoxINField2Loaded Then
                        ClsShowProgress.ShowLookupListProgress(C_Str_INField2, Me.oRepositoryComboBoxINField2)
                        Me.boolComboBoxINField2Loaded = True
                        System.Windows.Forms.SendKeys.Send(e.Value.ToString.Trim)
                    End If
                Case C_Str_INField6
                    If Me.oRepositoryComboBoxINField6.Items.Count = 0 AndAlso Not Me.boolComboBoxINField6Loaded Then
                        ClsShowProgress.ShowLookupListProgress(C_Str_INField6, Me.oRepositoryComboBoxINField6)
                        Me.boolComboBoxINField6Loaded = True
                        System.Windows.Forms.SendKeys.Send(e.Value.ToString.Trim)
                    End If
            End Select
            ' Reopens the cell editor after each non-empty change.
            GridViewAdvancedSearch.ShowEditor()
        End If
    End Sub

    Private Sub GridViewAdvancedSearch_CustomRowCellEdit(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridViewAdvancedSearch.CustomRowCellEdit
        ' The value column is recognised by its localized caption, the same COM0049 text set in
        ' SetDataSet.
        If e.Column IsNot Nothing AndAlso e.Column.GetCaption() = LocalizeText.GetLocalizeText("COM0049") Then
            Select Case GridViewAdvancedSearch.GetRowCellValue(e.RowHandle, C_STR_DataType).ToString
                ' List rows get the combo that matches their ColumnName. A list row whose name
                ' matches none of these keeps the default editor, as do String and Numeric rows.
                Case "List_Edit", "List_Show"
                    If GridViewAdvancedSearch.GetRowCellValue(e.RowHandle, C_STR_ColumnName).ToString.Trim.Equals(C_STR_SRTxnTyp) Then
                        e.RepositoryItem = Me.oRepositoryComboBoxSRTxnType
                    ElseIf GridViewAdvancedSearch.GetRowCellValue(e.RowHandle, C_STR_ColumnName).ToString = C_STR_cISOCurrCode Then
                        e.RepositoryItem = Me.oRepositoryComboBoxCurrency
                    ElseIf GridViewAdvancedSearch.GetRowCellValue(e.RowHandle, C_STR_ColumnName).ToString = C_STT_GenBudget Then
                        e.RepositoryItem = Me.oRepositoryComboBoxGenBudget
                    ElseIf GridViewAdvancedSearch.GetRowCellValue(e.RowHandle, C_STR_ColumnName).ToString = C_STR_iGenSource Then
                        e.RepositoryItem = Me.oRepositoryComboBoxGenSource
                    ElseIf GridViewAdvancedSearch.GetRowCellValue(e.RowHandle, C_STR_ColumnName).ToString = c_STR_IInvLoc Then
                        e.RepositoryItem = Me.oRepositoryComboBoxInvLocation
                    ElseIf GridViewAdvancedSearch.GetRowCellValue(e.RowHandle, C_STR_ColumnName).ToString = C_Str_INField1 Then
                        e.RepositoryItem = Me.oRepositoryComboBoxINField1
                    ElseIf GridViewAdvancedSearch.GetRowCellValue(e.RowHandle, C_STR_ColumnName).ToString = C_Str_INField2 Then
                        e.RepositoryItem = Me.oRepositoryComboBoxINField2
                    ElseIf GridViewAdvancedSearch.GetRowCellValue(e.RowHandle, C_STR_ColumnName).ToString = C_Str_INField6 Then
                        e.RepositoryItem = Me.oRepositoryComboBoxINField6
                    End If
                Case C_STR_DateTime
                    e.RepositoryItem = Me.oRepositoryDateEdit
                Case C_STR_CheckBox
                    e.RepositoryItem = Me.oRepositoryCheckEdit
            End Select
        End If
    End Sub

    Private Sub GridViewAdvancedSearch_GotFocus(sender As Object, e As EventArgs) Handles GridViewAdvancedSearch.GotFocus
        If GridViewAdvancedSearch.RowCount > 0 Then
            ' Entering the grid moves the cursor to the value column, so typing starts in an
            ' editable cell.
            Me.GridViewAdvancedSearch.FocusedColumn = GridViewAdvancedSearch.Columns(C_STR_FilterValue)
        End If
    End Sub

    Private Sub GridViewAdvancedSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles GridViewAdvancedSearch.KeyDown
        ' Down or Tab on the last row moves focus to the Accept button instead of staying in the
        ' grid.
        If e.KeyCode = Windows.Forms.Keys.Down Or e.KeyCode = Windows.Forms.Keys.Tab Then
            If GridViewAdvancedSearch.FocusedRowHandle = GridViewAdvancedSearch.RowCount - 1 Then
                cmdAccept.Focus()
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Enter on the last row also goes to Accept. On any other row it moves one row down,
            ' and an IndexOutOfRangeException from that move is swallowed.
            If GridViewAdvancedSearch.FocusedRowHandle = GridViewAdvancedSearch.RowCount - 1 Then
                cmdAccept.Focus()
            Else
                Try
                    GridViewAdvancedSearch.FocusedRowHandle = GridViewAdvancedSearch.FocusedRowHandle + 1
                Catch ex As IndexOutOfRangeException

                End Try
            End If
        End If
    End Sub

#Region "Members the advanced search uses"
    ''' <summary>Columns of the searchable fields (LookupINField's CustomizeInTable) and their kinds.</summary>
    Private Const C_Str_StockFilter As String = "CustomizeInTable"
    Private Const C_STR_ColumnName As String = "ColumnName"
    Private Const C_STR_FilterValue As String = "FilterValue"
    Private Const C_STR_DataType As String = "DataType"
    Private Const C_STR_Status As String = "Status"
    Private Const C_STR_LineExt900 As String = "LineExt900"
    Private Const C_STR_LineExt150 As String = "LineExt150"
    Private Const C_STR_String As String = "String"
    Private Const C_STR_DateTime As String = "DateTime"
    Private Const C_STR_CheckBox As String = "CheckBox"
    Private Const C_STR_Numeric As String = "Numeric"
    ''' <summary>Stock columns the grid offers for a filter.</summary>
    Private Const C_Str_SearchFieldID As String = "'CustomField1','CustomField2','CustomField3','CustomField4','CustomField5','ExpDate'"
    ''' <summary>Pieces of a filter condition (column, quote, value, closing) and of a quoted code list.</summary>
    Private Const C_STR_LIKE As String = " "
    Private Const C_STR_QUOTE_PERCENT As String = "%'"
    ''' <summary>A list of quoted codes: 'A','B' (shown as A, B).</summary>
    Private Const C_Str_Quote As String = "'"
    ''' <summary>
    ''' Between codes the filter gets a comma, while the text box gets a comma and a space.
    ''' </summary>
    Private Const C_Str_InQuote As String = ","
    Private Const C_Str_CommaSpace As String = ", "
    ''' <summary>
    ''' Both serial constants are a single quote, so the serial filter is just the escaped value in
    ''' quotes.
    ''' </summary>
    Private Const C_Str_ISNULL_SERIALNO As String = "'"
    Private Const C_Str_DOT_ONEEQ1 As String = "'"
    ''' <summary>Transaction types (LookupSRTxnType) and currencies (LookupCurrency) the lists show.</summary>
    Private Const c_STR_oSrTxnTyp As String = "TSRSRTxnType"
    Private Const C_Str_name As String = "Description"
    Private Const C_Str_cstatus As String = "Description"
    Private Const C_STR_iSRType As String = "RowNUM"
    ''' <summary>
    ''' GetSRTxnType removes this column from the returned transaction-type table before the list is
    ''' built.
    ''' </summary>
    Private Const C_Str_OH As String = "TableName"
    Private Const c_STR_oCurr As String = "tblCurrency"
    Private Const C_STR_ISORID As String = "ID"
    Private Const C_STR_cISOCurrCode As String = "Code"
    ''' <summary>Fields that pick their value from a lookup list, by their column name.</summary>
    Private Const C_STR_SRTxnTyp As String = "SRTxnType"
    Private Const C_Str_GenBudget As String = "GenBudget"
    ''' <summary>
    ''' These aliases have the same text as the lookup names, so the grid's ColumnName values, the
    ''' lookup keys and the case labels all compare equal.
    ''' </summary>
    Private Const C_STT_GenBudget As String = C_Str_GenBudget
    Private Const C_Str_GenSource As String = "GenSource"
    Private Const C_STR_iGenSource As String = C_Str_GenSource
    Private Const c_Str_InvLoc As String = "InvLoc"
    Private Const C_STR_IInvLoc As String = c_Str_InvLoc
    Private Const C_Str_INField1 As String = "INField1"
    Private Const C_Str_INField2 As String = "INField2"
    Private Const C_Str_INField6 As String = "INField6"
    ''' <summary>Names the window's layouts are saved under.</summary>
    Private Const ADVANCED_SEARCH As String = "XtraFrmAdvancedSearch"
    Private Const GRID_ADVANCED_SEARCH As String = "XtraFrmAdvancedSearch_Grid"
    ''' <summary>Padding the layout upgrade gives the items.</summary>
    Private Const FmxPaddingDefault As Integer = 2
    ''' <summary>Format of the dates in a filter.</summary>
    Private Const g_ToServerDate As String = "yyyy-MM-dd"

    ''' <summary>
    ''' A new Size each time it is read. PerformAdvancedSearch applies it before the window is
    ''' shown.
    ''' </summary>
    Private Shared ReadOnly Property g_fmAdvancedSearchDailog_Size As Size
        Get
            Return New Size(800, 600)
        End Get
    End Property

    ''' <summary>The session's connection, company and user under the names the search uses.</summary>
    Private ReadOnly Property oAppServer As DBsetting
        Get
            ' Read on every use, so a change to the session globals shows up on the next call.
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gc_Company As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property oLoginUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
    Private Shared Function FixSqlPattern(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>Fills a lookup list from its table at once (ClsShowProgress.GetDataForLookup, without the splash).</summary>
    Private Shared Function LookupListFiller() As ClsShowProgress
        Return New ClsShowProgress
    End Function

    ''' <summary>Date cells show and take the program's date format.</summary>
    Private Sub SetDateTimeMask(ByVal rep As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit)
        rep.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        rep.DisplayFormat.FormatString = g_DateFormat
        rep.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        rep.EditFormat.FormatString = g_DateFormat
    End Sub

    ''' <summary>
    ''' Builds a path under the Customization folder beside the executable. For example, name
    ''' XtraFrmAdvancedSearch, user u1 and company 3 give
    ''' Customization\XtraFrmAdvancedSearch_u1_3.xml.
    ''' </summary>
    Private Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As String
        Return IO.Path.Combine(Application.StartupPath & "\Customization", strName & "_" & strUserID & "_" & intCompanyID & ".xml")
    End Function

    Private Sub SaveLayoutControlLayout(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        Dim strFile As String = LayoutFile(strName, strUserID, intCompanyID)
        ' Creates the folder first, so the first save on a new machine does not fail.
        ' CreateDirectory does nothing when the folder already exists.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFile))
        lyc.SaveLayoutToXml(strFile)
    End Sub

    ''' <summary>Restores the layout the user saved; True when there was one.</summary>
    Private Function LoadLayoutControlLayout(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As Boolean
        Dim strFile As String = LayoutFile(strName, strUserID, intCompanyID)
        ' A missing file is reported as False, and Load then keeps the designer layout.
        If Not IO.File.Exists(strFile) Then Return False
        lyc.RestoreLayoutFromXml(strFile)
        Return True
    End Function

    Private Sub SaveGridColumnLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        ' The grid column layout is stored under its own name, separate from the layout control
        ' file, so each can be saved or restored on its own.
        UserLayoutFile.Save(view, strName, strUserID, intCompanyID)
    End Sub

    Private Sub LoadGridColumnLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        UserLayoutFile.Restore(view, strName, strUserID, intCompanyID)
    End Sub

    ''' <summary>The grid's columns fit their contents, then take the user's saved layout.</summary>
    Private Sub CalGridColumnsLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        ' BestFitColumns runs first, so column widths come from the content unless the saved
        ' layout has its own widths.
        view.BestFitColumns()
        Call LoadGridColumnLayout(view, strName, strUserID, intCompanyID)
    End Sub
#End Region

End Class
