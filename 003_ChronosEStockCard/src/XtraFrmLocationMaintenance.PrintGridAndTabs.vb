' Handles the location maintenance form's grid and its tabbed location map. Location rows live in
' the shared _dsLocationList dataset. The grid edits and deletes rows there, barcode printing
' reads selected rows from it, and tab renames and removals on LocationMap rewrite or delete
' matching rows. Map changes that remove a tab or move a box to another tab set
' _bLoctionMapModified. The Remove Fixed Item button is enabled or disabled from the focused or
' clicked row.
Imports LibCPMControl.Common
Imports DevExpress.XtraEditors


Partial Public Class XtraFrmLocationMaintenance
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Controls"
#End Region

#Region "Private Declare"
    ''' <summary>
    ''' Backing data for the grid. Table 0 and the gc_strTableLocation table are both read here.
    ''' Rows are filtered by location code or tab name and are marked deleted rather than removed.
    ''' </summary>
    Private _dsLocationList As DataSet
    ''' <summary>
    ''' Set to True when a tab is removed or a box is moved to another tab. Nothing in this file
    ''' sets it back to False.
    ''' </summary>
    Private _bLoctionMapModified As Boolean
#End Region

#Region "Form's Events"
    ''' <summary>
    ''' On close, the owner link is dropped and LocateForm is called with the form key, user and
    ''' project. The UOM column's footer summary is then set back to a count with M_FOOTER_ITEMS as
    ''' its format, and the footer is shown.
    ''' </summary>
    Private Sub XtraFrmLocationMaintenance_Closing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        Me.Owner = Nothing
        'zzStyle
        Call LocateForm(Me.GridViewLocation, gc_strFormKeyLocationMaintenance, gUserInfo.UserID, gc_intProjectID)
        'zzStyle
        GridViewLocation.Columns(gc_strFieldUOM).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        GridViewLocation.Columns(gc_strFieldUOM).SummaryItem.DisplayFormat = M_FOOTER_ITEMS

        GridViewLocation.OptionsView.ShowFooter = True

    End Sub

    ''' <summary>
    ''' Prints the whole grid control with M_PRINT_LOCATION_LIST as the title argument.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        'Print the grid control (column header display issue)
        Call PrintGrid(Me.GridCtrlLocation, M_PRINT_LOCATION_LIST, "", False, False)
    End Sub

    ''' <summary>
    ''' Prints one label per selected grid row, in selection order. Each row's values are copied
    ''' into a NameValueCollection keyed by the dataset's column names. With no selected rows, an
    ''' information message is shown and nothing is printed.
    ''' </summary>
    Private Sub cmdPrintBarCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintBarCode.Click
        Dim objPrintEngine As clsLabelPrintingEngine
        Dim enuPrintStatus As clsLabelPrintingEngine.PrintStatus
        Dim objPrintInfo As clsPrintLabelInfo
        Dim colPrintValue As System.Collections.Specialized.NameValueCollection

        If GridViewLocation.GetSelectedRows().Length > 0 Then
            For i As Integer = 0 To GridViewLocation.GetSelectedRows().Length - 1
                'Collect the values of the selected row for the label
                colPrintValue = New System.Collections.Specialized.NameValueCollection
                ' Every column of table 0 is copied, not only the visible grid columns, so the
                ' label layout can refer to any field by column name. A null cell becomes an empty
                ' string through ToString.
                For Each dataCol As DataColumn In _dsLocationList.Tables(0).Columns
                    colPrintValue.Add(dataCol.ColumnName, GridViewLocation.GetDataRow(GridViewLocation.GetSelectedRows(i))(dataCol).ToString())
                Next

                ' A new info object and engine are built for every row, so no state carries over
                ' from one label to the next. The operation name "Location" picks the label tied
                ' to this operation.
                objPrintInfo = New clsPrintLabelInfo
                objPrintEngine = New clsLabelPrintingEngine
                objPrintInfo.intCompanyID = gc_intProjectID
                objPrintInfo.strOperation = "Location"
                objPrintInfo.PreviewOnly = False
                objPrintInfo.PrintValue = colPrintValue

                ' The connection is opened for each row and closed once that row's status has
                ' been checked below.
                SqlConn.OpenDB()
                ' The Finally block closes the connection even when a failure case below leaves
                ' through Exit Sub.
                Try
                enuPrintStatus = objPrintEngine.PrintLabelByName(SqlConn, objPrintInfo)
                ' Each listed failure status shows its own error message and ends the whole loop.
                ' For example, with three rows selected and PrinterNotFound on the second, the
                ' first label has already printed and the third is never attempted. Any status not
                ' listed here lets the loop go on to the next row.
                Select Case enuPrintStatus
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
                Finally
                    SqlConn.CloseDB()
                End Try
            Next
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub

