' Drives the location-maintenance form's life cycle and its rack canvas. Loading applies skins,
' sizes the map to the primary screen, restores or localizes the saved layout, and syncs the
' selected rack's area. Closing asks whether to save when the grid data set, the fixed-item
' location data set or the racking flag shows pending work, and then stores grid and layout state.
' A rack dropped on a canvas either opens the rack editing dialog and gets its context menu and
' arrow line or, if it is already on the canvas, pulls its arrow line along. DS, LocationDS and
' LocationDV are the state these handlers share.
Imports Chronos.CPM.Controls
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmLocationMaintenance
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The location list the rack dialog edits is the one the grid shows (dsLocation).</summary>
    Private ReadOnly Property DS As DataSet
        Get
            Return dsLocation
        End Get
    End Property
    ''' <summary>
    ''' Reused as a temporary for each context menu item while it is built and wired. After a rack
    ''' is set up it holds only the last item created, so it does not refer to any particular menu.
    ''' </summary>
    Private m_mnuDeleteRack As System.Windows.Forms.MenuItem
    Private LocationDS As DataSet
    Private LocationDV As DataView
    ''' <summary>
    ''' Checked third when closing. When True and neither data set has changes, the user is still
    ''' asked whether to save.
    ''' </summary>
    Private RackingPointToLocationFloor As Boolean
    Private DrawRectangle As ArrayList

    ''' <summary>
    ''' Get and Set pass the same ArrayList reference through, so callers share the form's list and
    ''' can change it directly.
    ''' </summary>
    Public Property DrawRectangleArray() As ArrayList
        Get
            Return DrawRectangle
        End Get
        Set(ByVal value As ArrayList)
            DrawRectangle = value
        End Set
    End Property

