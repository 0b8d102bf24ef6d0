' Shows a grid of additional-information fields for an outgoing transaction, lets the user type
' values into them, and keeps or throws away those edits when the form closes. On load it takes
' the field dataset (from the caller, or from the database when TableMode is "PICKING") and binds
' the enabled rows of table "AIN". It then builds the combo lists the Value column edits with,
' restores the user's saved grid and layout, and localizes. CustomRowCellEdit picks an editor per
' row from X_Type and X_NAME, while CellValueChanging and CellValueChanged check typed values and
' offer to add unknown lookup entries. Load ends with AcceptChanges, so HasChanges reflects only
' user edits; grid and layout control are saved per user and company after the form closes.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports DevExpress.Utils

Partial Public Class XtraFrmRetrieveAddInfo
    ''' <summary>
    ''' Field dataset whose "AIN" table feeds the grid; its HasChanges decides whether closing
    ''' prompts. RetrieveAddInfo reads it whatever the mode, so a caller using a mode other than
    ''' "PICKING" must set AdditionalDataset before Load.
    ''' </summary>
    Dim dsAdditionalInfo As DataSet = Nothing
    ''' <summary>
    ''' Transaction-type lookup; RetrieveSrTxnType gives it a first table with an X_TXN_DESC column
    ''' that both combo fill routines read.
    ''' </summary>
    Dim ds_SRTxnType As DataSet = Nothing

    Private strTxnTask As String
    Private strTableMode As String
    ''' <summary>
    ''' Handed unchanged to the setup screen opened by cmdSetup.
    ''' </summary>
    Private htLayoutControlChangesList As Hashtable
    Private dsCurrency As DataSet = New DataSet()

    ''' <summary>
    ''' Shared editors: Load registers them with the grid, and CustomRowCellEdit hands the same
    ''' instances to every row that needs them.
    ''' </summary>
    Dim repDateEdit As RepositoryItemDateEdit = New RepositoryItemDateEdit()
    Dim repCheckEdit As RepositoryItemCheckEdit = New RepositoryItemCheckEdit()
    Dim repSpinEdit As RepositoryItemSpinEdit = New RepositoryItemSpinEdit()
    Dim cmbDefaultTxnTask As RepositoryItemComboBox = New RepositoryItemComboBox()
    Dim cmbInSrTxnType As RepositoryItemComboBox = New RepositoryItemComboBox()
    Dim cmbCustomerCode As RepositoryItemComboBox = New RepositoryItemComboBox()

    ''' <summary>
    ''' Set once the customer list has been requested, by FillLookup or CellValueChanging, so it is
    ''' not requested twice.
    ''' </summary>
    Dim blnEmployeeItemLoaded As Boolean = False

