' Drives the stock-release screen. It fills lookup combos of reserved items and reservation
' transaction numbers, loads the reserved stock lines of one transaction into the grid, checks the
' grid rows before a release, totals the selected hold quantities and builds search filters.
' SQLFilter is read once by the transaction-combo loader: when it holds text, the first real
' transaction is selected and its lines are loaded, and then the filter is cleared. The Load
' handler applies skins, localization, saved layouts and admin-only customization buttons. The
' filter button reloads the grid from an item search instead of a transaction number.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmStockRelease
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Fields"

    ''' <summary>
    ''' Filter passed to Get_Reserve_No when the transaction combo loads; it is reset to empty right
    ''' after that load, so it affects one load only.
    ''' </summary>
    Private mstrSQLFilter As String

    ''' <summary>
    ''' Lets a caller set the filter before the transaction combo is loaded.
    ''' </summary>
    Public Property SQLFilter() As String
        Get
            Return mstrSQLFilter
        End Get
        Set(ByVal value As String)
            mstrSQLFilter = value
        End Set
    End Property

#End Region

#Region "MISC: LOADERS, CLEANER, COMBOS, SEARCH"

    ''' <summary>
    ''' Binds the item-code lookup to the reserved items of the active company and shows only the
    ''' code column. The returned table must contain the four hidden columns, because each is looked
    ''' up by name and then changed.
    ''' </summary>
    Private Sub pnLoadComboReleaseItem()
        Dim dtsComboReleaseItem As New DataSet
        Dim drwComboReleaseItem As DataRow

        dtsComboReleaseItem = objStockReserve.Get_Reserved_Item(g_strCompany, oActiveCompany)
        ' A blank code row at index 0 gives the user a "no item" choice at the top of the list.
        drwComboReleaseItem = dtsComboReleaseItem.Tables(0).NewRow()
        drwComboReleaseItem(gc_ITEM_CODE) = ""
        dtsComboReleaseItem.Tables(0).Rows.InsertAt(drwComboReleaseItem, 0)

        With cboRItemCode.Properties
            .DataSource = dtsComboReleaseItem.Tables(0)
            .DisplayMember = gc_ITEM_CODE
            .ValueMember = gc_ITEM_CODE
            cboRItemCode.Properties.View.BestFitColumns()
            cboRItemCode.Properties.View.Columns(gc_ITEM_NAME).Visible = False
            cboRItemCode.Properties.View.Columns(gc_ITEM_TYPE_ID).Visible = False
            cboRItemCode.Properties.View.Columns(gc_ITEM_DESC).Visible = False
            cboRItemCode.Properties.View.Columns(gc_ITEM_COMMENT).Visible = False
        End With

        Call NullText_BestFit_of_LookUpEdit(cboRItemCode)

        FormatComboBox(cboRItemCode)
    End Sub

    ''' <summary>
    ''' Binds the transaction lookup. A DBNull row is inserted at index 0, so real transactions
    ''' start at row 1. For example, if Get_Reserve_No returns T1 and T2, the list becomes (empty,
    ''' T1, T2), and row 1 is T1.
    ''' </summary>
    Private Sub pnLoadComboReleaseTransactionNo()
        Dim dtsComboReleaseTransactionNo As New DataSet
        Dim drwComboReleaseTransactionNo As DataRow

        dtsComboReleaseTransactionNo = objStockReserve.Get_Reserve_No(g_strCompany, oActiveCompany, mstrSQLFilter)
        drwComboReleaseTransactionNo = dtsComboReleaseTransactionNo.Tables(0).NewRow()
        drwComboReleaseTransactionNo(gc_TXN_NO) = DBNull.Value
        dtsComboReleaseTransactionNo.Tables(0).Rows.InsertAt(drwComboReleaseTransactionNo, 0)

        With cboRTxnNo
            .Properties.DataSource = dtsComboReleaseTransactionNo.Tables(0)
            .Properties.DisplayMember = gc_TXN_NO
            .Properties.ValueMember = gc_TXN_NO
            .Properties.View.BestFitColumns()
        End With
        FormatComboBox(cboRTxnNo)

        ' Auto-selection happens only when a non-blank filter was supplied. Row 1 is taken because
        ' row 0 is the inserted empty entry.
        If Not mstrSQLFilter Is Nothing AndAlso Not mstrSQLFilter.Trim() = String.Empty Then
            If cboRTxnNo.Properties.DataSource IsNot Nothing Then
                cboRTxnNo.Properties.View.SelectRow(1)
                Dim txnValue As String = CStr(cboRTxnNo.Properties.View.GetRowCellValue(1, cboRTxnNo.Properties.ValueMember))
                cboRTxnNo.EditValue = txnValue
                ' Sets the combo value and loads that transaction's stock lines straight away, so
                ' the user lands on a filled grid.
                Call pnLoadGridRelease(txnValue)
            End If

        End If
        ' Cleared so that any later load of this combo lists transactions with an empty filter and
        ' does not auto-select.
        mstrSQLFilter = String.Empty


    End Sub

    ''' <summary>
    ''' Loads the reserved stock lines of one transaction. It builds an "AND a.txn_no = '...'"
    ''' clause with single quotes doubled, so a key O'1 becomes 'O''1'. It then binds the result
    ''' through a DataView and restores the user's saved column layout for this grid.
    ''' </summary>
    Private Sub pnLoadGridRelease(ByVal par_strTransactionkey As String)
        Dim objStockInfoSet As DataSet
        Dim objStockInfoview As DataView
        Dim objStockDatavmgr As DataViewManager

        Dim str_sql As New StringBuilder
        str_sql.Append("AND a.txn_no = '" & Replace(par_strTransactionkey, "'", "''") & "'")

        ' The grid is unbound before querying, so an empty result leaves an empty grid rather than
        ' the previous transaction's rows.
        gc.DataSource = Nothing

        objStockInfoSet = New DataSet
        objStockInfoSet = objStockReserve.Get_Reserve_Stock_Info(g_strCompany, oActiveCompany, str_sql.ToString)

        ' A missing dataset, a dataset with no tables and an empty table are all treated the same:
        ' an info message is shown and the grid stays empty.
        If objStockInfoSet Is Nothing OrElse _
             objStockInfoSet.Tables.Count = 0 OrElse _
             objStockInfoSet.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        objStockDatavmgr = New DataViewManager(objStockInfoSet)
        objStockInfoview = objStockDatavmgr.CreateDataView(objStockInfoSet.Tables(0))

        gc.DataSource = objStockInfoview
        ' Auto width is turned off so that columns keep their own widths instead of being squeezed
        ' to the grid width.
        gv.OptionsView.ColumnAutoWidth = False

        pnRestoreGridViewLayout(gv, gc_Form_Name_Release_Stock_qty, oCurrentUser.UserID, oActiveCompany)

        ' Puts the cursor on the Select cell of the first row, ready for ticking rows.
        gv.SelectCell(0, gv.Columns(gc_SELECT))
        gv.Focus()


    End Sub

    ''' <summary>
    ''' Returns True only when the grid has rows, every row (ticked or not) has a transaction
    ''' number, a hold quantity above zero that does not exceed its stock quantity, and at least one
    ''' row is ticked. The first failing row gets a message, focus and a column error. Exit Function
    ''' then returns the default False.
    ''' </summary>
    Private Function bConfirmToRelease() As Boolean
        Dim bConfirm As Boolean = False

        If gv.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim bCheck As Boolean = False
            Dim i As Integer
            For i = 0 To gv.RowCount - 1
                If CBool(gv.GetRowCellValue(i, gc_SELECT)) Then
                    bCheck = True
                End If

                ' ToString turns a DBNull cell into an empty string, so a null transaction number
                ' fails this check too.
                If gv.GetRowCellValue(i, gc_TXN_NO).ToString() = String.Empty Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0018, My.Resources.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = i
                    gv.SelectRow(i)
                    gv.SetColumnError(gv.Columns(gc_TXN_NO), My.Resources.Resources.msg_0018, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.Focus()
                    Exit Function
                End If

                If CDbl(gv.GetRowCellValue(i, gc_HOLD_QTY)) <= 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0021, My.Resources.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = i
                    gv.SelectRow(i)
                    gv.SetColumnError(gv.Columns(gc_HOLD_QTY), My.Resources.Resources.msg_0021, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.Focus()
                    Exit Function
                End If

                ' Example: hold 5 against stock 3 fails here with msg_0020. Hold 3 against stock 3
                ' passes.
                If CDbl(gv.GetRowCellValue(i, gc_HOLD_QTY)) > CDbl(gv.GetRowCellValue(i, gc_STOCK_QTY)) Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0020, My.Resources.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = i
                    gv.SelectRow(i)
                    gv.SetColumnError(gv.Columns(gc_HOLD_QTY), My.Resources.Resources.msg_0020, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.Focus()
                    Exit Function
                End If
                ' The column error is cleared after each row that passes, so a fixed error
                ' disappears once every row is valid.
                gv.SetColumnError(gv.Columns(gc_HOLD_QTY), Nothing)
            Next

            ' bCheck is gathered over all rows. If none is ticked, msg_0022 is shown and the
            ' function returns False.
            If bCheck = False Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0022, My.Resources.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Return True
            End If
        End If

        ' Reached only when the grid is empty or no row is ticked, and bConfirm is still False at
        ' that point.
        Return bConfirm

    End Function

    ''' <summary>
    ''' Puts the screen into read-only mode: select-all, the release panel and its inputs, the pick
    ''' and release buttons and grid editing are all switched off.
    ''' </summary>
    Private Sub pnDisableCheckBox()
        chkAll.Enabled = False

        'disable panel dock release information
        dpnlRelease.Enabled = False
        cmdPickRls.Enabled = False
        cmdRelease.Enabled = False
        chkRReserveCol9.Enabled = False
        chkRReserveCol10.Enabled = False
        dtpRReserveCol11.Enabled = False
        dtpRReserveCol12.Enabled = False
        spnRReserveCol13.Enabled = False
        spnRReserveCol14.Enabled = False
        memoRReserveCol15.Enabled = False

        'disable editting of records
        gv.OptionsBehavior.Editable = False

    End Sub

    ''' <summary>
    ''' Sums the hold quantity of ticked rows only and rounds to g_deci_qty decimals using
    ''' Math.Round's default round-half-to-even. With g_deci_qty = 1, 1.25 + 2.5 = 3.75 shows as
    ''' 3.8.
    ''' </summary>
    Private Sub pnCalculateTotalQuantity()
        Dim dblTotalQty As Double = 0

        Dim i As Integer
        For i = 0 To gv.RowCount - 1
            If CBool(gv.GetRowCellValue(i, gc_SELECT)) Then
                dblTotalQty += CDbl(gv.GetRowCellValue(i, gc_HOLD_QTY))
            End If
        Next

        lblTotalQty.Text = Math.Round(dblTotalQty, g_deci_qty).ToString

    End Sub

    ''' <summary>
    ''' Rebuilds the item-code and serial-number filters from the input boxes. Each filter is an
    ''' escaped LIKE '%text%' clause, with a plain display copy alongside. A blank input resets both
    ''' builders to empty.
    ''' </summary>
    Private Sub pnSearch()
        If Not cboRItemCode.Text.Trim() = String.Empty Then
            objSearchCriteria.m_strItemCodeFilter = New StringBuilder()
            objSearchCriteria.m_strDisplayItemCodeFilter = New StringBuilder()
            objSearchCriteria.m_strItemCodeFilter.Append(" AND cims.item_code Like '%" & fnEscapeSQL(cboRItemCode.Text.Trim()) & "%'" & vbNewLine)
            objSearchCriteria.m_strDisplayItemCodeFilter.Append(cboRItemCode.Text.Trim())
        Else
            objSearchCriteria.m_strItemCodeFilter = New StringBuilder()
            objSearchCriteria.m_strDisplayItemCodeFilter = New StringBuilder()
        End If

        If Not txtRSerialNo.Text.Trim() = String.Empty Then
            objSearchCriteria.m_strSerialNoFilter = New StringBuilder()
            objSearchCriteria.m_strDisplaySerialNoFilter = New StringBuilder()
            objSearchCriteria.m_strSerialNoFilter.Append(" AND clot.lot_no Like '%" & fnEscapeSQL(txtRSerialNo.Text.Trim()) & "%'" & vbNewLine)
            objSearchCriteria.m_strDisplaySerialNoFilter.Append(txtRSerialNo.Text.Trim())
        Else
            objSearchCriteria.m_strSerialNoFilter = New StringBuilder()
            objSearchCriteria.m_strDisplaySerialNoFilter = New StringBuilder()
        End If

        ' The location and stock-table filters are not built here, but they must already be
        ' non-Nothing because ToString is called on them. This routine only ever sets m_SearchOK
        ' to False, when all four filters are empty.
        If objSearchCriteria.m_strItemCodeFilter.ToString() = String.Empty AndAlso objSearchCriteria.m_strLocationCodeFilter.ToString() = String.Empty AndAlso objSearchCriteria.m_strSerialNoFilter.ToString() = String.Empty AndAlso objSearchCriteria.m_strStockTableFilter.ToString = String.Empty Then
            objSearchCriteria.m_SearchOK = False
        End If

    End Sub

#End Region

#Region "EVENTS"

    ''' <summary>
    ''' Maximizes the window; it carries no Handles clause.
    ''' </summary>
    Private Sub XtraFrmStockTxnReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub XtraFrmStockTxnReport_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        Me.BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        Common.ApplyDefaultSkinGridView(gv, gc)

        Dim lclsChronosLocalization As clsChronosLocalization
        Dim boolldlg_unlock_show_column_chooser As Boolean
        Dim boolldlg_unlock_adjust_layout As Boolean

        ' Layout unlock states are read per form, user and company for the main layout and the
        ' dock-panel layout.
        boolldlg_unlock_show_column_chooser = fnIsLayoutUnlocked(lycMain, gc_Frm_Name, oCurrentUser.UserID, oActiveCompany)
        boolldlg_unlock_adjust_layout = fnIsLayoutUnlocked(lycRDockPanel, gc_Frm_Name, oCurrentUser.UserID, oActiveCompany)

        ' Tooltips are replaced with resource strings only when the configured language differs
        ' from the default culture.
        If My.Settings.language <> g_strDefaultCulture Then
            cmdShowCustForm.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            cmdShowCustForm.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
            cmdShowCustFormDP.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            cmdShowCustFormDP.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        ' Localization runs with its flag True only when both layouts are unlocked.
        If boolldlg_unlock_show_column_chooser AndAlso boolldlg_unlock_adjust_layout Then
            lclsChronosLocalization = New clsChronosLocalization(Me, True)
            lclsChronosLocalization.Localize()

        Else
            'To convert the My.Settings.msg_unlock_padding value  from True(from 2.4.8.0)  to false(before 2.4.8.0)
            If My.Settings.UpgUnlockPad Then
                ' Resetting the flag in the locked case makes the padding-upgrade block at the end
                ' of this handler run again and set the flag back to True.
                My.Settings.UpgUnlockPad = False
            End If

            lclsChronosLocalization = New clsChronosLocalization(Me, False)
            lclsChronosLocalization.Localize()
        End If

        'Apply GridView Layout (Use for Rreserve datail)
        pnRestoreGridView(gv, gc_Form_Name, oCurrentUser.UserID, oActiveCompany)

        Call XtraFrmStockRelease_FormClosed(sender, e)

        ' The unit-quantity column may be absent from the restored view, so it is tinted only if
        ' found.
        If gv.Columns(gc_UNIT_QTY) Is Nothing = False Then
            gv.Columns(gc_UNIT_QTY).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        End If


        ' Layout customization files are saved to and restored from the same application subfolder
        ' for both layout controls.
        lycMain.OptionsCustomizationForm.DefaultRestoreDirectory = ApplicationDirectory & gc_CustomizationFolder
        lycMain.OptionsCustomizationForm.DefaultSaveDirectory = ApplicationDirectory & gc_CustomizationFolder
        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True

        lycRDockPanel.OptionsCustomizationForm.DefaultRestoreDirectory = ApplicationDirectory & gc_CustomizationFolder
        lycRDockPanel.OptionsCustomizationForm.DefaultSaveDirectory = ApplicationDirectory & gc_CustomizationFolder
        lycRDockPanel.OptionsCustomizationForm.ShowPropertyGrid = True

        ' Only admin users can open the layout customization forms.
        If fnIsAdminUser(oCurrentUser) Then
            cmdShowCustForm.Enabled = True
            cmdShowCustFormDP.Enabled = True
        Else
            cmdShowCustForm.Enabled = False
            cmdShowCustFormDP.Enabled = False
        End If


        'Upgrade layout pad
        If My.Settings.UpgUnlockPad = False Then
            ' Runs when the flag is False: the padding is upgraded on both layouts, and the flag
            ' is set so this happens once until it is reset again.
            clsUpgradePadding.UpgradePad(lycMain, g_strPad)
            clsUpgradePadding.UpgradePad(lycRDockPanel, g_strPad)
            My.Settings.UpgUnlockPad = True
        End If

    End Sub

    ''' <summary>
    ''' Clears the owner and focuses the transaction combo; it carries no Handles clause.
    ''' </summary>
    Private Sub XtraFrmStockRelease_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Owner = Nothing
        cboRTxnNo.Focus()
    End Sub

    Private Sub XtraFrmStockRelease_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Esc (character 27) closes the form. A form-level KeyPress sees keys typed into child
        ' controls only when KeyPreview is on.
        If e.KeyChar = ChrW(27) Then
            Call cmdClose_Click(sender, e)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing is routed through the main form's tab close handler, so the form is closed as a
        ' tab.
        g_frmMain.XtraTabControlMain_CloseButtonClick(Me, e)
    End Sub

    ''' <summary>
    ''' Opens the inventory item search, seeded with the combo text. On success, the returned where
    ''' clause filters Get_Reserve_Stock_Info and the grid is rebound and laid out as in
    ''' pnLoadGridRelease. An empty result shows msg_0016 instead.
    ''' </summary>
    Private Sub cmdRFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRFilter.Click
        m_sbReleaseFilter = New StringBuilder()
        Dim objSearchResult As SearchItemResult = XtraFrmSearchItem.SearchItemResults(cboRItemCode.Text.Trim(), True, ItemType.Inventory)
        If objSearchResult.bStatus Then
            m_sbReleaseFilter.Append("" & objSearchResult.strWhereClause & "")
            gc.DataSource = Nothing
            Dim dtsStockInfo As New DataSet
            dtsStockInfo = objStockReserve.Get_Reserve_Stock_Info(g_strCompany, oActiveCompany, m_sbReleaseFilter.ToString())
            If dtsStockInfo Is Nothing OrElse _
                 dtsStockInfo.Tables.Count = 0 OrElse _
                 dtsStockInfo.Tables(0).Rows.Count = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0016, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim dvwStockInfo As DataView
            Dim dvmStockInfo As New DataViewManager(dtsStockInfo)
            dvwStockInfo = dvmStockInfo.CreateDataView(dtsStockInfo.Tables(0))
            gc.DataSource = dvwStockInfo
            gv.OptionsView.ColumnAutoWidth = False
            pnRestoreGridViewLayout(gv, gc_Form_Name_Release_Stock_qty, oCurrentUser.UserID, oActiveCompany)
            ' The combo value is cleared and its NullText shows the first chosen code, so the
            ' combo displays the searched item without selecting a list row. Both count branches
            ' show that same first code.
            cboRItemCode.EditValue = Nothing
            If objSearchResult.arrItemCode.Count = 1 Then
                cboRItemCode.Properties.NullText = objSearchResult.arrItemCode(0).ToString()
            ElseIf objSearchResult.arrItemCode.Count > 1 Then
                cboRItemCode.Properties.NullText = objSearchResult.arrItemCode(0).ToString() & ""
            End If
        End If
    End Sub

#End Region

End Class
