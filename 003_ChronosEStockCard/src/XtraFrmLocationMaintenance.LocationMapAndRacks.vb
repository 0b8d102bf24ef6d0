' Sets up the rack map editor and the location grid on the location maintenance form.
' InitLocationMapCtrl wires each rack text box and line on every canvas tab to context menus and
' change handlers. Moves and edits there raise blnIsLocationDesignChanged, and deleting a box runs
' DeleteRackMenu_Click. CreateLocationDS loads the location table, or builds an empty schema,
' links it to a copy of dsParentChild's first table, and binds it to GridCtrlLocation through
' dvLocation. Removing a rack deletes its location rows and linked line, while adding a rack row
' or column opens a dialog that is given dsLocation.
Option Explicit On
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.SqlClient
Imports Chronos.Utility
Imports Chronos.CPM.Controls
Imports Chronos.CPM.LinkedObjects
Imports eWMSApplication

Partial Public Class XtraFrmLocationMaintenance
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

    '-- 6 --'
    '-- 1 --'
    Private mnuLocation As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Holds the parent-child table that is copied into dsLocation. It must be filled before
    ''' CreateLocationDS runs, because its first table is copied without a check.
    ''' </summary>
    Private dsParentChild As DataSet
    ''' <summary>
    ''' The view over EWMS_LOCATION that feeds GridCtrlLocation. It is rebuilt each time the
    ''' relation is set up, which is why the grid is unbound first.
    ''' </summary>
    Private dvLocation As DataView
    ''' <summary>
    ''' Set to True by any move or content change of a rack box or line, and by a confirmed rack
    ''' deletion. None of these methods clears it.
    ''' </summary>
    Private blnIsLocationDesignChanged As Boolean