#Region "Class Properties"

    Public Property TxnTask() As String
        Get
            Return strTxnTask
        End Get
        Set(ByVal value As String)
            strTxnTask = value
        End Set
    End Property

    ''' <summary>
    ''' "PICKING" makes RetrieveAddInfo load the field definitions from the database; any other
    ''' value keeps the dataset given through AdditionalDataset.
    ''' </summary>
    Public Property TableMode() As String
        Get
            Return strTableMode
        End Get
        Set(ByVal value As String)
            strTableMode = value
        End Set
    End Property

    ''' <summary>
    ''' The DataSet is a reference type, so a caller holding the same object sees the edits this
    ''' form accepts or rejects.
    ''' </summary>
    Public Property AdditionalDataset() As DataSet
        Get
            Return dsAdditionalInfo
        End Get
        Set(ByVal value As DataSet)
            dsAdditionalInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Layout controls whose layout changes are passed on to the setup screen.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LayoutControlChangesList() As Hashtable
        Get
            Return htLayoutControlChangesList
        End Get
        Set(ByVal value As Hashtable)
            htLayoutControlChangesList = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Binds the enabled "AIN" rows and sets up the columns; the first table needs more than seven
    ''' columns because columns 0 to 7 are then addressed by position.
    ''' </summary>
    Private Sub RetrieveAddInfo()
        Dim dv_Add As DataView
        Dim dvm_Add As DataViewManager

        If strTableMode = "CUSTOMER" Then

        ElseIf strTableMode = "PICKING" Then
            dsAdditionalInfo = Common.LookupOUTField(g_objDBConnection.DBConnection, g_intCompanyID, False, True)
        End If

        If dsAdditionalInfo.Tables.Count > 0 Then

            If dsAdditionalInfo.Tables(0).Columns.Count > 7 Then
                dvm_Add = New DataViewManager(dsAdditionalInfo)

                ' A view from a DataViewManager carries its own RowFilter and AllowNew, leaving
                ' the underlying table unfiltered.
                dv_Add = dvm_Add.CreateDataView(dsAdditionalInfo.Tables("AIN"))

                ' Clearing the source first makes the grid drop its old binding before taking the
                ' new view.
                GridCtrlAddInfo.DataSource = Nothing
                GridCtrlAddInfo.DataSource = dv_Add

                ' Disabled fields stay in the dataset, hidden, and still count toward HasChanges.
                dv_Add.RowFilter = "Fld_IsEnable = True"
                ' The field list is fixed; the grid offers no row for adding fields.
                dv_Add.AllowNew = False

                ' The saved layout is applied here, so the column settings below override saved
                ' captions and visibility on every load.
                ApplyGridLookAndFeel_XtraGrid(GridViewAddInfo, "XtraFrmRetrieveAddInfo", UserInfo.UserID, g_intCompanyID)

                ' Columns are hidden by position, so the column order of the "AIN" table must not
                ' change.
                GridViewAddInfo.Columns(0).Visible = False
                GridViewAddInfo.Columns(1).Visible = False
                GridViewAddInfo.Columns(2).Visible = False
                GridViewAddInfo.Columns(3).Visible = False

                GridViewAddInfo.Columns(4).Caption = "AIN"
                GridViewAddInfo.Columns(4).OptionsColumn.AllowEdit = False
                ' CustomRowCellEdit finds the editable column by the caption "Value", so changing
                ' this caption stops per-row editors from being chosen.
                GridViewAddInfo.Columns(5).Caption = "Value"

                GridViewAddInfo.Columns(5).AppearanceCell.BackColor = System.Drawing.Color.LightGoldenrodYellow

                GridViewAddInfo.Columns(6).Caption = "Desc"
                GridViewAddInfo.Columns("X_DESC").OptionsColumn.AllowEdit = False

                GridViewAddInfo.Columns(7).Visible = False

                ' Rows are ordered ascending by the hidden eighth column.
                GridViewAddInfo.Columns(7).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

                GridViewAddInfo.Columns("Fld_CreatedDate").Visible = False
                GridViewAddInfo.Columns("Fld_ModifiedDate").Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the transaction-type lookup and makes sure the combo fill loops find a first table;
    ''' with no rows they simply add nothing.
    ''' </summary>
    Private Sub RetrieveSrTxnType()
        ds_SRTxnType = Common.LookupSRTxnType(g_objDBConnection, g_intCompanyID, False, "")

        If ds_SRTxnType.Tables.Count > 0 AndAlso ds_SRTxnType.Tables(0).Rows.Count > 0 Then
            ' With rows present the type code is dropped; only the description column is read
            ' afterward.
            ds_SRTxnType.Tables(0).Columns.Remove("X_TXN_TYPE")
        Else
            ds_SRTxnType.Tables.Add("SrTxnType")
            ds_SRTxnType.Tables(0).Columns.Add("X_TXN_TYPE")
            ds_SRTxnType.Tables(0).Columns.Add("X_TXN_DESC")
        End If
    End Sub

    ''' <summary>
    ''' Replaces dsCurrency with the currency lookup, adding an empty "Currency" table with X_CODE
    ''' and X_DESC when the lookup returns no tables.
    ''' </summary>
    Private Sub FillCurrency()
        dsCurrency = Common.LookupCurrency(g_objDBConnection)

        If dsCurrency.Tables.Count = 0 Then
            dsCurrency.Tables.Add("Currency")
            dsCurrency.Tables(0).Columns.Add("X_CODE")
            dsCurrency.Tables(0).Columns.Add("X_DESC")
        End If
    End Sub

    ''' <summary>
    ''' Lists descriptions, not codes; Items is cleared first so a second call does not add
    ''' duplicates.
    ''' </summary>
    Private Sub FillRepositoryItemComboBox_SrTxnType()
        cmbInSrTxnType.Items.Clear()

        Dim r As DataRow

        For Each r In ds_SRTxnType.Tables(0).Rows
            cmbInSrTxnType.Items.Add(r("X_TXN_DESC").ToString)
            r = Nothing
        Next

    End Sub

    ''' <summary>
    ''' Writes a new transaction type to the database, using the typed text as both code and
    ''' description, the current company and status 1; it returns 0 in every case and the caller
    ''' ignores the result.
    ''' </summary>
    Private Function AddNewSrTxnType(ByVal strData As String) As Integer
        Dim objData As clsSrTxnType.SrTxnTypeTable = Nothing

        Dim objSrTxnType As New clsSrTxnType(g_objDBConnection)

        objData.strCode = strData
        objData.strDesc = strData
        objData.intCompanyID = g_intCompanyID
        objData.dtReserveCol11 = String.Empty
        objData.dtReserveCol12 = String.Empty
        objData.intStatusID = 1

        ' The row is only queued by AddRow; Save performs the write.
        objSrTxnType.AddRow(objData)
        objSrTxnType.Save()

        objData = Nothing
        objSrTxnType = Nothing

        Return 0
    End Function

    ''' <summary>
    ''' Fills the Txn Task combo from the same descriptions as the Sr Txn Type combo, then presets
    ''' the "Txn Task (OUT)" row from the Default_OUT_OPE setting when that setting is not blank.
    ''' </summary>
    Private Sub FillRepositoryItemComboBox_TxnTask()
        cmbDefaultTxnTask.Items.Clear()

        Dim r As DataRow
        For Each r In ds_SRTxnType.Tables(0).Rows
            cmbDefaultTxnTask.Items.Add(r("X_TXN_DESC").ToString)
            r = Nothing
        Next

        If My.Settings.Default_OUT_OPE.ToString.Trim <> String.Empty Then
            Dim dr() As DataRow

            ' Matches on X_NAME in the first table; the single quotes make the value a string
            ' literal in the filter expression.
            dr = dsAdditionalInfo.Tables(0).Select("X_NAME = 'Txn Task (OUT)'")

            If dr.Length > 0 Then
                ' The stored code is turned into its description, since the combo lists
                ' descriptions. Only the first matching row is set, and the AcceptChanges at the
                ' end of Load keeps this preset from counting as a user edit.
                dr(0)("Fld_Value") = Common.GetTxnTaskDescFromCode(g_objDBConnection, g_intCompanyID, My.Settings.Default_OUT_OPE)
            End If
        End If

    End Sub

#Region "Form Behaviour"

    ''' <summary>
    ''' Close goes through FormClosing, so pending edits still trigger the keep/discard prompt.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs only once a close is no longer cancelled, so a close cancelled at the prompt saves no
    ''' layout.
    ''' </summary>
    Private Sub XtraFrmRetrieveAddInfo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        PLP_SaveGridLayout(GridViewAddInfo, "XtraFrmRetrieveAddInfo", UserInfo.UserID, g_intCompanyID)
        PLP_SaveLayoutControlLayout(XtraFrmRetrieveAddInfoConvertedLayout, "XtraFrmRetrieveAddInfo", UserInfo.UserID, g_intCompanyID)

    End Sub

    Private Sub XtraFrmRetrieveAddInfo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Other close reasons, such as Windows shutdown, skip the prompt and leave the dataset as
        ' it is.
        If e.CloseReason = Windows.Forms.CloseReason.UserClosing Then
            If dsAdditionalInfo.HasChanges = True Then
                Dim ds As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                ' Cancel keeps the form open with the edits still pending.
                If ds = DialogResult.Cancel Then
                    e.Cancel = True
                ElseIf ds = DialogResult.Yes Then
                    ' The accept path calls AcceptChanges before closing again, so the nested
                    ' close finds no changes and does not prompt a second time.
                    cmdAccept_Click(Me, Nothing)
                ElseIf ds = DialogResult.No Then
                    ' Restores the values from the last AcceptChanges, which is the end of Load or
                    ' the last Accept.
                    dsAdditionalInfo.RejectChanges()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the edits as current in the shared dataset and closes; nothing is written to the
    ''' database here.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        If dsAdditionalInfo.HasChanges = True Then
            dsAdditionalInfo.AcceptChanges()
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the setup screen modally on the same dataset and layout-change list, then re-sorts by
    ''' Fld_Rank when the first table has that column.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSetup.Click

        Dim frmPicking As New XtraFrmStorageAddInfoSetupScreen()
        frmPicking.TableName = "ezCountOUT"
        frmPicking.dsSelectedField = dsAdditionalInfo
        frmPicking.StartPosition = FormStartPosition.CenterScreen

        frmPicking.LayoutControlChangesList = htLayoutControlChangesList

        frmPicking.ShowDialog()

        If Me.dsAdditionalInfo.Tables.Count > 0 AndAlso Me.dsAdditionalInfo.Tables(0).Columns.Contains("Fld_Rank") = True Then
            GridViewAddInfo.Columns("Fld_Rank").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
        End If

        ' Disposing only after ShowDialog returns keeps the dataset reads above working while the
        ' screen is still alive.
        frmPicking.Dispose()
        frmPicking = Nothing

    End Sub

    ''' <summary>
    ''' RetrieveAddInfo must run before FillRepositoryItemComboBox_TxnTask, which writes into
    ''' dsAdditionalInfo, and RetrieveSrTxnType must run before both combo fills.
    ''' </summary>
    Private Sub XtraFrmRetrieveAddInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The resource tooltip is applied only for non-English languages.
        If My.Settings.language <> "en" Then
            cmdSetup.ToolTip = My.Resources.String_COM_Customization_Layout_ToolTip
            cmdSetup.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        RetrieveAddInfo()

        RetrieveSrTxnType()

        FillRepositoryItemComboBox_TxnTask()

        FillCurrency()

        FillRepositoryItemComboBox_SrTxnType()

        ' True only when a saved layout file existed and was restored.
        Dim blnLayoutChanged As Boolean = LoadLayout_LayoutControl(XtraFrmRetrieveAddInfoConvertedLayout, "XtraFrmRetrieveAddInfo", UserInfo.UserID, g_intCompanyID)

        LoadLayout_XtraGrid(GridViewAddInfo, "XtraFrmRetrieveAddInfo", UserInfo.UserID, g_intCompanyID)

        If blnLayoutChanged = True Then
            Dim objChronosLocalization As New clsChronosLocalization(Me, True)
            objChronosLocalization.Localize()
        Else
            'apply localization code - from resource file

            If My.Settings.UpgFrmRetrieveAddInfoPad = True Then
                My.Settings.UpgFrmRetrieveAddInfoPad = False
            End If

            Dim ChronosLocalization As New clsChronosLocalization(Me, False)
            ChronosLocalization.Localize()
        End If

        ' The date format is set before the editor is registered and used.
        InitDateEditProperty(repDateEdit)

        ' The editors are added to the grid's own repository so CustomRowCellEdit can assign them
        ' to cells.
        GridCtrlAddInfo.RepositoryItems.Add(repDateEdit)
        GridCtrlAddInfo.RepositoryItems.Add(repCheckEdit)
        GridCtrlAddInfo.RepositoryItems.Add(repSpinEdit)
        GridCtrlAddInfo.RepositoryItems.Add(cmbDefaultTxnTask)
        GridCtrlAddInfo.RepositoryItems.Add(cmbInSrTxnType)
        GridCtrlAddInfo.RepositoryItems.Add(cmbCustomerCode)

        OperationCommon.AddCompulsaryConditionsAdjustment(GridViewAddInfo)

        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        Common.ApplyDefaultSkinGridView(GridViewAddInfo, GridCtrlAddInfo, False, False)

        ' Runs once per flag reset. For example, with no saved layout the flag was cleared above,
        ' so padding is applied now with g_strSoftwareVersion (2) and the flag is set to True.
        If My.Settings.UpgFrmRetrieveAddInfoPad = False Then

            clsUpgradePadding.UpgradePad(XtraFrmRetrieveAddInfoConvertedLayout, g_strSoftwareVersion)
            My.Settings.UpgFrmRetrieveAddInfoPad = True

        End If
        ' Only administrators may open the layout setup.
        If IsLayoutSetupAllowed(UserInfo) = True Then
            cmdSetup.Enabled = True
        Else

            cmdSetup.Enabled = False

        End If

        ' Loading the customer list here sets blnEmployeeItemLoaded, so CellValueChanging does not
        ' load it again.
        FillLookup()

        GridViewAddInfo.OptionsSelection.EnableAppearanceFocusedRow = False


        ' Must stay last: it turns every value set during Load, such as the Txn Task preset, into
        ' the baseline that RejectChanges returns to.
        dsAdditionalInfo.AcceptChanges()
    End Sub
#End Region

    ''' <summary>
    ''' Loads the customer list only while the combo is empty and nothing has been requested; the
    ''' flag is set even if the list comes back empty, so an empty result is not fetched again.
    ''' </summary>
    Protected Sub FillLookup()
        If cmbCustomerCode.Items.Count = 0 Then
            If blnEmployeeItemLoaded = False Then
                LookupListFiller().GetDataForLookup("Customer", cmbCustomerCode)
                blnEmployeeItemLoaded = True
            End If

        End If
    End Sub

    Private Sub GridViewAddInfo_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewAddInfo.CellValueChanged
        ' Negative handles belong to rows with no data row (such as group rows), so they are
        ' ignored.
        If e.RowHandle >= 0 Then
            Dim caption As String = GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_CAPTION").ToString()

            If caption = "Txn Task (OUT)" Then
                If IsDate(e.Value) Then
                    ' When the value is a date, the description shows it in the program's short
                    ' date format; other values leave X_Desc unchanged.
                    GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_Desc") = Format(CDate(e.Value), gc_FormatShortDate)
                    GridViewAddInfo.RefreshRow(e.RowHandle)
                End If
            Else
                ' Only non-blank EZLOOKUP values are checked. Unknown entries are compared against
                ' cmbDefaultTxnTask, which was filled from the same descriptions as cmbInSrTxnType
                ' at load.
                If caption = "Sr Txn Type (IN)" AndAlso (GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_TYPE").ToString = "EZLOOKUP" And Not (e.Value).ToString.Trim = String.Empty) Then
                    If cmbDefaultTxnTask.Items.Contains(e.Value.ToString()) = False Then
                        'new value not in existing lookup, then the user has the choice to add it to the lookup or not
                        If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START & (e.Value).ToString() & My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' On Yes the new type is saved to the database and added to
                            ' cmbDefaultTxnTask's list; on No the value is cleared.
                            AddNewSrTxnType(e.Value.ToString())
                            cmbDefaultTxnTask.Items.Add(e.Value)
                        Else
                            GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_Value") = String.Empty
                        End If
                    End If

                ElseIf GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_NAME").ToString = "Customer Code" Then
                    Dim cmbLookup As RepositoryItemComboBox = New RepositoryItemComboBox()
                    Dim strName As String = GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_NAME").ToString

                    If strName = "Customer Code" Then
                        ' This branch is reached only for "Customer Code", so cmbLookup always
                        ' ends up as the customer combo here.
                        cmbLookup = cmbCustomerCode
                    End If

                    ' Values already in the list need no checks.
                    If cmbLookup.Items.Contains(e.Value.ToString()) = False Then
                        If g_blnAllowAddLookup = False Then
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART1 & " " & My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART2, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_Value") = String.Empty
                            Return
                        End If

                        ' A user without privilege "EZ" cannot add entries: the value is cleared
                        ' and Return skips the confirmation.
                        If g_blnAllowAddLookup AndAlso Not UserInfo.IsPrivilegesCodeAllowed("EZ") Then
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_RETRIEVE_NO_AUTHOR_ACCESS_CONTACT_ADMIN, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_Value") = String.Empty
                            Return
                        End If

                        ' On Yes the trimmed value is checked for an existing customer code in the
                        ' database; a duplicate clears the cell, otherwise the code is added to
                        ' the combo list only, not saved.
                        If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START & (e.Value).ToString() & My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim strField As String = GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_NAME").ToString()

                            If strField = "Customer Code" Then
                                If Common.IsCustomerCodeDuplicate(g_objDBConnection, e.Value.ToString().Trim(), g_intCompanyID) Then
                                    XtraMessageBox.Show("'" & e.Value.ToString() & "' " & My.Resources.Msg_CUSTOMER_DUPLICATE_CODE.ToLower(), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_Value") = String.Empty
                                Else
                                    cmbCustomerCode.Items.Add(e.Value)
                                End If
                            End If
                        Else
                            GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_Value") = String.Empty
                        End If
                    End If

                ElseIf GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_NAME").ToString = "Prefix Customer Code" Or GridViewAddInfo.GetDataRow(e.RowHandle).Item("X_Name").ToString = "Make Customer Code prefix to Customer Description" Then
                    If (e.Value).ToString.Trim <> String.Empty Then
                        If dsAdditionalInfo.Tables.Contains("AIN") Then

                            For Each x_dr As DataRow In dsAdditionalInfo.Tables("AIN").Rows
                                ' Reading fields of a deleted row throws
                                ' DeletedRowInaccessibleException, so deleted rows are skipped.
                                If x_dr.RowState <> DataRowState.Deleted Then
                                    If x_dr("X_Name").ToString.Trim = "Make Customer Code prefix to Customer Description" AndAlso x_dr("X_Value").ToString.Trim = String.Empty Then
                                        ' A non-blank code means a "Sales Order Picking" task
                                        ' exists, so that description becomes the requirement;
                                        ' otherwise it is cleared.
                                        If Common.GetTxnTaskCodeFromDesc(g_objDBConnection, g_intCompanyID, "Sales Order Picking", True).Trim <> String.Empty Then
                                            x_dr("Fld_Required") = "Sales Order Picking"
                                        Else
                                            x_dr("Fld_Required") = String.Empty
                                        End If

                                        x_dr = Nothing
                                        Return
                                    End If
                                End If

                                x_dr = Nothing
                            Next

                        End If
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs as the user types and checks each non-blank value by the focused row's X_Type; messages
    ''' are shown, but the cell value is never changed here.
    ''' </summary>
    Private Sub GridViewAddInfo_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewAddInfo.CellValueChanging
        If Not (e.Column Is Nothing) Then
            If Not e.Value Is Nothing Then
                If (e.Value).ToString.Trim <> String.Empty Then
                    Dim dblValue As Double
                    ' The type is read from the focused row, not from the event's row, so this
                    ' assumes the edit is in the focused row.
                    Dim strType As String = Me.GridViewAddInfo.GetFocusedRowCellValue("X_Type").ToString
                    If strType = "EZLOOKUP" Then

                        If Me.cmbCustomerCode.Items.Count = 0 Then

                            If blnEmployeeItemLoaded = False Then
                                ' The first keystroke into a customer lookup loads the list with a
                                ' progress display, then sends the trimmed typed text as
                                ' keystrokes to the active control.
                                ClsShowProgress.ShowLookupListProgress("Customer", cmbCustomerCode)
                                blnEmployeeItemLoaded = True

                                Windows.Forms.SendKeys.Send((e.Value).ToString.Trim)
                            End If
                        End If
                    ElseIf strType = "EZNUMERIC" Then
                        If IsNumeric(e.Value) Then
                            ' Rounds to ROUNDING places before the sign test. With 2 places,
                            ' "-0.004" rounds to zero and passes, while "-1.5" stays negative and
                            ' shows the message.
                            dblValue = Math.Round(CDbl(e.Value), ROUNDING)

                            If dblValue < 0 Then
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_REQUIRED_QTY_MUST_POSITIVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Else
                            ' Non-numeric text only shows a message.
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If

                    End If

                    ' Runs for every non-blank value, whatever its type.
                    GridViewAddInfo.ShowEditor()

                End If
            End If
        End If
    End Sub

    Private Sub GridViewAddInfo_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridViewAddInfo.CustomRowCellEdit
        ' Only the column captioned "Value" gets a per-row editor; EZTEXT and unknown types keep
        ' the column's default editor.
        If e.Column.GetCaption() = "Value" Then

            Dim BindType As String = GridViewAddInfo.GetRowCellValue(e.RowHandle, "X_Type").ToString

            ' Lookup rows get their combo by X_NAME; a lookup row with any other name keeps the
            ' default editor.
            If BindType = "EZLOOKUP" Then
                If GridViewAddInfo.GetRowCellValue(e.RowHandle, "X_NAME").ToString = "Txn Task (OUT)" Then
                    e.RepositoryItem = cmbDefaultTxnTask
                ElseIf GridViewAddInfo.GetRowCellValue(e.RowHandle, "X_NAME").ToString = "Sr Txn Type (IN)" Then
                    e.RepositoryItem = cmbInSrTxnType
                ElseIf GridViewAddInfo.GetRowCellValue(e.RowHandle, "X_NAME").ToString = "Customer Code" Then
                    e.RepositoryItem = cmbCustomerCode
                End If

            ElseIf BindType = "EZTEXT" Then 'Do nothing
            ElseIf BindType = "EZDATE" Then
                e.RepositoryItem = repDateEdit
            ElseIf BindType = "EZCHECKBOX" Then
                e.RepositoryItem = repCheckEdit
            End If

        End If
    End Sub

    Private Sub GridViewAddInfo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewAddInfo.GotFocus
        If Me.GridViewAddInfo.RowCount > 0 Then
            ' Focus lands on the value cell, so typing goes straight into the editable column.
            Me.GridViewAddInfo.FocusedColumn = Me.GridViewAddInfo.Columns("X_Value")
        End If
    End Sub

    Private Sub GridViewAddInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridViewAddInfo.KeyDown
        ' On the last row, Down or Tab moves focus to the Accept button.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Tab Then
            If Me.GridViewAddInfo.FocusedRowHandle = Me.GridViewAddInfo.RowCount - 1 Then
                Me.cmdAccept.Focus()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves to the next row, or to Accept from the last row; an out-of-range row
            ' index is swallowed so the key does nothing.
            If Me.GridViewAddInfo.FocusedRowHandle = Me.GridViewAddInfo.RowCount - 1 Then
                Me.cmdAccept.Focus()
            Else
                Try
                    Me.GridViewAddInfo.FocusedRowHandle = Me.GridViewAddInfo.FocusedRowHandle + 1
                Catch oEx As System.IndexOutOfRangeException

                End Try


            End If

        End If
    End Sub

#Region "Members the additional-information screen uses"
    ''' <summary>Fills a lookup list from its table at once (ClsShowProgress.GetDataForLookup, without the splash).</summary>
    Private Shared Function LookupListFiller() As ClsShowProgress
        ' Each call creates a new instance.
        Return New ClsShowProgress
    End Function

    ''' <summary>The session's connection under the name the screen uses.</summary>
    Private ReadOnly Property g_objDBConnection As DBsetting
        Get
            ' Maps the name the form uses onto the session's connection.
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>Decimal places a typed quantity is rounded to.</summary>
    Private ReadOnly Property ROUNDING As Integer
        Get
            ' ROUNDING is the program's decimal place count.
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property gc_FormatShortDate As String
        Get
            ' The short date format used for X_Desc is the program's date format.
            Return g_DateFormat
        End Get
    End Property
    ''' <summary>Padding the layout upgrade gives the items.</summary>
    Private Const g_strSoftwareVersion As Integer = 2
    ''' <summary>A customer code not yet in the list may be added (the user still needs privilege EZ).</summary>
    Private Const g_blnAllowAddLookup As Boolean = True

    ''' <summary>True when the user may change screen layouts (an administrator).</summary>
    Private Shared Function IsLayoutSetupAllowed(ByVal user As ClsUserManager) As Boolean
        ' A missing user gives False.
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

    ''' <summary>Date cells show and take the program's date format.</summary>
    Private Sub InitDateEditProperty(ByVal rep As RepositoryItemDateEdit)
        ' Display and edit formats match, so a date is shown in the same form it is typed.
        rep.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        rep.DisplayFormat.FormatString = g_DateFormat
        rep.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        rep.EditFormat.FormatString = g_DateFormat
    End Sub

    Private Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As String
        ' For example, name "XtraFrmRetrieveAddInfo_L", user "U1" and company 3 give
        ' StartupPath\Customization\XtraFrmRetrieveAddInfo_L_U1_3.xml.
        Return IO.Path.Combine(Application.StartupPath & "\Customization", strName & "_" & strUserID & "_" & intCompanyID & ".xml")
    End Function

    ''' <summary>Restores the layout the user saved; True when there was one.</summary>
    Private Function LoadLayout_LayoutControl(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As Boolean
        Dim strFile As String = LayoutFile(strName & "_" & lyc.Name, strUserID, intCompanyID)
        ' Without a file the designer layout stays, and False makes Load take the branch that
        ' resets the padding upgrade.
        If Not IO.File.Exists(strFile) Then Return False
        lyc.RestoreLayoutFromXml(strFile)
        Return True
    End Function

    Private Sub LoadLayout_XtraGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        UserLayoutFile.Restore(view, strName & "_" & view.Name, strUserID, intCompanyID)
    End Sub

    ''' <summary>The grid takes the program's grid look, then the user's saved columns.</summary>
    Private Sub ApplyGridLookAndFeel_XtraGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        ' Load restores the grid layout again after this, so the saved column state is applied
        ' twice.
        Common.ApplyDefaultSkinGridView(view)
        Call LoadLayout_XtraGrid(view, strName, strUserID, intCompanyID)
    End Sub

    ''' <summary>Keeps the user's grid columns and screen layout.</summary>
    Private Sub PLP_SaveGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        UserLayoutFile.Save(view, strName & "_" & view.Name, strUserID, intCompanyID)
    End Sub

    Private Sub PLP_SaveLayoutControlLayout(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        Dim strFile As String = LayoutFile(strName & "_" & lyc.Name, strUserID, intCompanyID)
        ' Creates the Customization folder when it is missing; an existing folder is left as it
        ' is.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFile))
        lyc.SaveLayoutToXml(strFile)
    End Sub
#End Region

End Class
