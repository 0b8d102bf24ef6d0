' Runs the item master form's lookups, checks and unit-of-measure (UOM) matrix grid. Form-level
' fields hold the current mode, the row being edited and the DataSets that feed the lookups and
' UOM grids. The category and group handlers save a typed entry and then append it to
' gm_dsItemCategory or gm_dsItemGroup. The fill button writes ratios into gm_dsDefUOMMatrix and
' then calls PopOtherUOMGrid. A change of item type sets the retrieve method, and that change in
' turn enables or locks the shelf-life and default OUT UOM editors.
Option Strict Off
Option Explicit On

Imports Chronos.Shared
Imports Utilities
Imports DevExpress.Utils
Imports Chronos.Presentation.ModProduct
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI


Partial Public Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

    ''' <summary>
    ''' Starts as a fixed mode string. txtItemCode_Validated compares it against two other fixed
    ''' strings to decide whether the item code gets a duplicate check.
    ''' </summary>
    Dim gm_strMode As String = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414548)
    Dim gm_clsProduct As New clsItemMaster(goDBCon)
    Dim gm_dsItemInfo As New DataSet
    Dim gm_dsItemUOMMatrix As New DataSet
    Dim gm_dsFreeItemUOMMatrix As New DataSet
    ''' <summary>
    ''' Can be Nothing. cmbItemGroup_ProcessNewValue reads it to restore the previous group when the
    ''' user may not add groups.
    ''' </summary>
    Dim gm_rowEdit As DataRow
    Dim gm_blnEditSame As Boolean = False
    Dim gm_dsDefUOMMatrix As New DataSet 'get default uom matrix
    Dim gm_dsCompanyPriceInfo As New DataSet
    ''' <summary>
    ''' Rows are appended here after a successful save, so the lookup shows the new category without
    ''' reloading from the database.
    ''' </summary>
    Dim gm_dsItemCategory As New DataSet 'for item category lookupedit datasource
    Dim gm_dsItemGroup As New DataSet 'for item group lookupedit datasource
    Dim gm_intDefaultUOMLevel As Integer = 3
    Dim gm_blnCanPaste As Boolean = False
    Dim gm_intLastItemCol As Integer = 20000
    Dim gm_dsSO As New DataSet
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The privilege check runs first, and nothing happens for a blank item code. Otherwise a grid
    ''' control runs the RS029 details query for this item and is shown maximised inside a modal
    ''' report form.
    ''' </summary>
    Private Sub cmdLinkToSupp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinkToSupp.Click
        If Not goUserPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413434)) Then
            XtraMessageBox.Show(LookAndFeel, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413446), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtItemCode.Text.Trim <> String.Empty Then
            Dim strItemCode As String = String.Empty
            Dim uscGrid As XtraUserctrlGC = Nothing
            Dim xFormDefault As XtraFrmReportSub = Nothing
            ' The item code goes through EscapeQuote before it is placed between two fixed
            ' fragments, so a quote inside the code cannot end the criterion string early.
            strItemCode = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413578) + EscapeQuote(txtItemCode.Text.Trim) + Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413636)
            uscGrid = New XtraUserctrlGC(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413644), True, True)
            xFormDefault = New XtraFrmReportSub(Nothing, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413672), Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413700), uscGrid.gc)
            uscGrid.Dock = DockStyle.Fill
            uscGrid.RunReportRS029Details(strItemCode)
            ' The panel is cleared first so that only this grid fills the viewer.
            xFormDefault.pnlViewer.Controls.Clear()
            xFormDefault.pnlViewer.Controls.Add(uscGrid)
            xFormDefault.StartPosition = FormStartPosition.CenterScreen
            xFormDefault.WindowState = FormWindowState.Maximized
            ' ShowDialog blocks until the form closes, so both disposals run only after the user
            ' is done with the report.
            xFormDefault.ShowDialog()
            uscGrid.Dispose()
            xFormDefault.Dispose()
        End If
    End Sub

#Region "Set Tooltip for Item List"

    ''' <summary>
    ''' Supplies per-cell tooltips for the UOM matrix grid only. The Finally block assigns e.Info on
    ''' every path, including both early Returns. A Nothing value there means no tooltip is shown.
    ''' </summary>
    Private Sub ToolTipControllerUOMMatrix_GetActiveObjectInfo(ByVal sender As System.Object, ByVal e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipControllerUOMMatrix.GetActiveObjectInfo
        If e.SelectedControl IsNot GridCtrlUOMMatrix Then Return

        Dim tooltipInfo As ToolTipControlInfo = Nothing
        Try
            'Get the View at the current cursor position
            Dim view As GridView = TryCast(GridCtrlUOMMatrix.GetViewAt(e.ControlMousePosition), GridView)
            ' GetViewAt can return a non-GridView view or nothing under the cursor; in either case
            ' no tooltip is shown.
            If view Is Nothing Then Return

            ' Use CalcHitInfo to get details about which row and column the cursor is over

            Dim info As GridHitInfo = view.CalcHitInfo(e.ControlMousePosition)

            ' Check whether the cursor is over a cell, and that the column is a "dynamic" column
            If info.InRowCell AndAlso (info.Column IsNot view.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413774))) Then

                ' Applies only to data cells outside one excluded column. The CellToolTipInfo
                ' built from the row handle and column tells the controller which cell is hovered,
                ' so the text changes as the mouse moves between cells.
                tooltipInfo = New ToolTipControlInfo(New CellToolTipInfo(info.RowHandle, info.Column, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413798)), GetCaptionGrid(view, info.RowHandle, info.Column), ToolTipIconType.Hand)
                Return
            End If

        Finally
            e.Info = tooltipInfo
        End Try

    End Sub

    ''' <summary>
    ''' Returns an empty string for a column with no caption, which leaves the tooltip blank.
    ''' Otherwise it joins fixed fragments with the row's UOM ID, the cell text and the column
    ''' caption. For example, a UOM ID of CTN, cell text of 12 and caption PCS give
    ''' fragment+CTN+fragment+12+fragment+PCS.
    ''' </summary>
    Private Function GetCaptionGrid(ByVal view As GridView, ByVal rowHandle As Integer, _
     ByVal column As GridColumn) As String
        Dim strCaption As String
        Dim col As GridColumn

        If column.Caption <> "" Then
            strCaption = view.GetRowCellDisplayText(rowHandle, column)
            ' The UOM ID comes from a fixed field of the same row, so every cell in a row shares
            ' it.
            Dim strUOMID As String = view.GetRowCellDisplayText(rowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413810)).ToString
            ' A blank cell is shown as a fixed placeholder instead of an empty value.
            If strCaption.Trim = String.Empty Then
                strCaption = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413824)
            End If
            strCaption = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413830) + strUOMID + Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413840) + strCaption + Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413850) + column.Caption

            For Each col In view.Columns
                If col.VisibleIndex < 0 Then

                End If
            Next
            Return strCaption
        Else
            Return String.Empty
        End If

    End Function

#End Region

    ''' <summary>
    ''' Runs after the editor has validated, so it cannot cancel the change. On a duplicate it shows
    ''' a hint and puts focus back on the code box.
    ''' </summary>
    Private Sub txtItemCode_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItemCode.Validated
        Dim blnNewMode As Boolean = ((gm_strMode = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413856)))
        ' In the second mode a blank code skips the check. In the first mode a blank code is
        ' checked too.
        Dim blnSearchMode As Boolean = ((gm_strMode = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413866) AndAlso txtItemCode.Text.Trim <> String.Empty))

        If blnNewMode Or blnSearchMode Then

            ' Duplicates are checked only within the current company, gk_intCompanyID.
            If Common.IsItemCodeDuplicate(goDBCon, txtItemCode.Text, gk_intCompanyID) Then
                ToolTipItem.ShowHint(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413878), My.Resources.Msg_Title_ERR, txtItemCode, ToolTipLocation.TopRight)
                txtItemCode.Focus()
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' When the fixed key is pressed and the typed text matches an existing list entry, a fixed
    ''' keystroke is sent through SendKeys. Text that does not match is left for ProcessNewValue.
    ''' </summary>
    Private Sub cmbItemCategory_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbItemCategory.KeyPress
        If e.KeyChar = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413976) Then
            If cmbItemCategory.IsDisplayTextValid Then
                SendKeys.Send(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413982))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Decides what happens when the user types a category that is not in the list. An empty entry
    ''' is ignored. Without the privilege the editor is cleared. If the user confirms, the entry is
    ''' saved with the typed text as both code and description.
    ''' </summary>
    Private Sub cmbItemCategory_ProcessNewValue(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs) Handles cmbItemCategory.ProcessNewValue
        If e.DisplayValue.ToString = String.Empty Then
            e.Handled = True
            Exit Sub
        End If

        If Not goUserPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2413996)) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_RETRIEVE_NO_AUTHOR_ACCESS_CONTACT_ADMIN, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            'disable auto add
            cmbItemCategory.EditValue = String.Empty
            cmbItemCategory.Focus()
            e.Handled = True
            Exit Sub
        End If

        ' Answering No clears the editor. Answering Yes saves before anything is added to the
        ' local list.
        If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START + e.DisplayValue.ToString + My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim clsItemCategory As New clsItemCategory(goDBCon)
            Dim rowNew As New clsItemCategory.ItemCategoryTable
            rowNew.strCode = e.DisplayValue.ToString
            rowNew.strDesc = e.DisplayValue.ToString
            rowNew.intCompanyID = gk_intCompanyID
            rowNew.intStatusID = 1
            clsItemCategory.AddInsertRow(rowNew)

            ' Save returns a string, and only the fixed value tested below counts as success.
            Dim strError As String = clsItemCategory.Save()

            If strError <> Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414008) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Setting Handled to False tells the editor the new value was not processed, so it
                ' is not accepted.
                e.Handled = False
            Else
                Dim rowNewVal As DataRow = gm_dsItemCategory.Tables(0).NewRow
                rowNewVal.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414016)) = e.DisplayValue.ToString
                rowNewVal.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414028)) = e.DisplayValue.ToString
                gm_dsItemCategory.Tables(0).Rows.Add(rowNewVal)
                ' AcceptChanges marks the appended row as unchanged, so the lookup DataSet does
                ' not report it as a pending change. The row already exists in the database.
                gm_dsItemCategory.Tables(0).AcceptChanges()
                e.Handled = True
                clsItemCategory = Nothing
                rowNew = Nothing
            End If
        Else
            'disable auto add
            cmbItemCategory.EditValue = String.Empty
            e.Handled = True
            cmbItemCategory.Focus()
        End If

    End Sub

    Private Sub cmbItemGroup_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbItemGroup.KeyPress
        If e.KeyChar = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414054) Then
            If cmbItemGroup.IsDisplayTextValid Then
                SendKeys.Send(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414060))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as the category handler. The difference is that when the privilege is
    ''' missing, the editor goes back to the group stored in gm_rowEdit if there is one, instead of
    ''' always being cleared.
    ''' </summary>
    Private Sub cmbItemGroup_ProcessNewValue(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs) Handles cmbItemGroup.ProcessNewValue
        If e.DisplayValue.ToString = String.Empty Then
            e.Handled = True
            Exit Sub
        End If

        If Not goUserPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414074)) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_RETRIEVE_NO_AUTHOR_ACCESS_CONTACT_ADMIN, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The restore happens only when an edit row exists and its group field is non-empty.
            ' New items fall through to clearing the editor.
            If Me.gm_rowEdit IsNot Nothing AndAlso Me.gm_rowEdit.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414086)) IsNot Nothing AndAlso _
            Me.gm_rowEdit.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414110)).ToString <> String.Empty Then
                cmbItemGroup.EditValue = Me.gm_rowEdit.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414134)).ToString.Trim
                e.Handled = True
            Else
                cmbItemGroup.EditValue = String.Empty
                e.Handled = True
            End If
            Exit Sub
        End If

        If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START + e.DisplayValue.ToString + My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim clsItemGroup As New clsItemGroup(goDBCon)
            Dim rowNew As New clsItemGroup.ItemGroupTable
            rowNew.strCode = e.DisplayValue.ToString
            rowNew.strDesc = e.DisplayValue.ToString
            rowNew.intCompanyID = gk_intCompanyID
            rowNew.intStatusID = 1
            clsItemGroup.AddInsertRow(rowNew)

            Dim strError As String = clsItemGroup.Save()

            ' A failed save leaves gm_dsItemGroup unchanged and rejects the typed value.
            If strError <> Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414158) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Handled = False
            Else
                Dim rowNewVal As DataRow = gm_dsItemGroup.Tables(0).NewRow
                rowNewVal.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414166)) = e.DisplayValue.ToString
                rowNewVal.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414178)) = e.DisplayValue.ToString
                gm_dsItemGroup.Tables(0).Rows.Add(rowNewVal)
                gm_dsItemGroup.Tables(0).AcceptChanges()
                e.Handled = True
            End If
        Else
            'disable auto add
            cmbItemGroup.EditValue = String.Empty
            e.Handled = True
            cmbItemGroup.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Nothing is ignored. When the value equals the fixed string, the shelf-life text is cleared
    ''' and the default OUT UOM is set to Nothing before both are disabled. Re-enabling them does
    ''' not bring the cleared values back.
    ''' </summary>
    Private Sub cmbItemRetrieve_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItemRetrieve.EditValueChanged
        If cmbItemRetrieve.EditValue IsNot Nothing Then
            If cmbItemRetrieve.EditValue.ToString.Trim.Equals(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414204)) Then
                txtShelfLife.Text = String.Empty
                txtShelfLife.Enabled = False
                txtShelfLife.BackColor = Color.LightGray
                cmbDefOUTUOM.EditValue = Nothing
                cmbDefOUTUOM.Enabled = False
                cmbDefOUTUOM.BackColor = Color.LightGray
            Else
                txtShelfLife.Enabled = True
                txtShelfLife.BackColor = Color.White
                cmbDefOUTUOM.Enabled = True
                cmbDefOUTUOM.BackColor = Color.White
            End If
        End If
    End Sub