#End Region

#Region "Location Tree List Grid Functions"

    ''' <summary>
    ''' Validates edits to the level, column and row fields while the value is still changing. Blank
    ''' values pass. A value is acted on only when it is an integer of zero or less, for example "0"
    ''' or "-3"; text that is not an integer is let through.
    ''' </summary>
    Private Sub GridViewLocation_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewLocation.CellValueChanging
        If Not e.Column Is Nothing Then
            Select Case e.Column.FieldName
                Case gc_strFieldLocationLevel, gc_strFieldLocationColumn, gc_strFieldLocationRow

                    If e.Value.ToString().Trim() <> String.Empty Then
                        ' The inner Select matches on the item limit, set-level and set-column
                        ' field names. Only those cases show a message and put back the row's
                        ' Original version of the value. The row is then refreshed and focus
                        ' returns to the edited column.
                        If Common.IsInteger(e.Value.ToString()) AndAlso CInt(e.Value.ToString()) <= 0 Then
                            Select Case e.Column.FieldName
                                Case gc_strFieldLocationItemLimit
                                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_ACCEPT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    GridViewLocation.GetDataRow(e.RowHandle)(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle)(e.Column.FieldName, DataRowVersion.Original)
                                Case gc_strFieldSetLocationLevel
                                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_LEVEL_MUST_POSITIVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    GridViewLocation.GetDataRow(e.RowHandle)(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle)(e.Column.FieldName, DataRowVersion.Original)
                                Case gc_strFieldSetColumn
                                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_COL_MUST_POSITIVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    GridViewLocation.GetDataRow(e.RowHandle)(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle)(e.Column.FieldName, DataRowVersion.Original)
                            End Select
                            GridViewLocation.RefreshRow(e.RowHandle)
                            GridViewLocation.FocusedColumn = e.Column
                        End If

                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' For valid row handles, cells in the fixed item colour column use the RepColor editor instead
    ''' of the column's default.
    ''' </summary>
    Private Sub GridViewLocation_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridViewLocation.CustomRowCellEdit
        If GridViewLocation.IsValidRowHandle(e.RowHandle) Then
            Select Case e.Column.FieldName
                Case gc_strFieldFixedItemColor
                    e.RepositoryItem = RepColor
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps the Remove Fixed Item button in step with keyboard and programmatic focus changes.
    ''' </summary>
    Private Sub GridViewLocation_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewLocation.FocusedRowChanged
        Call RaiseRemoveFixedItemButton(e.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Enables the button only when the location table holds a current row, one neither deleted nor
    ''' original-only, with the same location code as the given grid row. Negative handles, such as
    ''' group rows, always disable it.
    ''' </summary>
    Private Sub RaiseRemoveFixedItemButton(ByVal FocusedRowHandle As Integer)
        'Make the Remove Fixed Item button enabled/disabled
        If FocusedRowHandle >= 0 Then
            ' The code is passed through EncodeQuote before it goes into the single-quoted filter
            ' expression, so a code containing a quote character does not break the Select syntax.
            Dim aryFiltedRecord As DataRow() = _dsLocationList.Tables(gc_strTableLocation).Select(gc_strFieldLocationCode & "='" & EncodeQuote(GridViewLocation.GetRowCellValue(FocusedRowHandle, gc_strFieldLocationCode).ToString()) & "'", "", DataViewRowState.CurrentRows)
            If aryFiltedRecord.Length > 0 Then
                cmdRemoveFixedItem.Enabled = True
            Else
                cmdRemoveFixedItem.Enabled = False
            End If
        Else
            cmdRemoveFixedItem.Enabled = False
        End If
    End Sub
#End Region

#Region "Location Tree Control Grid Function"

    ''' <summary>
    ''' Deletes the selected locations from the dataset, except those that IsLocationInUsed reports
    ''' as in use. In-use locations are listed in one warning shown after the deletions.
    ''' </summary>
    Private Sub RemoveLoc(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveLoc.Click

        If GridViewLocation.GetSelectedRows().Length = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim LocationCode, strLocInUsed As String
        LocationCode = String.Empty
        strLocInUsed = String.Empty

        ' Collects the codes that are free to delete. Deletion is deferred until the loop ends so
        ' that the selected row handles stay unchanged while they are still being read.
        Dim ar = New ArrayList

        For i As Integer = 0 To GridViewLocation.GetSelectedRows.Length - 1

            LocationCode = GridViewLocation.GetDataRow(GridViewLocation.GetSelectedRows(i)).Item(gc_strFieldLocationCode).ToString().Trim()

            'Call function to check if this location has been used in Stock Lot and StockIn action
            If Common.IsLocationInUsed(SqlConn, LocationCode) = False Then
                ar.Add(LocationCode)
            Else
                ' The first in-use code is wrapped with the P1/P2 text and each later one with
                ' P21/P22. For example, if A is free and B and C are in use, ar holds A and the
                ' list reads P1 B P2 P21 C P22.
                If strLocInUsed.Trim() = String.Empty Then
                    strLocInUsed = strLocInUsed & My.Resources.Msg_SET_LOC_LOC_IN_USE_LIST_P1 & LocationCode & My.Resources.Msg_SET_LOC_LOC_IN_USE_LIST_P2

                Else
                    strLocInUsed = strLocInUsed & My.Resources.Msg_SET_LOC_LOC_IN_USE_LIST_P21 & LocationCode & My.Resources.Msg_SET_LOC_LOC_IN_USE_LIST_P22

                End If

            End If

        Next

        Call RemoveGridLocation(ar)
        'If there is loc in used and cannot delete, must tell user
        If strLocInUsed.Trim() <> String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOC_STIL_IN_USE_LIST_P1 & strLocInUsed & vbCrLf & My.Resources.Msg_SET_LOC_STIL_IN_USE_LIST_P2 & vbCrLf & vbCrLf & My.Resources.Msg_SET_LOC_STIL_IN_USE_LIST_P3, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub


    ''' <summary>
    ''' Calls Delete on every table 0 row whose location code matches an entry in the list. Deleted
    ''' rows stay in the table in the Deleted state until changes are accepted, while newly added
    ''' rows are removed at once. An empty list does nothing.
    ''' </summary>
    Private Sub RemoveGridLocation(ByVal ar As ArrayList)
        'delete rows from location tree control grid view.
        If ar.Count > 0 Then
            For index As Integer = 0 To ar.Count - 1

                ' Select with only a filter looks at current rows, so rows already deleted are not
                ' matched again.
                Dim aryLocationList As DataRow() = _dsLocationList.Tables(0).Select((gc_strFieldLocationCode & "='" & EncodeQuote(ar.Item(index).ToString()) & "'"))

                If aryLocationList.Length > 0 Then

                    For Each objLocInfoRow As DataRow In aryLocationList

                        objLocInfoRow.Delete()

                    Next
                End If
            Next
        End If
    End Sub

#End Region

#Region "Location Map Events"

    ''' <summary>
    ''' Adds a tab with a new canvas. It then attaches the drag-drop handler to whichever canvas is
    ''' selected after AddNewTabPage returns.
    ''' </summary>
    Private Sub cmdAddTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddTab.Click
        'Add New Tab and new Canvas by Map object
        LocationMap.AddNewTabPage()
        AddHandler LocationMap.GetSelectedCanvas.DragDrop, AddressOf LocationMap_DragDrop
    End Sub

    ''' <summary>
    ''' Asks for confirmation before removing the current tab, with No as the default button. A
    ''' warning variant of the question is used when the canvas still holds boxes.
    ''' </summary>
    Private Sub cmdRemoveTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveTab.Click
        If LocationMap.GetSelectedCanvas.TextBoxes.Count > 0 Then
            If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOC_REMOVE_TAB_WITH_BOX, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Else
            If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOC_REMOVE_TAB_NORMAL, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End If

        ' The box texts, which are location codes, are copied out before anything is removed. The
        ' grid rows for them can then be deleted while the canvas still exists.
        Dim listName As New ArrayList
        For Each Ptextbox As Chronos.CPM.Controls.PTextBox In LocationMap.GetSelectedCanvas.TextBoxes
            listName.Add(Ptextbox.Text)
            Ptextbox = Nothing
        Next
        For Each name As String In listName
            RemoveGridLocation(name)
            name = Nothing
        Next

        'Remove Tab Page in LocationMap object
        _bLoctionMapModified = True
        ' The tab page itself is removed only after its locations are gone from the dataset and
        ' the modified flag is set.
        LocationMap.RemoveTabPage()

    End Sub

    Private Sub cmdRenameSelectedTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRenameSelectedTab.Click
        LocationMap.RenameTabPage()
    End Sub

    ''' <summary>
    ''' Handles a click on a submenu item built by TabControl_GotFocus. The item's text names the
    ''' target tab. When a box is selected on the current canvas, its location code is moved from
    ''' the current tab to that target tab.
    ''' </summary>
    Private Sub MyClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim LocationCode As String = String.Empty
        Dim Fromtabname As String = String.Empty
        Dim totabname As String = String.Empty
        Dim selectedtype As Chronos.CPM.Controls.PCanvas.SelectedTypeEnum = LocationMap.GetSelectedCanvas().SelectedType
        If selectedtype = Chronos.CPM.Controls.PCanvas.SelectedTypeEnum.Textbox Then

            LocationCode = CType(LocationMap.GetSelectedCanvas.Selected, Chronos.CPM.Controls.PTextBox).Text

            Fromtabname = String.Empty
            ' With no selected tab page there is no source tab name, so nothing is moved.
            If LocationMap.XtraTabCtrlLocation.SelectedTabPage Is Nothing Then
                Exit Sub
            End If
            Fromtabname = LocationMap.XtraTabCtrlLocation.SelectedTabPage.Text

            totabname = String.Empty
            totabname = CType(sender, MenuItem).Text

            ' The modified flag is raised only when MoveRackingToOtherGroup reports success.
            If LocationMap.MoveRackingToOtherGroup(LocationCode, Fromtabname, totabname) = True Then
                _bLoctionMapModified = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the sender menu's submenu each time it is called, with one entry for every tab
    ''' except the current one, compared by trimmed text. Each entry is wired to MyClickHandler.
    ''' With a single tab there is nowhere to move a box, so the submenu is left as it was.
    ''' </summary>
    Private Sub TabControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If LocationMap.XtraTabCtrlLocation.TabPages.Count = 1 Then
            Exit Sub
        End If
        Dim Currenttab As String = LocationMap.XtraTabCtrlLocation.SelectedTabPage.Text.Trim
        Cursor = Cursors.WaitCursor
        If TypeOf (sender) Is MenuItem Then
            ' Clearing first stops entries from piling up or naming tabs that were renamed or
            ' removed since the last call.
            CType(sender, MenuItem).MenuItems.Clear()
            For Each tabitem As DevExpress.XtraTab.XtraTabPage In LocationMap.XtraTabCtrlLocation.TabPages

                If Not (tabitem.Text.Trim.Equals(Currenttab)) Then
                    CType(sender, MenuItem).MenuItems.Add((tabitem.Text.Trim), New EventHandler(AddressOf MyClickHandler))
                End If
                tabitem = Nothing
            Next
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Left clicks that land on a data row cell refresh the Remove Fixed Item button for the
    ''' clicked row, which may not be the row that is focused.
    ''' </summary>
    Private Sub GridCtrlLocation_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrpCtrlLocationList.MouseClick

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim gridHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = GridViewLocation.CalcHitInfo(New System.Drawing.Point(e.X, e.Y))

            If gridHitInfo.InRowCell Then
                If gridHitInfo.RowHandle < 0 Then Exit Sub 'Not the row click
                Call RaiseRemoveFixedItemButton(gridHitInfo.RowHandle)
            End If
        End If

    End Sub

    ''' <summary>
    ''' After a tab rename that was not cancelled, every location row that carries the old tab name
    ''' is given the new one. The grid data then stays matched to the map's tab names.
    ''' </summary>
    Private Sub LocationMap_SelectedTabNameChanged(ByVal sender As Object, ByVal e As ClsResultRenameLocation) Handles LocationMap.SelectedTabNameChanged
        If Not e.bCanceled Then
            Dim strTempSourceTabName As String = e.strOldLocationTabName
            Dim strTempTargetTabName As String = e.strNewLocationTabName
            'Get Location tree folder/table column,for rename need modify the location code( if location tree has not been deleted)
            Dim dataFiltedrow() As DataRow = _dsLocationList.Tables(gc_strTableLocation).Select(gc_strFieldLocationTabName & "='" & EncodeQuote(strTempSourceTabName) & "'")

            ' When no row has the old tab name, the rename changes nothing in the dataset.
            If dataFiltedrow.Length > 0 Then
                Dim objLocation As New clsLocation(SqlConn)
                'Update code to new code
                For Each dataRow As DataRow In dataFiltedrow
                    dataRow(gc_strFieldLocationTabName) = strTempTargetTabName

                Next
            End If
        End If
    End Sub

#End Region

End Class