#Region "Private Methods"
    Private Sub frmLocationMaintenance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the main form's reference to this window once it has closed.
        frmMain.frmLocationMaintenance = Nothing
    End Sub

    Private Sub frmLocationMaintenance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim HasChanged As Boolean
        Dim DataSetResult, LocationResult, RackingResult As System.Windows.Forms.DialogResult
        ' Only closes started by the user prompt. Other close reasons go straight to saving grid
        ' and layout state.
        If e.CloseReason = CloseReason.UserClosing Then
            HasChanged = False
            ' The ElseIf chain asks at most once. The grid data set is checked first, then
            ' LocationDS, then the racking flag, and the first one with pending work gets the
            ' Yes/No/Cancel prompt. Yes saves through btnSaveLayout_Click, No closes without
            ' saving, and Cancel sets e.Cancel to keep the form open.
            If Not HasChanged AndAlso DS.HasChanges Then
                DataSetResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If DataSetResult = Windows.Forms.DialogResult.Yes Then
                    btnSaveLayout_Click(Me, Nothing)
                ElseIf DataSetResult = Windows.Forms.DialogResult.Cancel Then
                    HasChanged = True
                    e.Cancel = True
                ElseIf DataSetResult = Windows.Forms.DialogResult.No Then
                    HasChanged = True
                End If
            ElseIf Not HasChanged AndAlso LocationDS.HasChanges Then
                LocationResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If LocationResult = Windows.Forms.DialogResult.No Then
                    HasChanged = True
                ElseIf LocationResult = Windows.Forms.DialogResult.Cancel Then
                    HasChanged = True
                    e.Cancel = True
                ElseIf LocationResult = Windows.Forms.DialogResult.Yes Then
                    btnSaveLayout_Click(Me, Nothing)
                End If
            ElseIf Not HasChanged AndAlso RackingPointToLocationFloor Then
                RackingResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If RackingResult = Windows.Forms.DialogResult.Yes Then
                    btnSaveLayout_Click(Me, Nothing)
                ElseIf RackingResult = Windows.Forms.DialogResult.No Then
                    HasChanged = True
                ElseIf RackingResult = Windows.Forms.DialogResult.Cancel Then
                    HasChanged = True
                    e.Cancel = True
                End If
            End If
        End If

        ' Grid and layout state are stored even when Cancel kept the form open. The grid state is
        ' skipped when the grid has no rows.
        If GridViewLocation.RowCount > 0 Then
            SetAppsGridState(GridViewLocation, LKUP_COM_GRID_VIEW_LOC, gRightUser.UserID, WSDM_APPS_ID)
        End If

        'Save Layout State
        SetAppsLayoutState(LayoutControlLocation, LKUP_COM_LAY_CTRL_LOC, gRightUser.UserID, WSDM_APPS_ID)
    End Sub

    Private Sub frmLocationMaintenance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim BoolResult As Boolean

        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkin(Me)
        Common.ApplyDefaultSkinGridView(Me.GridViewLocation, Me.GridCtrlLocation, False, False)

        Call Initialize()
        Call InitCtrl()
        ' The map is made as large as the primary screen's full bounds, for example 1920 by 1080,
        ' whatever the form's own size is.
        Me.LocationMap.Size = New Size(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)

        ' GetAppsLayoutState reports whether a stored layout was applied. If one was, localization
        ' runs with True. If not, the padding-upgrade setting is reset to False so the upgrade
        ' below reruns on the default layout, and localization runs with False.
        BoolResult = GetAppsLayoutState(LayoutControlLocation, LKUP_COM_LAY_CTRL_LOC, gRightUser.UserID, WSDM_APPS_ID)
        If BoolResult Then
            Dim objLocalization As clsChronosLocalization
            objLocalization = New clsChronosLocalization(Me, True)
            objLocalization.Localize()
        Else
            If My.Settings.UpgLocationPad Then
                My.Settings.UpgLocationPad = False
            End If
            Dim objLocalization As clsChronosLocalization
            objLocalization = New clsChronosLocalization(Me, False)
            objLocalization.Localize()

        End If

        Call SettingAreaTab()
        Call DisableMissingLocationControl()
        ' For example, a first run with no stored layout resets the flag, pads the layout with
        ' gSettingPad, then sets the flag True, so later loads that find a stored layout skip the
        ' padding.
        If Not My.Settings.UpgLocationPad Then
            clsUpgradePadding.UpgradePad(Me.LayoutControlLocation, gSettingPad)
            My.Settings.UpgLocationPad = True
        End If


    End Sub

    ''' <summary>
    ''' Hides the empty spacer and forces the text label item visible, whatever the restored layout
    ''' said.
    ''' </summary>
    Private Sub DisableMissingLocationControl()
        Me.EmptySpaceItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.lycItemlblText.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
    End Sub

    ''' <summary>
    ''' Compares each distinct rack code from the database with the text of the selected canvas's
    ''' text boxes. For each rack with no box, it tells the user and places a new box. New boxes
    ''' line up along the top at x = 20 × n, y = 10, where n counts the missing racks so far, so the
    ''' third missing rack lands at (60, 10).
    ''' </summary>
    Private Sub CheckingLocationStorageExist()
        Dim iRackNotMapped As Integer = 0
        Dim DsRack As DataSet = Common.GetDistinctRackingName(gActiveSetting)

        If DsRack.Tables.Count > 0 Then
            If DsRack.Tables(0).Rows.Count > 0 Then
                For Each Row As DataRow In DsRack.Tables(0).Rows
                    Dim rackName As String = Row("RACK_CD").ToString
                    Dim found As Boolean = False
                    For Each tBox As PTextBox In LocationMap.GetSelectedCanvas.TextBoxes
                        If tBox.Text = rackName Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        'initialize
                        iRackNotMapped += 1
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOCATION_MISSING_RACKING & rackName, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Dim TXBox As New PTextBox
                        ' These defaults are kept when the row's size columns are blank or not
                        ' integers. RACK_WIDTH feeds Height and RACK_LENGTH feeds Width.
                        Dim Height As Integer = 5
                        Dim Width As Integer = 10

                        TXBox.Name = rackName
                        TXBox.Text = rackName
                        TXBox.SetStringProperty("RACK_CD", rackName)
                        TXBox.Location = New Point(20 * iRackNotMapped, 10)
                        If Not Row("RACK_WIDTH").ToString = String.Empty AndAlso Common.IsInteger(Row("RACK_WIDTH").ToString) Then
                            Height = CInt(Row("RACK_WIDTH"))
                        End If
                        If Not Row("RACK_LENGTH").ToString = String.Empty AndAlso Common.IsInteger(Row("RACK_LENGTH").ToString) Then
                            Width = CInt(Row("RACK_LENGTH"))
                        End If
                        ' RACK_SIZE is the product of the two values: width 4 and length 12 give
                        ' 48, and the defaults give 50.
                        TXBox.SetStringProperty("RACK_SIZE", Height * Width)
                        TXBox.SetStringProperty("RACK_LENGTH", Width)
                        TXBox.SetStringProperty("RACK_WIDTH", Height)
                        TXBox.SetStringProperty("RACK_TYPE", "pTextBox")
                        TXBox.SetStringProperty("ITEM_SIZE", "1")
                        TXBox.SetStringProperty("ITEM_NO", "1")
                        TXBox.SetStringProperty("IS_NEW_TEXTBOX", True)
                        LocationMap.GetSelectedCanvas.Controls.Add(TXBox)
                        ' Each rack gets its own menu items, with the field reused for each one.
                        ' Unlike dropped racks, no Add Arrow item is added here.
                        m_mnuDeleteRack = New MenuItem("Delete Rack")
                        AddHandler m_mnuDeleteRack.Click, AddressOf m_mnuDelete_Click
                        AddHandler TXBox.ControlDeleted, AddressOf RackingDeleted
                        AddHandler TXBox.MouseDown, AddressOf RackingMouseMove
                        AddHandler TXBox.ChangedMakeOnControl, AddressOf RackingStatusChange
                        AddHandler TXBox.Move, AddressOf RackingStatusChange

                        TXBox.AppendContextMenu(m_mnuDeleteRack)

                        m_mnuDeleteRack = New MenuItem("Property")
                        AddHandler m_mnuDeleteRack.Click, AddressOf m_Property_Click
                        TXBox.AppendContextMenu(m_mnuDeleteRack)

                        m_mnuDeleteRack = New MenuItem("Rotate Right")
                        AddHandler m_mnuDeleteRack.Click, AddressOf RotateRight
                        TXBox.AppendContextMenu(m_mnuDeleteRack)

                        ' Each rack is paired with a PLine of the same name, which CanvasDragDrop
                        ' finds by name to move along with the rack. The line starts 10 pixels
                        ' below the box's top and ends at the box's left edge.
                        Dim pLne As New PLine
                        AddHandler pLne.ChangesMakeOnControl, AddressOf RackingStatusChange
                        AddHandler pLne.Move, AddressOf RackingStatusChange

                        pLne.Name = TXBox.Text
                        Dim pnXY As Pen = New Pen(Drawing.Color.Black, 5)
                        pLne.PenStyle = pnXY
                        pLne.Top = TXBox.Top + 10
                        pLne.Left = TXBox.Left - pLne.Width
                        LocationMap.GetSelectedCanvas.Controls.Add(pLne)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the selected canvas item is a rack text box. It filters LocationDV to that
    ''' rack. Then, for each grid row with the same rack name, it writes the current location tab's
    ''' caption and the row's area to the database through clsLocation and copies the caption into
    ''' Location Tab.
    ''' </summary>
    Private Sub SettingAreaTab()
        If Not Me.LocationMap.GetSelectedCanvas.Selected Is Nothing Then
            If TypeOf Me.LocationMap.GetSelectedCanvas.Selected Is PTextBox Then
                Dim selectedRacking As String = TryCast(Me.LocationMap.GetSelectedCanvas.Selected, PTextBox).Text
                Me.LocationDV.RowFilter = "RACK_CD = " & QuotedStr(selectedRacking)
                Dim lokCd As String = String.Empty
                Dim areaCd As String = String.Empty

                Dim dr() As DataRow = Me.DS.Tables(0).Select("[Rack name] = " & QuotedStr(selectedRacking))
                If dr.Length > 0 Then
                    For Each r As DataRow In dr
                        lokCd = Me.LocationMap.XtraTabCtrlLocation.SelectedTabPage.Text
                        areaCd = r("Area Tab").ToString

                        Dim laip As New clsLocation(gActiveSetting)
                        laip.UpdateAreaIntoDB(lokCd, areaCd, selectedRacking)

                        'Update Dataset Property of Location
                        r("Location Tab") = lokCd
                        ' AcceptChanges marks the edit as already saved, so it does not trigger
                        ' the discard prompt in FormClosing.
                        r.AcceptChanges()
                    Next
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles drops that carry a "Rack" payload on a canvas. A rack not yet in the canvas's
    ''' TextBoxes is treated as new, and one already there is treated as a move.
    ''' </summary>
    Private Sub CanvasDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If TypeOf sender Is PCanvas Then
            Dim PCVas As PCanvas = CType(sender, PCanvas)

            If e.Data.GetDataPresent("Rack", True) Then

                If Not PCVas.TextBoxes.Contains(TryCast(e.Data.GetData("Rack"), PTextBox)) Then

                    ' The rack to edit is the last text box in the canvas list, not the dragged
                    ' object itself.
                    Dim index As Integer = PCVas.TextBoxes.Count - 1
                    Dim FE As New XtraFrmLocationRackEditing

                    With FE
                        .StartPosition = FormStartPosition.CenterScreen
                        ' The dialog edits the same grid data set, so its edits show up in
                        ' DS.HasChanges when the form closes.
                        .dsLocation = Me.DS
                        .TableMode = LKUP_LOC_TITLE_MODE_MANAGE
                        .LocationName = LocationMap.XtraTabCtrlLocation.SelectedTabPage.Text

                        .Racking = PCVas.TextBoxes(index)
                        .ShowDialog()
                    End With
                    ' A blank LOCATION_NM after the dialog removes the box and attaches no menus
                    ' or line. If the property is Nothing, setup continues.
                    If PCVas.TextBoxes(index).GetStringProperty("LOCATION_NM") IsNot Nothing Then
                        If PCVas.TextBoxes(index).GetStringProperty("LOCATION_NM").Trim = String.Empty Then
                            PCVas.Controls.Remove(PCVas.TextBoxes(index))
                            PCVas.Refresh()
                            FE.Dispose()
                            Exit Sub
                        End If
                    End If

                    m_mnuDeleteRack = New MenuItem("Delete Rack")

                    AddHandler m_mnuDeleteRack.Click, AddressOf m_mnuDelete_Click
                    AddHandler PCVas.TextBoxes(index).ControlDeleted, AddressOf Me.RackingDeleted
                    AddHandler PCVas.TextBoxes(index).MouseDown, AddressOf Me.RackingMouseMove
                    AddHandler PCVas.TextBoxes(index).ChangedMakeOnControl, AddressOf Me.RackingStatusChange
                    AddHandler PCVas.TextBoxes(index).Move, AddressOf Me.RackingStatusChange
                    PCVas.TextBoxes(index).AppendContextMenu(m_mnuDeleteRack)

                    m_mnuDeleteRack = New MenuItem("Property")
                    AddHandler m_mnuDeleteRack.Click, AddressOf m_Property_Click
                    PCVas.TextBoxes(index).AppendContextMenu(m_mnuDeleteRack)

                    m_mnuDeleteRack = New MenuItem("Rotate Right")
                    AddHandler m_mnuDeleteRack.Click, AddressOf RotateRight
                    PCVas.TextBoxes(index).AppendContextMenu(m_mnuDeleteRack)

                    m_mnuDeleteRack = New MenuItem("Add Arrow")
                    ' Add Arrow reacts to Select (the item being highlighted) rather than Click.
                    AddHandler m_mnuDeleteRack.Select, AddressOf AddArrowSelectEvent
                    PCVas.TextBoxes(index).AppendContextMenu(m_mnuDeleteRack)
                    Dim pLne As New PLine
                    AddHandler pLne.ChangesMakeOnControl, AddressOf RackingStatusChange
                    AddHandler pLne.Move, AddressOf RackingStatusChange

                    pLne.Name = PCVas.TextBoxes(index).Text
                    Dim pnXY As Pen = New Pen(Drawing.Color.Black, 5)
                    pLne.PenStyle = pnXY
                    pLne.Top = PCVas.TextBoxes(index).Top + 10
                    pLne.Left = PCVas.TextBoxes(index).Left - pLne.Width
                    PCVas.Controls.Add(pLne)
                    FE.Dispose()
                Else
                    ' For a moved rack, its paired line is found by name and placed again beside
                    ' the box.
                    Dim ptx As PTextBox = DirectCast(e.Data.GetData("Rack", True), PTextBox)

                    For Each ln As PLine In PCVas.Lines
                        If ln.Name = ptx.Text Then
                            ' Right-pointing lines sit left of the box, 10 pixels below its top.
                            ' Other lines sit at the right edge, 20 pixels above its bottom, so a
                            ' box at Top 100 with Height 60 puts the line at Top 140.
                            If ln.ArrowPointToRight Then
                                ln.Top = ptx.Top + 10
                                ln.Left = ptx.Left - ln.Width
                            Else
                                ln.Top = ptx.Top + ptx.Height - 20
                                ln.Left = ptx.Right
                            End If
                            Exit For
                        End If
                    Next

                End If
            End If
        End If
    End Sub

    Private Sub frmLocationMaintenance_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize forces the window back to maximized, so the form cannot be restored or made
        ' smaller.
        Me.WindowState = FormWindowState.Maximized
    End Sub


#End Region


    ''' <summary>
    ''' Loads the fixed-item location lookup into LocationDS. A result with no tables or no rows is
    ''' replaced by a bare ITEM_LOCATION table holding only LOCATION_CD and RACK_CD, so the key
    ''' below always has those columns to use.
    ''' </summary>
    Private Sub LookupLocation()
        LocationDS = Common.LookupLocationFixedItem(gActiveSetting, WSDM_APPS_ID)
        If LocationDS.Tables.Count <= 0 OrElse LocationDS.Tables(0).Rows.Count <= 0 Then
            LocationDS.Tables.Clear()
            LocationDS.Tables.Add("ITEM_LOCATION")
            LocationDS.Tables(0).Columns.Add("LOCATION_CD")
            LocationDS.Tables(0).Columns.Add("RACK_CD")
        End If

        ' In VB, dKey(1) declares two elements. The composite key rejects duplicate location/rack
        ' pairs and lets Rows.Find look up a row by both values.
        Dim dKey(1) As DataColumn
        dKey(0) = LocationDS.Tables(0).Columns("LOCATION_CD")
        dKey(1) = LocationDS.Tables(0).Columns("RACK_CD")
        LocationDS.Tables(0).PrimaryKey = dKey
    End Sub

End Class
