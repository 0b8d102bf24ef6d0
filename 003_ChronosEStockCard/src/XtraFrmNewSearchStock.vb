' Lists the available stock for one item code and UOM, lets the user tick rows and enter a
' quantity for each, and hands the choice back through public fields. The caller fills the
' disabled txtItemCode and txtUOM before the form loads, because Load reads them to run
' clsOUT.SearchStockCommon. The grid is bound to a view over m_dsSelectedStock, so the Pick and
' LogicalQty edits land in that DataSet. The caller reads it once g_isSelectedStockProceed is
' True. Cancel sets the DataSet to Nothing, and closing saves the grid and layout unless
' g_isNeedToSaveLayout was cleared.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class XtraFrmNewSearchStock
    ''' <summary>
    ''' Result DataSet for the caller, a copy of the search result plus the added Pick and
    ''' LogicalQty columns; Nothing after cancel or a failed search.
    ''' </summary>
    Public m_dsSelectedStock As DataSet = Nothing
    ''' <summary>
    ''' Set only by cmdOk after every ticked row passes its checks, so the caller can tell OK from
    ''' any other close.
    ''' </summary>
    Public g_isSelectedStockProceed As Boolean = False
    ''' <summary>
    ''' Cleared when Load closes or stops early, so an unpopulated grid layout is not saved over the
    ''' user's stored one.
    ''' </summary>
    Public g_isNeedToSaveLayout As Boolean = True
    Dim RepositoryItemColorEdit1 As New RepositoryItemColorEdit

    ''' <summary>
    ''' Both layouts are keyed by form name plus control name, user and company, matching the keys
    ''' that Load restores with.
    ''' </summary>
    Private Sub XtraFrmNewSearchStock_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If g_isNeedToSaveLayout Then
            GridSaveLayout(gv, Me.Name & "gv", M_CLIENT.UserID, G_HQPK_CompanyID)
        End If

        If g_isNeedToSaveLayout Then
            LayoutControlSaveLayout(Me.LayoutControl1, Me.Name & "LayoutControl1", M_CLIENT.UserID, G_HQPK_CompanyID)
        End If
    End Sub

    ''' <summary>
    ''' Escape behaves exactly like the Cancel button, which discards the selection.
    ''' </summary>
    Private Sub XtraFrmNewSearchStock_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then
            cmdCancel_Click(sender, e)
        End If
    End Sub

    Private Sub XtraFrmNewCustomerPICK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Common.ApplyDefaultSkin(Me)

        'Get from LOCAL XML layout file
        Common.ApplyDefaultSkinGridView(gv, gc, False, False)
        ' The returned flag decides both the localization mode and whether the padding upgrade
        ' below is forced.
        Dim g_isNeedToReset As Boolean = LayoutControlRestoreLayout(Me.LayoutControl1, Me.Name & "LayoutControl1", M_CLIENT.UserID, G_HQPK_CompanyID)
        gc.RepositoryItems.Add(RepositoryItemColorEdit1)

        'Localization now it self follow HQPOS localization Settings instead of EStockCard Settings
        Dim m_clsChronosLocalization As clsChronosLocalization
        If g_isNeedToReset Then
            m_clsChronosLocalization = New clsChronosLocalization(Me, True)
            m_clsChronosLocalization.Localize()
        Else
            ' On the non-reset path the flag is cleared, so the padding upgrade at the next check
            ' always runs. On the reset path it runs only while the setting is still False.
            If My.Settings.UpgFrmSearchStockPad Then
                My.Settings.UpgFrmSearchStockPad = False
            End If
            m_clsChronosLocalization = New clsChronosLocalization(Me, False)
            m_clsChronosLocalization.Localize()
        End If

        If My.Settings.UpgFrmSearchStockPad = False Then
            clsUpgradePadding.UpgradePad(Me.LayoutControl1, G_MDIMain)
            My.Settings.UpgFrmSearchStockPad = True
        End If

        txtItemCode.Enabled = False
        txtUOM.Enabled = False
        txtRequiredQty.Enabled = False

        '========================== Search Stock ========================
        Dim m_searchOUTResult As New SearchOUTResult()
        Dim m_searchOUTParams As New SearchOUTParams()
        ' The item code is XML-escaped and wrapped in parentheses to form the item filter sent to
        ' the search.
        m_searchOUTParams.m_StrItemCodeFilter = "(" & XMLString(txtItemCode.Text.Trim) & ")"
        m_searchOUTParams.ItemRetrieveUOM = txtUOM.Text.Trim
        m_searchOUTParams.m_CompanyID = G_HQPK_CompanyID
        m_searchOUTParams.GetAllStockInfo = ReturnStockResultList.ForPickingListWithConvertQty
        m_searchOUTParams.ExcludedNonAvailableStock = True
        m_searchOUTParams.DefaultRetrieveQty = True
        m_searchOUTResult = clsOUT.SearchStockCommon(m_searchOUTParams, g_DBsetting)

        ' Status 0 and any code other than -1, -2 or -3 fall through to binding. Each of those
        ' three shows the returned message, clears the result and layout saving, and closes the
        ' form.
        If Not m_searchOUTResult Is Nothing Then
            Select Case m_searchOUTResult.m_ReturnStatusCode
                Case 0
                Case -1
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, m_searchOUTResult.m_ReturnStatusMsg, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    m_dsSelectedStock = Nothing
                    g_isNeedToSaveLayout = False
                    Me.Close()
                    Return
                Case -2
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, m_searchOUTResult.m_ReturnStatusMsg, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    m_dsSelectedStock = Nothing
                    g_isNeedToSaveLayout = False
                    Me.Close()
                    Return
                Case -3
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, m_searchOUTResult.m_ReturnStatusMsg, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    m_dsSelectedStock = Nothing
                    g_isNeedToSaveLayout = False
                    Me.Close()
                    Return
            End Select

            m_dsSelectedStock = New DataSet
            ' A copy is kept, so the columns added below change only this form's DataSet.
            If Not m_searchOUTResult.m_ReturnDataSet Is Nothing Then m_dsSelectedStock = m_searchOUTResult.m_ReturnDataSet.Copy
            ' With no rows the form shows a message and stays open with an empty grid, and its
            ' layout is not saved on close.
            If m_dsSelectedStock Is Nothing OrElse m_dsSelectedStock.Tables.Count = 0 OrElse _
            m_dsSelectedStock.Tables(0).Rows.Count = 0 Then
                g_isNeedToSaveLayout = False
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' Pick and LogicalQty exist only client-side: Pick marks a chosen row and LogicalQty
            ' holds the quantity to take.
            m_dsSelectedStock.Tables(0).Columns.Add("Pick", GetType(Boolean))
            m_dsSelectedStock.Tables(0).Columns.Add("LogicalQty", GetType(Double))

            'Create DataViewManager and DataView
            gc.DataSource = Nothing
            Dim dvm As New DataViewManager(m_dsSelectedStock)
            Dim dv As DataView = dvm.CreateDataView(m_dsSelectedStock.Tables(0))
            gc.DataSource = dv

            gv.OptionsView.ColumnAutoWidth = False
            gv.OptionsBehavior.AutoPopulateColumns = True
            ' Pick must exist as a grid column here; it is placed again below after the user
            ' layout is restored.
            gv.Columns("Pick").VisibleIndex = 0
            ' Every column is made read-only with a translated caption; only Pick and LogicalQty
            ' are re-enabled afterwards.
            For index_SelectOutRow As Integer = 0 To gv.Columns.Count - 1
                gv.Columns(index_SelectOutRow).OptionsColumn.AllowEdit = False
                gv.Columns(index_SelectOutRow).Caption = Translation(gv.Columns(index_SelectOutRow).FieldName)
            Next

            ' Each row starts unticked with LogicalQty equal to AvailableQty, so ticking a row
            ' without editing takes the whole available quantity.
            For index_row As Integer = 0 To gv.RowCount - 1
                gv.SetRowCellValue(index_row, "LogicalQty", gv.GetRowCellValue(index_row, "AvailableQty"))
                gv.SetRowCellValue(index_row, "Pick", "False")
            Next

            gv.Columns("Pick").OptionsColumn.AllowEdit = True
            gv.Columns("LogicalQty").OptionsColumn.AllowEdit = True
            gv.Columns("AvailableQty").AppearanceCell.BackColor = Color.LightYellow
            gv.Columns("ItemUOM").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            If Not gv.Columns("STK_71") Is Nothing Then gv.Columns("STK_71").Caption = "Batch No" 'This column representing "BatchNo"
            If Not gv.Columns("STK_72") Is Nothing Then gv.Columns("STK_72").Caption = "Expired Date" 'This column representing "ExpiredDate"

            gv.OptionsView.ShowAutoFilterRow = True
            ' The saved user layout and column filters are applied after the defaults, so they
            ' override them. Common.ReplaceGridColumnNameWithLookupSettingLabel then relabels
            ' columns from the label settings.
            GridLoadLayoutForUser(gv, Me.Name & "gv", M_CLIENT.UserID, G_HQPK_CompanyID)
            LoadGVColumnFilterForUser(gv, Me.Name & "gv", M_CLIENT.UserID, G_HQPK_CompanyID)
            Common.ReplaceGridColumnNameWithLookupSettingLabel(g_DBsetting, gv, G_HQPK_CompanyID, Nothing, False, Common.LabelSettingSet.Both)

            ' The checkbox editor, fixed 30-pixel width, position and hidden caption are reapplied
            ' after the user layout, so a stored layout cannot change them.
            If Not gv.Columns("Pick") Is Nothing Then
                gv.Columns("Pick").ColumnEdit = RepChkEdit
                gv.Columns("Pick").OptionsColumn.AllowSize = False
                gv.Columns("Pick").Width = 30
                gv.Columns("Pick").OptionsColumn.FixedWidth = True
                gv.Columns("Pick").VisibleIndex = 1
                gv.Columns("Pick").OptionsColumn.ShowCaption = False
            End If
            g_isNeedToSaveLayout = True
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_dsSelectedStock = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' PostEditor commits the checkbox at once, so Pick in the data source reflects the click
    ''' without the user leaving the cell.
    ''' </summary>
    Private Sub RepChkEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepChkEdit.Click
        gv.PostEditor()
    End Sub

    ''' <summary>
    ''' Scans all rows and stops at the first ticked row that fails a check, focusing it. The form
    ''' closes with g_isSelectedStockProceed set only if at least one row is ticked and all ticked
    ''' rows pass.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim anyMatch As Boolean = False
        For index_selectout As Integer = 0 To gv.RowCount - 1
            If CBool(gv.GetRowCellValue(index_selectout, "Pick")) Then
                'Make sure that the stock that we pick has valid UOM ratio
                If gv.GetRowCellValue(index_selectout, "ConvertUOMRatio").ToString = String.Empty Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PICK_GET_CONVERT_UOM_RATIO_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = index_selectout
                    gv.SelectRow(index_selectout)
                    gv.Focus()
                    Return
                End If

                ' A ticked row needs a positive LogicalQty; on failure the column is flagged with
                ' a critical error, which is cleared again when a later row passes.
                If Common.GetDouble(gv.GetRowCellValue(index_selectout, "LogicalQty")) <= 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = index_selectout
                    gv.SelectRow(index_selectout)
                    gv.FocusedColumn = gv.Columns("LogicalQty")
                    gv.SetColumnError(gv.Columns("LogicalQty"), My.Resources.Msg_ENTER_REQUIRED_QTY, ErrorType.Critical)
                    gv.Focus()
                    Return
                Else
                    gv.SetColumnError(gv.Columns("LogicalQty"), Nothing)
                End If
                anyMatch = True
            End If
        Next

        If (anyMatch = False) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PICK_SELECT_ITEM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        g_isSelectedStockProceed = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates an edited LogicalQty against AvailableQty after rounding both to G_UOM_round_digit
    ''' places. On an invalid value it restores the quantity and unticks the row. On a valid one it
    ''' divides the quantity by ConvertUOMRatio, stores the result and ticks the row.
    ''' </summary>
    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles gv.CellValueChanged
        Dim fQty As Double = 0
        Dim stockConvertRatio As Double = 1
        If e.Column.FieldName = "LogicalQty" And gv.IsValidRowHandle(e.RowHandle) Then
            fQty = 0
            If gv.GetRowCellValue(gv.FocusedRowHandle, "ItemUOM").ToString = String.Empty Or gv.GetRowCellValue(e.RowHandle, "LogicalQty").ToString = String.Empty Then
                Return
            End If

            ' The comparison uses rounded values, so with 2 digits an entry of 0.004 rounds to 0
            ' and is rejected as not positive.
            If System.Math.Round(CDbl(gv.GetRowCellValue(e.RowHandle, "LogicalQty")), G_UOM_round_digit) <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_REQUIRED_QTY_MUST_POSITIVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.GetDataRow(e.RowHandle)("LogicalQty") = gv.GetRowCellValue(e.RowHandle, "AvailableQty")
                gv.GetDataRow(e.RowHandle)("Pick") = False
                Return
            ElseIf System.Math.Round(CDbl(gv.GetRowCellValue(e.RowHandle, "LogicalQty")), G_UOM_round_digit) > System.Math.Round(CDbl(gv.GetRowCellValue(e.RowHandle, "AvailableQty")), G_UOM_round_digit) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_REQUIRED_QTY_MUST_LESS_AVAI_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.GetDataRow(e.RowHandle)("LogicalQty") = gv.GetRowCellValue(gv.FocusedRowHandle, "AvailableQty")
                gv.GetDataRow(e.RowHandle)("Pick") = False
                Return
            Else
                ' The ratio stays 1 when ConvertUOMRatio is DBNull or not positive, so the
                ' quantity is then only rounded.
                If Not Convert.IsDBNull(gv.GetRowCellValue(e.RowHandle, "ConvertUOMRatio")) Then
                    If CDbl(gv.GetRowCellValue(e.RowHandle, "ConvertUOMRatio")) > 0 Then
                        stockConvertRatio = CDbl(gv.GetRowCellValue(e.RowHandle, "ConvertUOMRatio"))
                    End If
                End If
                ' With an entry of 12 and a ConvertUOMRatio of 6 this stores 2; with a ratio of 4
                ' and an entry of 10, 2.5 is stored.
                fQty = System.Math.Round(CDbl(gv.GetRowCellValue(e.RowHandle, "LogicalQty")) / stockConvertRatio, G_UOM_round_digit)
                gv.GetDataRow(e.RowHandle)("LogicalQty") = fQty
                If fQty > 0 Then
                    gv.GetDataRow(e.RowHandle)("Pick") = True
                End If
            End If

            ' Values are written straight to the DataRow, so the row is refreshed to show the new
            ' LogicalQty and Pick.
            gv.RefreshRow(e.RowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Rejects a negative rounded quantity before it is committed. Zero passes here and is rejected
    ''' by CellValueChanged, and non-numeric input is not checked here.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        If gv.FocusedColumn.FieldName = "LogicalQty" AndAlso IsNumeric(e.Value) Then
            Dim fQty As Double = Common.GetDouble(e.Value)
            fQty = System.Math.Round(fQty, G_UOM_round_digit)
            If fQty < 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_REQUIRED_QTY_MUST_POSITIVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.ErrorText = My.Resources.Msg_OUT_REQUIRED_QTY_MUST_POSITIVE
                e.Valid = False
            End If
        End If
    End Sub
End Class