#Region "Navigation in Grid"

    Private Sub GridViewUOMMatrix_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridViewUOMMatrix.FocusedColumnChanged
        SetFillUOMBtn()
    End Sub

    Private Sub GridViewUOMMatrix_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewUOMMatrix.FocusedRowChanged
        SetFillUOMBtn()
    End Sub

    ''' <summary>
    ''' Enables cmdFillUOM only when every column of the focused row holds a non-blank value. It
    ''' stops at the first empty cell, so the button state always follows the row that currently has
    ''' focus.
    ''' </summary>
    Private Sub SetFillUOMBtn()
        Dim i As Integer = 0
        For i = 0 To GridViewUOMMatrix.Columns.Count - 1
            If GridViewUOMMatrix.GetRowCellValue(GridViewUOMMatrix.FocusedRowHandle, GridViewUOMMatrix.Columns(i).FieldName) Is Nothing OrElse GridViewUOMMatrix.GetRowCellValue(GridViewUOMMatrix.FocusedRowHandle, _
            GridViewUOMMatrix.Columns(i).FieldName).ToString.Trim = String.Empty Then
                cmdFillUOM.Enabled = False
                Exit Sub
            End If
        Next

        cmdFillUOM.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' Uses the focused row as a template to fill every other row. For each other row and each
    ''' column from index 2 on, it divides the focused row's value in that column by the focused
    ''' row's value in the other row's Value1 column. The results go into gm_dsDefUOMMatrix rather
    ''' than into the grid. Any error exits at once: values already written stay, and
    ''' PopOtherUOMGrid is not called.
    ''' </summary>
    Private Sub cmdFillUOM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFillUOM.Click
        Dim i As Integer = 0
        For i = 0 To GridViewUOMMatrix.RowCount - 1
            If i <> GridViewUOMMatrix.FocusedRowHandle Then
                Dim j As Integer
                For j = 2 To GridViewUOMMatrix.Columns.Count - 1 'ignore first 2 columns
                    ' A cell is processed when it is Nothing or when its trimmed text differs from
                    ' a fixed value.
                    If GridViewUOMMatrix.GetRowCellValue(i, GridViewUOMMatrix.Columns(j).FieldName) Is Nothing OrElse _
                    GridViewUOMMatrix.GetRowCellValue(i, GridViewUOMMatrix.Columns(j).FieldName).ToString.Trim <> Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414222) Then
                        Dim dblValue2 As Double = 0
                        Dim dblValue1 As Double = 0
                        Dim rowUOMBase As DataRow = GridViewUOMMatrix.GetDataRow(i)
                        ' Finds the default-matrix row for this grid row's UOM, which names the
                        ' column that holds the divisor.
                        Dim rowsUOM() As DataRow = gm_dsDefUOMMatrix.Tables(0).Select(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414228) + EscapeQuote(rowUOMBase.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414270)).ToString.Trim) + Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414284))
                        ' If the UOM has no default-matrix row there is no divisor to use, so the
                        ' whole fill stops with an error.
                        If rowsUOM Is Nothing OrElse rowsUOM.Length = 0 Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_ITEM_VALUE1_NOTFOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        Dim strValue1Col As String = rowsUOM(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414290)).ToString.Trim
                        ' Blank or non-numeric text stops the fill. SetFillUOMBtn only
                        ' checks that no cell in the focused row is blank, not that it is numeric.
                        If Not Double.TryParse(GridViewUOMMatrix.GetRowCellValue(GridViewUOMMatrix.FocusedRowHandle, strValue1Col).ToString.Trim, dblValue1) OrElse _
                        Not Double.TryParse(GridViewUOMMatrix.GetRowCellValue(GridViewUOMMatrix.FocusedRowHandle, GridViewUOMMatrix.Columns(j).FieldName).ToString.Trim, dblValue2) Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        ' A zero divisor marks the divisor column with a critical error and exits
                        ' before the division. Without this, Double division would store Infinity
                        ' or NaN.
                        If dblValue1 = 0 Then
                            GridViewUOMMatrix.FocusedColumn = GridViewUOMMatrix.Columns(strValue1Col)
                            GridViewUOMMatrix.FocusedRowHandle = GridViewUOMMatrix.FocusedRowHandle
                            GridViewUOMMatrix.SetColumnError(GridViewUOMMatrix.FocusedColumn, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, DXErrorProvider.ErrorType.Critical)
                            Exit Sub
                        Else
                            GridViewUOMMatrix.SetColumnError(GridViewUOMMatrix.FocusedColumn, Nothing)
                        End If
                        ' For example, if the focused row holds 12 in the divisor column and 24 in
                        ' column j, the stored ratio is 24 / 12 = 2.
                        Dim dblResult As Double = dblValue2 / dblValue1

                        ' Matches on two keys, the column's field name and the base row's UOM. An
                        ' existing row is overwritten and a missing one is added, so repeated
                        ' fills do not create duplicates.
                        Dim rowUOM() As DataRow = gm_dsDefUOMMatrix.Tables(0).Select(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414304) + EscapeQuote(Me.GridViewUOMMatrix.Columns(j).FieldName.ToString.Trim) + Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414322) + EscapeQuote(rowUOMBase.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414352)).ToString.Trim) + Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414366))
                        If rowUOM IsNot Nothing AndAlso rowUOM.Length > 0 Then
                            rowUOM(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414372)) = dblResult
                        Else
                            Dim rowNewUOM As DataRow = gm_dsDefUOMMatrix.Tables(0).NewRow
                            rowNewUOM.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414386)) = Me.GridViewUOMMatrix.Columns(j).FieldName.ToString.Trim
                            rowNewUOM.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414400)) = rowUOMBase.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414414))
                            rowNewUOM.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414428)) = dblResult
                            ' A row added to an empty table gets True in the flag column. Rows
                            ' added after that get False.
                            If gm_dsDefUOMMatrix.Tables(0).Rows.Count = 0 Then
                                rowNewUOM.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414442)) = True
                            Else
                                rowNewUOM.Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414466)) = False
                            End If
                            gm_dsDefUOMMatrix.Tables(0).Rows.Add(rowNewUOM)
                        End If
                    End If
                Next
            End If
        Next

        'UOM MATRIX END
        PopOtherUOMGrid()
    End Sub

    ''' <summary>
    ''' Compares the upper-cased display text, not EditValue, against one fixed type. That type gets
    ''' one retrieve value and every other type gets another. Assigning cmbItemRetrieve raises its
    ''' EditValueChanged handler, which then enables or locks the shelf-life and default OUT UOM
    ''' editors.
    ''' </summary>
    Private Sub cmbItemType_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItemType.EditValueChanged
        If cmbItemType.EditValue IsNot Nothing Then
            Dim strItemType As String = cmbItemType.Text.ToUpper
            Select Case strItemType
                Case Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414490)
                    cmbItemRetrieve.EditValue = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414512)
                Case Else
                    cmbItemRetrieve.EditValue = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2414530)
            End Select
        End If
    End Sub

End Class
