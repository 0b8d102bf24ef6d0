' Event handlers for the product form. The two price buttons open a price dialog for the saved
' item. The two link buttons run item-filtered reports in a maximized report window. The UOM
' matrix grid edits conversion factors and the default unit. Cell edits write into DsUOMMatrix and
' end with RefreshUOMMatrix, while cmdEditUOM hands OriginallDs and DsUOMMatrix to a list dialog
' and then reloads both lists. Each privileged button first asks AppGlobals.CurrentUser about a
' privilege code and stops with a message when it is refused.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing
Imports System.Math
Imports DevExpress.XtraReports.UI

Partial Public Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Local Variables"
    ''' <summary>
    ''' Created at declaration, so the AcceptChanges and Select calls below have a dataset to work
    ''' on. Its first table holds rows that pair two unit columns with a numeric factor and a
    ''' boolean flag.
    ''' </summary>
    Dim DsUOMMatrix As New DataSet
    ''' <summary>
    ''' May be Nothing, in which case cmdEditUOM does nothing. Rows of its first table supply the
    ''' values joined into the dialog's condition string.
    ''' </summary>
    Dim OriginallDs As DataSet
    ''' <summary>
    ''' Unit rows with a boolean column; the default-unit branch of the cell handler selects from
    ''' its first table and clears that column.
    ''' </summary>
    Dim DsItemUOM As DataSet
    ''' <summary>
    ''' Last accepted shelf-life value. It is compared as text with the box's text, so entering the
    ''' same number again raises no notice.
    ''' </summary>
    Private oldShelfLife As Integer
    ''' <summary>
    ''' Upper bound for shelf life; values above it (but within Int32) get an informational message
    ''' instead of the change notice.
    ''' </summary>
    Private MaxIntShelfLife As Integer


    'Add variables to hold values from/to the form

#End Region

    ''' <summary>
    ''' Raised on every picture change; nothing in these handlers resets it.
    ''' </summary>
    Private blnItemPictureUpdate As Boolean