#End Region

    '-- 2 --'
    Private Sub InitLocationMapCtrl()
        ' Runs before the loops below, which walk the tab pages and canvases of LocationMap.
        LocationMap.InitLocationDrawing(ConnStr, SqlConn)
        Dim intPointX As Single
        Dim txtShortestPointXCtrl As PTextBox = Nothing
        ' The search starts at 400, so only a text box left of X = 400 can become the default
        ' selection below.
        intPointX = 400.0F
        For Each xtpaCtrl As DevExpress.XtraTab.XtraTabPage In LocationMap.XtraTabCtrlLocation.TabPages
            For Each oCtrl As Control In xtpaCtrl.Controls
                If TypeOf oCtrl Is PCanvas Then
                    ' Only direct children of each tab page are checked, so a canvas nested deeper
                    ' gets no handlers.
                    AddHandler CType(oCtrl, PCanvas).DragDrop, AddressOf UserCtrlCanvas_DragDrop
                    For Each obj As PTextBox In CType(oCtrl, PCanvas).TextBoxes
                        '-- 6.3 --'
                        '-- Add new Menu Item --'
                        mnuLocation = New MenuItem(gLocalText.GetLocalizeText("ADD_RACK_ROW"))
                        AddHandler mnuLocation.Click, AddressOf AddRackMenu_Click
                        obj.AppendContextMenu(mnuLocation)

                        '-- Add new Menu Item --'
                        mnuLocation = New MenuItem(gLocalText.GetLocalizeText("ADD_RACK_COLUMN"))
                        AddHandler mnuLocation.Click, AddressOf NewRackColumnMenu_Click
                        obj.AppendContextMenu(mnuLocation)

                        '-- Add new Menu Item --'
                        mnuLocation = New MenuItem(gLocalText.GetLocalizeText("REMOVE_RACK"))
                        AddHandler mnuLocation.Click, AddressOf m_mnuDelete_Click
                        obj.AppendContextMenu(mnuLocation)


                        '-- Add new Menu Item --'
                        mnuLocation = New MenuItem(gLocalText.GetLocalizeText("NEW_RACKING"))
                        ' This item is wired to Select rather than Click, so NewRackMenu_Click
                        ' fires when the item is highlighted.
                        AddHandler mnuLocation.Select, AddressOf NewRackMenu_Click

                        obj.AppendContextMenu(mnuLocation)
                        ' Deleting a rack box goes through DeleteRackMenu_Click, which checks
                        ' whether the rack is in use and asks for confirmation.
                        AddHandler obj.ControlDeleted, AddressOf DeleteRackMenu_Click
                        AddHandler obj.MouseDown, AddressOf DesignBoard_MouseDown
                        ' Both content changes and moves mark the design as changed, and the lines
                        ' below get the same two handlers.
                        AddHandler obj.ChangedMakeOnControl, AddressOf LocationDesign_Changed
                        AddHandler obj.Move, AddressOf LocationDesign_Changed

                    Next
                    For Each oLine As PLine In CType(oCtrl, PCanvas).Lines

                        AddHandler oLine.ChangesMakeOnControl, AddressOf LocationDesign_Changed
                        AddHandler oLine.Move, AddressOf LocationDesign_Changed

                    Next
                End If
            Next
        Next

        ' Selects the left-most box. With boxes at X = 520, 130 and 90, intPointX goes 400 to 130
        ' to 90, and the box at 90 is selected. If every box is at 400 or more,
        ' txtShortestPointXCtrl stays Nothing and the selection is cleared. On a tie the first box
        ' is kept.
        If LocationMap.GetSelectedCanvas IsNot Nothing Then
            If LocationMap.GetSelectedCanvas.TextBoxes.Count > 0 Then

                For Each txtCtrl As PTextBox In LocationMap.GetSelectedCanvas.TextBoxes
                    If txtCtrl.Location.X < intPointX Then
                        intPointX = txtCtrl.Location.X
                        txtShortestPointXCtrl = txtCtrl
                    End If
                Next

                LocationMap.GetSelectedCanvas.Selected = txtShortestPointXCtrl
            End If
        End If

    End Sub

    ''' <summary>
    ''' One handler is shared by all boxes and lines, so sender and arguments are ignored.
    ''' </summary>
    Private Sub LocationDesign_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        blnIsLocationDesignChanged = True
    End Sub

    '-- 6.1 --'
    Private Sub CreateLocationDS()
        ' When rows come back, locID becomes the primary key and locName must be unique. Loaded
        ' data that already holds duplicate names makes the unique setting fail.
        dsLocation = Common.LookupLocation(SqlConn, 2000, Nothing)
        If dsLocation.Tables.Count > 0 AndAlso dsLocation.Tables(0).Rows.Count > 0 Then
            Dim pKeys(1) As DataColumn
            pKeys(0) = dsLocation.Tables(0).Columns("locID")
            dsLocation.Tables(0).Columns("locName").Unique = True
            dsLocation.Tables(0).PrimaryKey = pKeys
            Call InstantiateParentChildRelation(dsLocation)
        Else
            ' With no rows, any tables are dropped and an empty EWMS_LOCATION schema is built by
            ' hand. In this case locCode, not locName, is made unique.
            dsLocation.Tables.Clear()
            dsLocation.Tables.Add("EWMS_LOCATION")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locName")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locCode")
            dsLocation.Tables("EWMS_LOCATION").Columns("locCode").Unique = True
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locDescription")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locType")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locImageFile")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locAddress")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locIsHaveRFID")
            dsLocation.Tables("EWMS_LOCATION").Columns("locIsHaveRFID").DataType = GetType(Boolean)
            ' New rows default to having RFID on.
            dsLocation.Tables("EWMS_LOCATION").Columns("locIsHaveRFID").DefaultValue = True
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("UserID")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("hwsName")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("CreateBy")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("ModifyBy")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locNameChar9")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locNameChar10")
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locColumnID", GetType(Integer))
            dsLocation.Tables("EWMS_LOCATION").Columns.Add("locRowID", GetType(Integer))
            Call InstantiateParentChildRelation(dsLocation)
        End If
        ' Marks every loaded or built row as Unchanged, so only edits made afterwards show as
        ' added, modified or deleted.
        dsLocation.Tables(0).AcceptChanges()

    End Sub
    '6.2
    Private Sub InstantiateParentChildRelation()
        ' The table is copied because a DataTable can belong to only one DataSet, and the relation
        ' needs both tables in dsLocation: locations at index 0 and the copy at index 1. Calling
        ' this twice on the same dsLocation fails on the duplicate table and relation name.
        dsLocation.Tables.Add(dsParentChild.Tables(0).Copy)
        dsLocation.Relations.Add("PARENT_CHILD_RELATION", dsLocation.Tables(0).Columns("locID"), _
                                                   dsLocation.Tables(1).Columns("locParentID"))
    End Sub
    Private Sub InstantiateParentChildRelation(ByRef ds As DataSet)
        ' The grid is unbound before tables and relations change, and it is bound again to the new
        ' view below.
        UnbindGridCtrlLocation()
        ' Works on the dsLocation field rather than on ds; the shown caller passes dsLocation.
        InstantiateParentChildRelation()

        Dim chkEdit As RepositoryItemCheckEdit = New RepositoryItemCheckEdit()
        '-- 6.6 --'
        Dim dataViewMgr As DataViewManager
        Dim itemLocationType As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        itemLocationType.Items.Add("CREATE RACKING")
        itemLocationType.Items.Add("UPDATE RACKING")

        dataViewMgr = New DataViewManager(ds)
        ' The view is found by the table name EWMS_LOCATION, not by index.
        dvLocation = dataViewMgr.CreateDataView(ds.Tables("EWMS_LOCATION"))
        dvLocation.AllowDelete = True
        dvLocation.AllowEdit = True
        dvLocation.AllowNew = True
        GridCtrlLocation.DataSource = dvLocation
        GridCtrlLocation.RepositoryItems.Add(chkEdit)
        GridCtrlLocation.RepositoryItems.Add(itemLocationType)
        ' Columns 0, 4 and 5 are addressed by position, so their meaning follows the column order
        ' of the bound table. Adding or reordering columns changes which column is hidden, given
        ' the combo box or made read-only.
        GridViewLocation.Columns(0).Visible = False

        GridViewLocation.Columns(5).OptionsColumn.AllowEdit = False

        GridViewLocation.Columns("locIsHaveRFID").ColumnEdit = chkEdit
        GridViewLocation.Columns(4).ColumnEdit = itemLocationType

        GridViewLocation.Columns("locName").Caption = "Location Code"
        GridViewLocation.Columns("locCode").Caption = "Short-form"
        GridViewLocation.Columns("locDescription").Caption = "Description"
        GridViewLocation.Columns("locType").Caption = "Map Code"
        GridViewLocation.Columns("hwsName").Caption = "Device Name(s)"
        GridViewLocation.Columns("locAddress").Caption = "Location Address"
        GridViewLocation.Columns("locIsHaveRFID").Caption = "RFID type"
        GridViewLocation.Columns("locImageFile").Caption = "Image file"
        GridViewLocation.Columns("UserID").Caption = "Create User"
        GridViewLocation.Columns("CreateBy").Caption = "Create Date"
        GridViewLocation.Columns("ModifyBy").Caption = "Modified Date"

        SetUseCustomFormAndFilterOperators(GridViewLocation, "EWMS_LOCATION_GRIDVIEW_123", gMyIdentity.UserID, ConnStr)

        ' When this edition lock is active, the RFID flag is shown in pink and cannot be edited.
        If gProductEdition.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoSerialNoLimitAtLocation) Then
            Me.GridViewLocation.Columns("locIsHaveRFID").OptionsColumn.AllowEdit = False
            Me.GridViewLocation.Columns("locIsHaveRFID").AppearanceCell.BackColor = Color.LightPink
        End If

        GridViewLocation.Columns("hwsName").Visible = False
        ' These columns are hidden and left out of the customization form, so the user cannot
        ' bring them back through the column chooser.
        GridViewLocation.Columns("hwsName").OptionsColumn.ShowInCustomizationForm = False

        GridViewLocation.Columns("UserID").Visible = False
        GridViewLocation.Columns("UserID").OptionsColumn.ShowInCustomizationForm = False

    End Sub

    '-- 6.7 --'

    Private Sub DeleteDataRowByRackingCode(ByVal strRackingName As String)
        ' Quotes are escaped because the name is placed inside a filter expression, where a name
        ' such as A'1 would otherwise end the string early.
        Dim arrRows() As DataRow = dsLocation.Tables(0).Select("locName='" + EscapeQuotes(strRackingName) + "'")
        Dim drRowToDelete As DataRow
        If arrRows.Length > 0 Then
            For Each drRowToDelete In arrRows
                ' Delete only marks a loaded row as Deleted, so a later save can still see it. A
                ' row added since the last AcceptChanges is removed at once.
                If Not drRowToDelete.RowState = DataRowState.Deleted Then drRowToDelete.Delete()
                drRowToDelete = Nothing
            Next
        End If

        '-- Find out linked objects belong to the deleted racking --'
        For Each LineCtrl As PLine In LocationMap.GetSelectedCanvas.Lines
            ' Only the first line whose Name equals the rack name is removed, and the method ends
            ' right after the removal.
            If LineCtrl.Name = strRackingName Then LocationMap.GetSelectedCanvas.Controls.Remove(LineCtrl) : Exit Sub
        Next
        '-- End --'

    End Sub

    Private Sub DeleteRackMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim msgBoxResult As DialogResult
        Dim confirmMsg As String
        Dim label As String = String.Empty
        ' A box with blank text skips the in-use check and goes straight to confirmation. A named
        ' rack that IsRackingInUsed reports as in use is refused with an error.
        If Not TryCast(sender, PTextBox).Text.Trim = String.Empty Then ' Do not delete raching in use
            label = TryCast(sender, PTextBox).Text
            If Not label.Trim = String.Empty Then
                If IsRackingInUsed(SqlConn, label) Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_SET_LOCATION_CANNOT_REMOVE_LOC, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        End If
        confirmMsg = My.Resources.Resources.Msg_LOCATION_strMsg1 + vbNewLine + My.Resources.Resources.Msg_LOCATION_strMsg2 + vbNewLine + _
                     My.Resources.Resources.Msg_LOCATION_strMsg3 + vbNewLine + My.Resources.Resources.Msg_LOCATION_strMsg4 + vbNewLine + _
                     My.Resources.Resources.Msg_LOCATION_strMsg5 + vbNewLine + My.Resources.Resources.Msg_LOCATION_strMsg6
        ' Button2 is the default, so pressing Enter answers No.
        msgBoxResult = XtraMessageBox.Show(LookAndFeel, confirmMsg, My.Resources.Resources.Msg_Title_CAUTION, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        ' Any answer other than Yes leaves both the data and the canvas untouched.
        If msgBoxResult = DialogResult.Yes Then

            '-- 6.8 --'
            DeleteDataRowByRackingCode(TryCast(sender, PTextBox).Text)
            '-- End --'

            '-- 6.3 --'
            LocationMap.GetSelectedCanvas.Controls.Remove(TryCast(sender, Control))
            blnIsLocationDesignChanged = True
            LocationMap.GetSelectedCanvas.Refresh()

        ElseIf msgBoxResult = DialogResult.No Then
            Exit Sub
        End If

    End Sub

    Private Sub DesignBoard_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Every mouse-down on a rack box calls displayToolbar.
        displayToolbar()

    End Sub

    '-- 6.3 --'
    Private Sub NewRackRowMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The mode string is handed on to the dialog's AddToWhichPart.
        AddLocationToGrid("AddRackRow")
    End Sub

    '-- 6.3 --'
    Private Sub NewRackColumnMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AddLocationToGrid("AddRackColumn")
    End Sub

    Private Sub AddLocationToGrid(ByVal sType As String)
        Dim selectedRacking As PTextBox = Nothing
        ' Nothing happens unless the current canvas selection is a rack text box.
        If TypeOf (LocationMap.GetSelectedCanvas.Selected) Is PTextBox Then
            selectedRacking = TryCast(LocationMap.GetSelectedCanvas.Selected, PTextBox)

            Dim frm As New XtraFrmAddLocationCode

            frm.StartPosition = FormStartPosition.CenterScreen
            frm.Racking = selectedRacking
            frm.AddToWhichPart = sType

            frm.dsLocation = dsLocation

            If LocationMap.XtraTabCtrlLocation.SelectedTabPage IsNot Nothing Then

                ' When no tab is selected, LocationName is left unset.
                frm.LocationName = LocationMap.XtraTabCtrlLocation.SelectedTabPage.Text

            End If

            frm.WindowState = FormWindowState.Normal
            frm.ShowDialog()
            ' ShowDialog does not dispose the form when it closes, so Dispose is called
            ' explicitly.
            frm.Dispose()
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