#Region "Properties"
    ''' <summary>
    ''' Opens the price dialog only for an item that already exists in the database. An empty item
    ''' code does nothing and shows no message.
    ''' </summary>
    Private Sub cmdSellPrice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSellPrice.Click
        If Not AppGlobals.CurrentUser.IsPrivilegesCodeAllowed(StringTable.GetText(2411562)) Then
            XtraMessageBox.Show(Me.LookAndFeel, StringTable.GetText(2411574), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtItemCode.Text.Trim <> String.Empty Then
            ' LookupItem returning Nothing means the code is not yet saved, so focus goes to Save
            ' rather than opening a dialog with no item behind it.
            If LookupItem(g_DbConnection, g_CompanyID, txtItemCode.Text.Trim, True) Is Nothing Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_ITEM_ITEM_NOT_SAVED, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.cmdSave.Focus()
                Exit Sub
            End If


            Dim cFrmProductPrice As New XtraFrmProductPrice
            cFrmProductPrice.FromScreen = StringTable.GetText(2411706)
            ' The dialog's cmdClose gets the save caption and is shown, while its cmdSave gets the
            ' close caption.
            cFrmProductPrice.cmdClose.Text = My.Resources.String_COM_cmdSave2_Text
            cFrmProductPrice.cmdClose.Visible = True
            cFrmProductPrice.cmdSave.Text = My.Resources.String_COM_cmdClose2_Text
            cFrmProductPrice.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            cFrmProductPrice.TableName = StringTable.GetText(2411732)
            cFrmProductPrice.ItemCode = Me.txtItemCode.Text
            cFrmProductPrice.StartPosition = FormStartPosition.CenterScreen
            cFrmProductPrice.StartInitScreen()
            cFrmProductPrice.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly once the modal call returns.
            cFrmProductPrice.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the sell-price button, but with its own privilege code, source-screen text and
    ''' table name passed to the same dialog type.
    ''' </summary>
    Private Sub cmdPurchasePrice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPurchasePrice.Click
        If Not AppGlobals.CurrentUser.IsPrivilegesCodeAllowed(StringTable.GetText(2411750)) Then
            XtraMessageBox.Show(Me.LookAndFeel, StringTable.GetText(2411762), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtItemCode.Text.Trim <> String.Empty Then
            If LookupItem(g_DbConnection, g_CompanyID, txtItemCode.Text.Trim, True) Is Nothing Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_ITEM_ITEM_NOT_SAVED, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.cmdSave.Focus()
                Exit Sub
            End If


            Dim cFrmproductPrice As New XtraFrmProductPrice
            cFrmproductPrice.FromScreen = StringTable.GetText(2411894)
            cFrmproductPrice.cmdClose.Text = My.Resources.String_COM_cmdSave2_Text
            cFrmproductPrice.cmdClose.Visible = True
            cFrmproductPrice.cmdSave.Text = My.Resources.String_COM_cmdClose2_Text
            cFrmproductPrice.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            cFrmproductPrice.TableName = StringTable.GetText(2411920)
            cFrmproductPrice.ItemCode = Me.txtItemCode.Text
            cFrmproductPrice.StartPosition = FormStartPosition.CenterScreen
            cFrmproductPrice.StartInitScreen()
            cFrmproductPrice.ShowDialog()
            cFrmproductPrice.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Any change sets the flag. Squeeze is applied only when an image is present, so clearing the
    ''' picture leaves the size mode as it was.
    ''' </summary>
    Private Sub PicItem_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicItem.EditValueChanged
        blnItemPictureUpdate = True
        If Not (PicItem.EditValue Is Nothing) Then
            PicItem.Properties.SizeMode = PictureSizeMode.Squeeze
        End If
    End Sub

    'Mo cai form cho phep nguoi su dung chon Items for conditon

    Private Sub cmdEditUOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditUOM.Click
        Dim cForm As XtraFrmAddRemoveList
        Dim cvsqlWhere As String

        ' Builds the condition by writing a separator before every row except the first. For
        ' example, three rows give fragment1, separator, fragment2, separator, fragment3. An empty
        ' table gives an empty condition.
        If OriginallDs Is Nothing Then Exit Sub
        cvsqlWhere = String.Empty
        If OriginallDs.Tables(0).Rows.Count > 0 Then
            For intCursor As Integer = 0 To OriginallDs.Tables(0).Rows.Count - 1
                If intCursor <> 0 Then cvsqlWhere = cvsqlWhere & StringTable.GetText(2411940)
                cvsqlWhere = cvsqlWhere & StringTable.GetText(2411946) &
                             OriginallDs.Tables(0).Rows(intCursor).Item(StringTable.GetText(2411952)).ToString & StringTable.GetText(2411964)
            Next intCursor
        End If
        ' After these calls, both datasets show every row as Unchanged and rows that were marked
        ' deleted are gone, so the dialog receives them with no pending edits.
        If Not (OriginallDs Is Nothing) Then OriginallDs.AcceptChanges()
        If Not (DsUOMMatrix Is Nothing) Then DsUOMMatrix.AcceptChanges()


        cForm = New XtraFrmAddRemoveList
        cForm.OriginallDs = OriginallDs
        cForm.DatasetItemUOMMatrix = DsUOMMatrix
        cForm.Condition = cvsqlWhere
        cForm.ShowTable = StringTable.GetText(2411970)
        cForm.ValuetoMap = Me.txtItemCode.Text.Trim
        cForm.StartPosition = FormStartPosition.CenterScreen
        cForm.ShowDialog()
        ' Both lists are reloaded however the dialog was closed, and only then is the dialog
        ' disposed.
        LoadUOMList()
        LoadUOMMatrix()
        cForm.Dispose()
    End Sub

    ''' <summary>
    ''' The column caption chooses the action. One caption text toggles the default unit. Any other
    ''' non-empty caption is treated as a target unit, and the typed value as the conversion factor
    ''' from the row's unit to it.
    ''' </summary>
    Private Sub GridViewUOMMatrix_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) _
        Handles GridViewUOMMatrix.CellValueChanged

        Dim strNewValue As String
        strNewValue = e.Column.GetCaption
        If e.Column.GetCaption = String.Empty Then Exit Sub
        Select Case e.Column.GetCaption.ToString


            Case StringTable.GetText(2412004)
                ' Pushes the edit into the data source before the Select below, so the rows it
                ' reads include this change.
                GridViewUOMMatrix.UpdateCurrentRow()
                '  make sure only one UOM is default
                Dim r() As DataRow = DsItemUOM.Tables(0).Select(StringTable.GetText(2412022))
                ' Clearing happens only when more than one row matches; with a single match
                ' nothing is reset. AcceptChanges then marks these edits Unchanged before the
                ' edited row receives e.Value.
                If r.Length > 1 Then
                    For Each dr As DataRow In r
                        If dr.RowState = DataRowState.Deleted Then Continue For
                        dr(StringTable.GetText(2412056)) = False
                    Next
                End If
                DsItemUOM.Tables(0).AcceptChanges()
                GridViewUOMMatrix.GetDataRow(e.RowHandle).Item(StringTable.GetText(2412080)) = CBool(e.Value)
                GridViewUOMMatrix.UpdateCurrentRow()
                Dim cRecordTobeRemove As DataRow
                ' Unchecking stops here and leaves the matrix flags as they were.
                If CBool(e.Value) = False Then
                    Exit Sub
                Else

                    If CBool(e.Value) = True Then
                        ' The default out-unit combo is filled only when it is empty and the unit
                        ' is one of its items; an existing choice is never overwritten.
                        If GetString(Me.cmbDefOUTUOM.EditValue).Trim = String.Empty Then
                            Dim eDefaultUOM As String =
                                    GridViewUOMMatrix.GetDataRow(e.RowHandle).Item(StringTable.GetText(2412104)).ToString
                            If Me.cmbDefOUTUOM.Properties.Items.Contains(eDefaultUOM) Then
                                Me.cmbDefOUTUOM.EditValue = eDefaultUOM
                            End If
                        End If
                    End If
                    Dim strFromUOM As String =
                            GridViewUOMMatrix.GetDataRow(e.RowHandle).Item(StringTable.GetText(2412118)).ToString
                    ' For each non-deleted matrix row whose two unit columns both equal this unit,
                    ' the flag is set True and SetDefaultUOM runs. Every other row is set False.
                    ' With units A and B and A checked, row A/A becomes True, while A/B and B/B
                    ' become False.
                    For Each cRecordTobeRemove In DsUOMMatrix.Tables(0).Rows
                        If cRecordTobeRemove.RowState = DataRowState.Deleted Then Continue For
                        If cRecordTobeRemove.Item(StringTable.GetText(2412132)).ToString = strFromUOM _
                            AndAlso cRecordTobeRemove.Item(StringTable.GetText(2412146)).ToString = strFromUOM Then
                            cRecordTobeRemove.Item(StringTable.GetText(2412160)) = True
                            SetDefaultUOM(strFromUOM)
                        Else
                            cRecordTobeRemove.Item(StringTable.GetText(2412184)) = False
                        End If
                    Next

                End If



            Case Else

                Dim _cDR As DataRow
                Dim _cDRTobeRemove As DataRow
                Dim _arrRecordToBeRemoved As DataRow()
                Dim dblValue As Double
                ' Each rejection below clears the cell to DBNull, shows its message and puts focus
                ' back on the column. The matrix is not touched and RefreshUOMMatrix is not
                ' called.
                If IsNumeric(e.Value) = False Then
                    GridViewUOMMatrix.GetDataRow(e.RowHandle).Item(strNewValue) = DBNull.Value
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_NUMERIC, My.Resources.Msg_Title_ERR,
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GridViewUOMMatrix.FocusedColumn = e.Column
                    Exit Sub
                End If
                dblValue = Convert.ToDouble(e.Value)
                ' Rounding uses the app's quantity precision. With 2 places, 0.004 rounds to 0 and
                ' is refused, while 0.01 is accepted.
                If Round(dblValue, AppGlobals.QuantityDecimalPlaces) = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_ITEM_NOT_ALLOW_VALUE_0,
                                        My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GridViewUOMMatrix.GetDataRow(e.RowHandle).Item(strNewValue) = DBNull.Value
                    GridViewUOMMatrix.FocusedColumn = e.Column
                    Exit Sub
                End If
                ' A UOM converted to itself must have factor 1. Like the two checks above, this
                ' one clears the cell value.
                If e.Column.GetCaption = GridViewUOMMatrix.GetDataRow(e.RowHandle).Item(StringTable.GetText(2412208)).ToString _
                    AndAlso dblValue <> 1.0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_ITEM_ONLY_ALLOW_VALUE_1,
                                        My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GridViewUOMMatrix.GetDataRow(e.RowHandle).Item(strNewValue) = DBNull.Value
                    GridViewUOMMatrix.FocusedColumn = e.Column
                    Exit Sub
                End If
                _cDR = Nothing
                _arrRecordToBeRemoved = Nothing
                ' The edited grid row supplies the second unit. Together with the column caption
                ' it forms the Select filter, and both values pass through EscapeSql first.
                _cDR = GridViewUOMMatrix.GetDataRow(e.RowHandle)


                _arrRecordToBeRemoved = Me.DsUOMMatrix.Tables(0).Select(StringTable.GetText(2412222) & AppGlobals.EscapeSql(strNewValue) &
                                                                        StringTable.GetText(2412240) &
                                                                        AppGlobals.EscapeSql(
                                                                            _cDR.Item(StringTable.GetText(2412270)).ToString) &
                                                                        StringTable.GetText(2412284))

                ' An existing pair is updated in place; otherwise a new matrix row is added below.
                If Not (_arrRecordToBeRemoved Is Nothing) AndAlso _arrRecordToBeRemoved.Length > 0 Then
                    For Each _cDRTobeRemove In DsUOMMatrix.Tables(0).Rows

                        If _cDRTobeRemove.RowState = DataRowState.Deleted Then Continue For
                        ' Only the first non-deleted row matching the caption and the grid row's
                        ' unit is handled, because both branches leave the loop with Exit For.
                        If e.Column.GetCaption <> StringTable.GetText(2412290) _
                            AndAlso e.Column.GetCaption <> String.Empty _
                            AndAlso _cDRTobeRemove.Item(StringTable.GetText(2412308)).ToString = strNewValue _
                            AndAlso _cDRTobeRemove.Item(StringTable.GetText(2412322)).ToString _
                            = _cDR.Item(StringTable.GetText(2412336)).ToString Then

                            If Not _cDRTobeRemove.Item(StringTable.GetText(2412350)).ToString.Equals(dblValue) Then
                                _cDRTobeRemove.Item(StringTable.GetText(2412364)) = dblValue

                            End If
                            ' When the matched row's two unit columns are equal, its flag is
                            ' copied from the grid row; otherwise the flag is cleared.
                            If _cDRTobeRemove.Item(StringTable.GetText(2412378)).ToString.Equals(_cDRTobeRemove.Item(StringTable.GetText(2412392)).ToString) Then
                                _cDRTobeRemove.Item(StringTable.GetText(2412406)) =
                                    _cDR.Item(StringTable.GetText(2412430))
                                Exit For
                            Else
                                _cDRTobeRemove.Item(StringTable.GetText(2412454)) =
                                    False

                                Exit For
                            End If
                        End If
                    Next
                Else
                    '   Add new records
                    Dim _cDRTobeAdded As DataRow
                    _cDRTobeAdded = Me.DsUOMMatrix.Tables(0).NewRow
                    _cDRTobeAdded.Item(StringTable.GetText(2412478)) = strNewValue
                    _cDRTobeAdded.Item(StringTable.GetText(2412492)) =
                        _cDR.Item(StringTable.GetText(2412506))
                    _cDRTobeAdded.Item(StringTable.GetText(2412520)) =
                        CDbl(dblValue)
                    ' A row added to an empty matrix gets the flag True, and later rows False.
                    ' Rows.Count includes rows marked deleted, so a table holding only deleted
                    ' rows does not count as empty.
                    If DsUOMMatrix.Tables(0).Rows.Count = 0 Then
                        _cDRTobeAdded.Item(StringTable.GetText(2412534)) = True
                    Else
                        _cDRTobeAdded.Item(StringTable.GetText(2412558)) = False
                    End If
                    'Add item UOM matrix to DS
                    DsUOMMatrix.Tables(0).Rows.Add(_cDRTobeAdded)
                End If

                ' Runs after either an update or an add, but not after the validation exits above.
                RefreshUOMMatrix()

        End Select
    End Sub


    ''' <summary>
    ''' Opens the layout control's runtime customization window.
    ''' </summary>
    Private Sub sbCustomization_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
        Me.LayoutControlProductCustomInfo.ShowCustomizationForm()
    End Sub

    Private Sub txtShelfLife_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShelfLife.Validated
        ' An empty box exits here and leaves oldShelfLife unchanged.
        If txtShelfLife.Text.Trim = String.Empty Then Exit Sub
        ' CLng is used so a value above Int32 range can be detected before CInt below. Such a
        ' value shows a hint and exits without updating oldShelfLife.
        If CLng(Me.txtShelfLife.Text.Trim) > Integer.MaxValue Then
            ToolTipItem.ShowHint(StringTable.GetText(2412582) & CStr(Integer.MaxValue) & StringTable.GetText(2412590), My.Resources.Msg_Title_ERR, Me.txtShelfLife, ToolTipLocation.RightBottom)
            Exit Sub
        ElseIf CLng(Me.txtShelfLife.Text.Trim) > MaxIntShelfLife Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_PRODUCT_LARGE_VALUE_SHELF_LIFE_SUGGEST_EMPTY,
                                My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Example: oldShelfLife 30, entering 45 shows the notice and stores 45; validating 45
            ' again shows nothing.
            If txtShelfLife.Text <> CStr(oldShelfLife) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_ITEM_SHELF_LIFE_CHANGED_AFFECT,
                                    My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        ' Stored after the large-value message as well, so the next comparison uses the value just
        ' accepted.
        oldShelfLife = CInt(Me.txtShelfLife.Text)
    End Sub


    ''' <summary>
    ''' Runs a report filtered to the current item inside a grid user control, then hosts that
    ''' control in a maximized modal report form.
    ''' </summary>
    Private Sub cmdLinkToRptLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLinkToRptLocation.Click
        If Not AppGlobals.CurrentUser.IsPrivilegesCodeAllowed(StringTable.GetText(2412694)) Then
            XtraMessageBox.Show(Me.LookAndFeel, StringTable.GetText(2412706), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtItemCode.Text.Trim = String.Empty Then
            Exit Sub
        End If
        Dim cForm As XtraFrmReportSub
        Dim cCtrlGC As XtraUserctrlGC
        Dim strWhereClause, strFilterString As String
        ' Both strings embed the escaped item code. One goes to RunReportIV002 as its where clause
        ' and the other as its filter string.
        strWhereClause = StringTable.GetText(2412838) & AppGlobals.EscapeSql(txtItemCode.Text.Trim) & StringTable.GetText(2412886)
        strFilterString = StringTable.GetText(2412894)
        strFilterString = strFilterString & StringTable.GetText(2412924) & AppGlobals.EscapeSql(txtItemCode.Text.Trim) &
                          StringTable.GetText(2412990)
        'Load report
        cCtrlGC = New XtraUserctrlGC(StringTable.GetText(2412998), True, True)
        ' The report is run before the control is placed in the form's panel, which is cleared
        ' first so only this grid shows.
        cCtrlGC.Dock = DockStyle.Fill
        cCtrlGC.RunReportIV002(strWhereClause, strFilterString)

        'Report form
        cForm = New XtraFrmReportSub
        cForm.MasterDataset = Nothing
        cForm.ReportType = StringTable.GetText(2413012)
        cForm.ReportName = StringTable.GetText(2413026)
        ' The form gets the user control's grid directly, alongside hosting the control itself.
        cForm.GridControl = cCtrlGC.gc
        cForm.pnlViewer.Controls.Clear()
        cForm.pnlViewer.Controls.Add(cCtrlGC)
        cForm.StartPosition = FormStartPosition.CenterScreen
        cForm.WindowState = FormWindowState.Maximized
        cForm.ShowDialog()

        ' Both the control and the form are disposed after the modal window closes.
        cCtrlGC.Dispose()
        cCtrlGC = Nothing
        cForm.Dispose()
        cForm = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern as the report-location link, but it passes only a where clause; the filter
    ''' string handed to RunReportRS016Details is empty.
    ''' </summary>
    Private Sub cmdLinkToCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLinkToCustomer.Click
        If Not AppGlobals.CurrentUser.IsPrivilegesCodeAllowed(StringTable.GetText(2413100)) Then
            XtraMessageBox.Show(Me.LookAndFeel, StringTable.GetText(2413112), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtItemCode.Text.Trim = String.Empty Then
            Exit Sub
        End If
        Dim cForm As XtraFrmReportSub
        Dim cCtrlGC As XtraUserctrlGC
        Dim strWhereClause, strFilterString As String
        strWhereClause = String.Empty
        strFilterString = String.Empty
        cForm = Nothing
        cCtrlGC = Nothing

        strWhereClause = StringTable.GetText(2413244) & AppGlobals.EscapeSql(txtItemCode.Text.Trim) & StringTable.GetText(2413302)
        cCtrlGC = New XtraUserctrlGC(StringTable.GetText(2413310), True, True)
        ' This overload receives the master dataset, report texts and grid at construction, before
        ' the report has been run into the grid.
        cForm = New XtraFrmReportSub(Nothing, StringTable.GetText(2413338), StringTable.GetText(2413366), cCtrlGC.gc)
        'Load Report
        cCtrlGC.RunReportRS016Details(strWhereClause, String.Empty)

        cCtrlGC.Dock = DockStyle.Fill
        cCtrlGC.Dock = DockStyle.Fill
        cForm.pnlViewer.Controls.Clear()
        cForm.pnlViewer.Controls.Add(cCtrlGC)

        cForm.StartPosition = FormStartPosition.CenterScreen
        cForm.WindowState = FormWindowState.Maximized
        cForm.ShowDialog()

        ' The control is disposed before the form, and both references are cleared afterwards.
        cCtrlGC.Dispose()
        cForm.Dispose()
        cForm = Nothing
        cCtrlGC = Nothing
    End Sub

#End Region

End Class
