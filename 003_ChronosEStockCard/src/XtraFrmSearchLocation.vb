' Lets the user pick locations, either by typing a code prefix or by clicking racks on a location
' map, and hands the picks back to the caller. A keyword search or a rack click fills a checked
' list and the shadow table nLocationDs with the same location rows. The list's first item is a
' Select All entry that is kept exclusive with the single items. Accept turns the ticks into a
' quoted comma list, a display string and either SelectedLocationList or ReturnDataset, depending
' on DataReturnType, and then clears Canceled. Callers set DataReturnType, MaximumAllowSelect,
' Table and optionally strLocationCode before the form loads, and read the results after it
' closes.
Imports System.Text
Imports Chronos.CPM.Controls
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmSearchLocation

    ''' <summary>
    ''' Rack IDs picked on the map, in click order; it is also handed to the map as its
    ''' DrawRectangleArray. While non-empty, the list holds the union of those racks' locations; a
    ''' keyword search or Clear empties it.
    ''' </summary>
    Dim aryRackingId As New ArrayList

    ''' <summary>
    ''' Filled only by Accept in DataSet mode, and left as it was when no row matches the ticked
    ''' codes.
    ''' </summary>
    Public ReturnDataset As DataSet
    ''' <summary>
    ''' Load sets this True, so any close other than a successful Accept leaves the form reported as
    ''' canceled.
    ''' </summary>
    Private mCanceled As Boolean
    ''' <summary>
    ''' Starts at 0 because nothing assigns it first, so the default mode is ReturnType.DataSet.
    ''' </summary>
    Private _DataReturnType As ReturnType
    ''' <summary>
    ''' Created empty in Load and filled by Accept only in ArrayList mode.
    ''' </summary>
    Public SelectedLocationList As ArrayList

    ''' <summary>
    ''' -1 means no limit. Any other value makes Accept demand exactly this many ticked items and
    ''' disables the check-all box.
    ''' </summary>
    Private _MaximumAllowSelect As Integer = -1
    Private ReadOnly mAcceptBoldFont As New Font("Tahoma", 8.25!, FontStyle.Bold)
    Private ReadOnly mAcceptRegularFont As New Font("Tahoma", 8.25!, FontStyle.Regular)
    ''' <summary>
    ''' Only the value "List" changes behaviour, in Accept's Select All checks.
    ''' </summary>
    Private _Table As String

    ''' <summary>
    ''' Read in Load to prefill the keyword box, and rewritten by Accept as quoted, comma-separated
    ''' codes such as 'A01','B02'.
    ''' </summary>
    Public strLocationCode As String
    Public strDisplayLocationCode As String

    ''' <summary>
    ''' Rows behind the checked list. Tables(0) takes its schema from the latest lookup and must
    ''' exist before LoadCheckListBox imports rows into it.
    ''' </summary>
    Dim nLocationDs As New DataSet

    Public Enum ReturnType
        DataSet = 0
        ArrayList = 1
    End Enum

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' Setting this before the form loads has no effect, since Load resets it to True.
    ''' </summary>
    Public Property Canceled() As Boolean
        Get
            Return mCanceled
        End Get

        Set(ByVal value As Boolean)
            mCanceled = value
        End Set
    End Property

    '20090406
    Public Property DataReturnType() As ReturnType

        Get
            Return _DataReturnType
        End Get

        Set(ByVal value As ReturnType)
            _DataReturnType = value
        End Set
    End Property

    ''' <summary>
    ''' Read in Load and on Accept, so set it before the form is shown.
    ''' </summary>
    Public Property MaximumAllowSelect() As Integer
        Get
            Return _MaximumAllowSelect
        End Get
        Set(ByVal Value As Integer)
            _MaximumAllowSelect = Value
        End Set
    End Property
    Public Property Table() As String
        Get
            Return _Table
        End Get
        Set(ByVal Value As String)
            _Table = Value
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Attached in Load rather than by Handles. Escape (character 27) in the list runs the same
    ''' checks as the Accept button, so it can close the form with Canceled False.
    ''' </summary>
    Private Sub chklistLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(27) Then
            cmdOK_Click(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Must run after InitLocationDrawing has built the tab pages. It walks every canvas on every
    ''' page and wires each text box, so that a mouse press or its "Select" menu item adds that
    ''' box's rack.
    ''' </summary>
    Private Sub InitScreen()

        LocationMap.InitLocationDrawing(BaseDBConnString, BaseDBConn)
        LocationMap.DrawRectangleArray = aryRackingId

        Dim tmpItem As MenuItem
        Dim tmpctx As PTextBox

        For Each tb As XtraTabPage In LocationMap.XtraTabCtrlLocation.TabPages
            For Each ctl As Control In tb.Controls
                If TypeOf ctl Is PCanvas Then
                    For Each ctx As Object In DirectCast(ctl, PCanvas).TextBoxes
                        tmpctx = DirectCast(ctx, PTextBox)
                        tmpItem = New MenuItem
                        tmpItem.Text = "Select"
                        AddHandler tmpItem.Click, AddressOf PTextBox_DoubleClick

                        tmpctx.AppendContextMenu(tmpItem)
                        tmpctx.mode = PTextBox.Operation_Mode.Run
                        AddHandler tmpctx.MouseDown, AddressOf Canvas_MouseDown

                    Next
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Passes no event args. PTextBox_DoubleClick reads the canvas's Selected box rather than
    ''' sender, so a press of any mouse button counts.
    ''' </summary>
    Private Sub Canvas_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

        PTextBox_DoubleClick(sender, Nothing)

    End Sub

    ''' <summary>
    ''' Appends rather than replaces. Item 0 "-- Select All --" is created only when the list is
    ''' empty, and each row adds one item plus a copy of the row in nLocationDs. A null or empty
    ''' table changes nothing.
    ''' </summary>
    Private Sub LoadCheckListBox(ByVal dt As DataTable)
        Dim itemCol As DevExpress.XtraEditors.Controls.CheckedListBoxItem
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then

                If chklistLocation.Items.Count = 0 Then
                    chklistLocation.Items.Clear()

                    ' Create a checklist box item for check all
                    itemCol = New DevExpress.XtraEditors.Controls.CheckedListBoxItem("-- Select All --", True)
                    chklistLocation.Items.Add(itemCol)

                End If

                For Each dr As DataRow In dt.Rows
                    ' This Location_Code text is the item value that Accept later quotes and
                    ' filters on.
                    itemCol = New CheckedListBoxItem(dr("Location_Code").ToString)
                    chklistLocation.Items.Add(itemCol)
                    '2090630 : during search load dataset
                    nLocationDs.Tables(0).ImportRow(dr)
                Next
            End If
        End If
    End Sub

    Private Sub LoadMapSelectLocation()
        If aryRackingId.Count > 0 Then

            If Not LocationMap.GetSelectedCanvas() Is Nothing Then

                LocationMap.GetSelectedCanvas().Refresh()

                For Each Item As String In aryRackingId


                    LocationMap.GetSelectedCanvas().DrawRectangleForSelectedRack(Item)

                Next

            End If
        Else
            If Not LocationMap.GetSelectedCanvas() Is Nothing Then

                LocationMap.GetSelectedCanvas().Refresh()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds the canvas's currently selected rack to the picks, if it has a Rack_ID, and loads its
    ''' locations. Example: clicking R1 with no picks clears the list and shows R1's locations;
    ''' clicking R2 next appends R2's; clicking R1 again only redraws.
    ''' </summary>
    Private Sub PTextBox_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)

        Me.Cursor = Cursors.WaitCursor

        If Not LocationMap.GetSelectedCanvas().Selected Is Nothing Then

            If TypeOf LocationMap.GetSelectedCanvas().Selected Is PTextBox Then

                If DirectCast(LocationMap.GetSelectedCanvas().Selected, PTextBox).GetStringProperty("Rack_ID").ToString <> "" Then
                    Dim rkid As String = DirectCast(LocationMap.GetSelectedCanvas().Selected, PTextBox).GetStringProperty("Rack_ID").ToString

                    ' A rack already picked is not queried again, so its locations are not listed
                    ' twice.
                    If aryRackingId.Count > 0 Then

                        If aryRackingId.Contains(rkid) Then


                            LocationMap.DrawRectangleForSelectRacking()

                            Me.Cursor = Cursors.Default
                            Exit Sub

                        End If


                    ElseIf aryRackingId.Count = 0 Then

                        ' The first rack after a keyword search or Clear drops whatever the list
                        ' held, so results from the two kinds of search never mix.
                        nLocationDs.Tables.Clear()
                        chklistLocation.Items.Clear()

                    End If

                    ' The rack stays picked and highlighted even when the lookup below returns no
                    ' locations.
                    aryRackingId.Add(rkid)

                    LocationMap.DrawRectangleForSelectRacking()

                    Dim oDS As DataSet
                    oDS = Nothing

                    oDS = Common.LookupLocation(BaseDBConn, 5000, "Where b.Rack_ID = '" & fn(DirectCast(LocationMap.GetSelectedCanvas().Selected, PTextBox).GetStringProperty("Rack_ID").ToString) & "'")

                    If Not oDS Is Nothing AndAlso oDS.Tables.Count > 0 AndAlso oDS.Tables(0).Rows.Count > 0 Then

                        ' The schema table is added only when missing, as after the clear above or
                        ' after earlier racks returned nothing. This ensures LoadCheckListBox
                        ' always has a Tables(0) to import into.
                        If nLocationDs Is Nothing OrElse nLocationDs.Tables.Count = 0 Then

                            Dim clonedt As New DataTable
                            clonedt = oDS.Tables(0).Clone
                            nLocationDs.Tables.Add(clonedt)

                        End If
                        LoadCheckListBox(oDS.Tables(0))
                    End If
                End If

            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Saves under the "_FormClosed" name. LoadLayoutFromDB maps Load's "_Load" name onto it, so
    ''' both use one file.
    ''' </summary>
    Private Sub frmSearchLocation_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        SaveLayoutToDB(LayoutControlLocation, "frmSearchLocation_FormClosed", CurrentUser.UserID, BaseDBConnString)
    End Sub


    Private Sub frmSearchLocation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        Dim blnLayoutConfig As Boolean

        blnLayoutConfig = LoadLayoutFromDB(LayoutControlLocation, "frmSearchLocation_Load", CurrentUser.UserID, BaseDBConnString)
        ' While a saved layout exists, the padding upgrade runs once. Without one, the flag is
        ' reset below, so the upgrade runs on every load.
        If My.Settings.UpgFrmSearchLocationPad = False Then
            clsUpgradePadding.UpgradePad(LayoutControlLocation, WarehouseLayoutHotline)
            My.Settings.UpgFrmSearchLocationPad = True
        End If

        '3.2.0.0-20101026-localize, port from v1.92.1
        If (blnLayoutConfig) Then
            Dim clsChronosLocalization_ As clsChronosLocalization
            ' The localizer receives True here and False below, matching whether a layout was
            ' restored.
            clsChronosLocalization_ = New clsChronosLocalization(Me, True)
            clsChronosLocalization_.Localize()
        Else
            If My.Settings.UpgFrmSearchLocationPad = True Then
                My.Settings.UpgFrmSearchLocationPad = False

            End If
            Dim clsChronosLocalization_ As clsChronosLocalization
            clsChronosLocalization_ = New clsChronosLocalization(Me, False)
            clsChronosLocalization_.Localize()

        End If


        LocationMap.Size = New Drawing.Size(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)


        txtKeyword.Properties.Buttons(0).Caption = "Search"


        SelectedLocationList = New ArrayList

        SelectedLocationList.Clear()


        mCanceled = True

        ' A limit disables the check-all box and states the exact count in lblMsg.
        If MaximumAllowSelect <> -1 Then
            lblMsg.Text = My.Resources.String_FrmSearchLocation_lblMsg1_Text & " " & MaximumAllowSelect & " " & My.Resources.String_FrmSearchLocation_lblMsg2_Text
            chkCheckAll.Enabled = False
        Else
            MaximumAllowSelect = -1
            chkCheckAll.Enabled = True
        End If

        InitScreen()


        ' Selects and focuses the first box on the current canvas without adding its rack; only a
        ' mouse press or the menu item does that.
        If LocationMap.GetSelectedCanvas().TextBoxes.Count > 0 Then
            LocationMap.GetSelectedCanvas().Selected = LocationMap.GetSelectedCanvas().TextBoxes.Item(0)
            LocationMap.GetSelectedCanvas().TextBoxes.Item(0).Focus()
        End If


        AddHandler chklistLocation.KeyPress, AddressOf chklistLocation_KeyPress

        txtKeyword.Text = String.Empty
        ' In VB a Nothing string equals String.Empty, so an unset strLocationCode leaves the box
        ' empty. The prefill does not start a search.
        If strLocationCode <> String.Empty Then
            txtKeyword.Text = strLocationCode
        End If
        txtKeyword.Focus()
        txtKeyword.Select()

    End Sub

    ''' <summary>
    ''' Mirrors the check-all box onto list item 0; the indeterminate state does nothing.
    ''' </summary>
    Private Sub chkCheckAll_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCheckAll.CheckStateChanged
        If chkCheckAll.CheckState = CheckState.Checked Then
            If chklistLocation.Items.Count > 0 Then
                chklistLocation.SetItemChecked(0, True)
            End If
        ElseIf chkCheckAll.CheckState = CheckState.Unchecked Then
            If chklistLocation.Items.Count > 0 Then
                chklistLocation.SetItemChecked(0, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Accept button is bold while the list has focus; Validated sets it back to regular.
    ''' </summary>
    Private Sub chklistLocation_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklistLocation.GotFocus
        cmdAccept.Font = mAcceptBoldFont
    End Sub

    ''' <summary>
    ''' Keeps Select All and single items exclusive. Ticking item 0 unticks all the others, and
    ''' ticking any other item unticks item 0 and the check-all box.
    ''' </summary>
    Private Sub chklistLocation_ItemChecking(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckingEventArgs) Handles chklistLocation.ItemChecking
        Dim i As Integer
        If e.Index = 0 AndAlso e.OldValue = CheckState.Unchecked Then
            i = 1
        Else
            i = 0
        End If

        ' i is 1 only when item 0 is going from unticked. VB And is bitwise here: with True as -1,
        ' 1 And -1 is 1 and counts as true, while 0 And anything is 0.
        If i And (e.NewValue = CheckState.Checked) Then
            ' the newvalue is always true of the state before the check is changed 
            ' and not the state that would be after the check that was just made 
            ' take a look at the checkstate of all the items 
            Dim ckdIdxs As DevExpress.XtraEditors.BaseCheckedListBoxControl.CheckedIndexCollection
            ckdIdxs = chklistLocation.CheckedIndices

            For j As Integer = 1 To chklistLocation.Items.Count - 1
                chklistLocation.SetItemChecked(j, False)
            Next
            chkCheckAll.CheckState = CheckState.Checked
        ElseIf Not (e.Index = 0) And e.NewValue = CheckState.Checked Then
            If chklistLocation.Items.Count > 0 AndAlso chklistLocation.GetItemCheckState(0) = CheckState.Checked Then
                chklistLocation.SetItemChecked(0, False)
                chkCheckAll.CheckState = CheckState.Unchecked
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns the ticks into output and closes. With items present and Select All unticked, only the
    ''' ticked items are used. Otherwise the whole list is used, or the form stays open when the
    ''' list is empty or a limit blocks it.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        Dim i As Integer

        If chklistLocation.Items.Count > 0 AndAlso chklistLocation.GetItemCheckState(0) <> CheckState.Checked Then
            ' With a limit the count must match exactly: a limit of 2 with 3 ticked shows the
            ' error and keeps the form open.
            If chklistLocation.CheckedItems.Count <> MaximumAllowSelect AndAlso MaximumAllowSelect <> -1 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOC_001 & CType(MaximumAllowSelect, String), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                chklistLocation.Focus()
                Exit Sub
            End If

            ' Example for ticked A01 and B02: strLocationCode "'A01','B02'",
            ' strDisplayLocationCode " A01 | B02 ", and SelectedLocationList A01, B02. With
            ' nothing ticked and no limit, both strings end empty and the form still closes as
            ' accepted.
            If DataReturnType = ReturnType.ArrayList Then

                strLocationCode = String.Empty
                strDisplayLocationCode = String.Empty
                For i = 0 To chklistLocation.CheckedItems.Count - 1
                    If i <> 0 Then
                        strLocationCode = strLocationCode & ","
                        strDisplayLocationCode = strDisplayLocationCode & "|"
                    End If
                    strLocationCode = strLocationCode & "'" & fn(chklistLocation.CheckedItems(i).ToString) & "'"
                    strDisplayLocationCode = strDisplayLocationCode & " " & chklistLocation.CheckedItems(i).ToString & " "

                    SelectedLocationList.Add(chklistLocation.CheckedItems(i).ToString)

                Next


            ElseIf DataReturnType = ReturnType.DataSet Then

                Dim SbLine As New StringBuilder
                strLocationCode = String.Empty
                strDisplayLocationCode = String.Empty

                For i = 0 To chklistLocation.CheckedItems.Count - 1
                    If i <> 0 Then
                        strLocationCode = strLocationCode & ","
                        strDisplayLocationCode = strDisplayLocationCode & "|"
                        SbLine.Append(" OR ")
                    End If

                    strLocationCode = strLocationCode & "'" & fn(chklistLocation.CheckedItems(i).ToString) & "'"
                    strDisplayLocationCode = strDisplayLocationCode & " " & chklistLocation.CheckedItems(i).ToString & " "

                    ' For A01 and B02 the filter becomes " Location_Code = 'A01' OR  Location_Code
                    ' = 'B02'", run against nLocationDs.Tables(0).
                    SbLine.Append(" Location_Code = '" & fn(chklistLocation.CheckedItems(i).ToString) & "'")


                Next


                If SbLine.ToString.Trim <> String.Empty Then
                    'Search in all tables
                    Dim dr() As DataRow

                    dr = nLocationDs.Tables(0).Select(SbLine.ToString)
                    If dr.Length > 0 Then

                        ReturnDataset = New DataSet
                        ' The result gets nLocationDs's schema via Clone, and only matching rows
                        ' that are not deleted are imported.
                        ReturnDataset = nLocationDs.Clone()
                        ReturnDataset.Tables.Item(0).Rows.Clear()

                        For Each drow As DataRow In dr

                            If drow.RowState <> DataRowState.Deleted Then
                                ReturnDataset.Tables.Item(0).ImportRow(drow)
                            End If

                        Next

                    End If



                End If

            End If

        Else
            'chkTick was checked.
            'Compare Current Selection With MaximumAllowSelect
            If chklistLocation.Items.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOC_002, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtKeyword.Focus()
                Exit Sub

            End If


            ' This applies only for Table "List" with a limit. n is the count of real items,
            ' Items.Count minus Select All. If n is at or above the limit, the form stays open: 5
            ' items with a limit of 3 give 5 - 3 = 2. If n is below it, the form closes as
            ' canceled: 2 items with a limit of 3.
            If chklistLocation.Items.Count > 0 AndAlso chklistLocation.GetItemCheckState(0) = CheckState.Checked AndAlso _Table = "List" AndAlso MaximumAllowSelect <> -1 AndAlso (chklistLocation.Items.Count - 1) - MaximumAllowSelect >= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOC_003 & MaximumAllowSelect, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                chklistLocation.Focus()
                Exit Sub
                'Not Allow
            ElseIf chklistLocation.Items.Count > 0 AndAlso chklistLocation.GetItemCheckState(0) = CheckState.Checked AndAlso _Table = "List" AndAlso MaximumAllowSelect <> -1 AndAlso (chklistLocation.Items.Count - 1) - MaximumAllowSelect < 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOC_004 & MaximumAllowSelect & My.Resources.Msg_SET_LOC_LOCATION, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                mCanceled = True
                Me.Close()
                Exit Sub

            End If

            ' Select All uses every item from index 1 on, ticked or not. The display string here
            ' quotes each code and joins with "|", as in 'A01'|'B02', unlike the spaced form
            ' above.
            If chklistLocation.CheckedItems.Count > 0 AndAlso chklistLocation.GetItemChecked(0) Then

                If DataReturnType = ReturnType.ArrayList Then
                    Dim SbLine As New StringBuilder
                    Dim SbLineDisplay As New StringBuilder

                    SelectedLocationList.Clear()

                    For i = 1 To chklistLocation.Items.Count - 1
                        If i <> 1 Then
                            SbLine.Append(",")
                            SbLineDisplay.Append("|")
                        End If

                        SbLine.Append("'" & fn(chklistLocation.Items(i).ToString) & "'")
                        SbLineDisplay.Append("'" & chklistLocation.Items(i).ToString & "'")
                        SelectedLocationList.Add(chklistLocation.Items(i).ToString)

                    Next

                    strLocationCode = SbLine.ToString
                    strDisplayLocationCode = SbLineDisplay.ToString

                    SbLine = Nothing
                ElseIf DataReturnType = ReturnType.DataSet Then
                    Dim SbLine As New StringBuilder
                    Dim SbLineDisplay As New StringBuilder

                    For i = 1 To chklistLocation.Items.Count - 1

                        If i <> 1 Then
                            SbLine.Append(",")
                            SbLineDisplay.Append("|")
                        End If

                        SbLine.Append("'" & fn(chklistLocation.Items(i).ToString) & "'")
                        SbLineDisplay.Append("'" & chklistLocation.Items(i).ToString & "'")

                    Next
                    ' DataSet mode returns a copy of the whole table behind the list;
                    ' SelectedLocationList is left untouched.
                    ReturnDataset = New DataSet
                    ReturnDataset.Tables.Add(nLocationDs.Tables(0).Copy)
                    strLocationCode = SbLine.ToString
                    strDisplayLocationCode = SbLineDisplay.ToString
                    SbLine = Nothing

                End If

            End If
        End If

        ' Reached by every path that did not exit, including an accept with no ticks.
        mCanceled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prefix search on Location_Code that replaces the whole list and any rack picks. A blank
    ''' keyword does nothing, and no match shows a message and keeps the current list. Example: "A1"
    ''' gives "Where (b.Location_Code like 'A1%')"; the blank test trims the keyword, but the
    ''' pattern keeps any spaces.
    ''' </summary>
    Private Sub PerformLocationSearch()

        If txtKeyword.Text.Trim <> String.Empty Then
            Me.Cursor = Cursors.WaitCursor

            Dim Str_SQL As String
            Str_SQL = "Where (b.Location_Code like '" & fn(txtKeyword.Text) & "%')"

            Dim oDS As New DataSet

            oDS = Common.LookupLocation(BaseDBConn, 5000, Str_SQL)
            If oDS.Tables.Count > 0 AndAlso oDS.Tables(0).Rows.Count > 0 Then

                ' Picks are cleared only after results arrive, so a search with no match leaves
                ' the map and list as they were.
                nLocationDs.Tables.Clear()
                aryRackingId.Clear()
                LocationMap.DrawRectangleForSelectRacking()


                'Only get 1 Table
                Dim clonedt As New DataTable
                clonedt = oDS.Tables(0).Clone
                nLocationDs.Tables.Add(clonedt)

                'Clear Listbox
                chklistLocation.Items.Clear()

                LoadCheckListBox(oDS.Tables(0))

            Else
                ' Restores the cursor before the message box, since the Exit Sub skips the reset
                ' below.
                Me.Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtKeyword.SelectAll()
                txtKeyword.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Any button on the keyword box runs the search.
    ''' </summary>
    Private Sub txtKeyword_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKeyword.ButtonClick
        PerformLocationSearch()
    End Sub

    Private Sub txtKeyword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyword.KeyPress
        ' Enter (character 13) runs the search.
        If e.KeyChar = Chr(13) Then
            PerformLocationSearch()
        End If
    End Sub

    Private Sub chklistLocation_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles chklistLocation.Validated
        cmdAccept.Font = mAcceptRegularFont

    End Sub

    ''' <summary>
    ''' Resets the picks, the map highlight, the data and the list. SelectedLocationList,
    ''' ReturnDataset and the output strings keep their values. nLocationDs ends with no tables,
    ''' which both loading paths rebuild before importing.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClear.Click
        aryRackingId.Clear()
        LocationMap.DrawRectangleForSelectRacking()
        nLocationDs.Tables.Clear()
        chklistLocation.Items.Clear()

        txtKeyword.Text = String.Empty

    End Sub

#Region "Members the location search uses"
    ''' <summary>The session's company and connection under the names the location map uses.</summary>
    Private ReadOnly Property BaseDBConnString As Integer
        Get
            ' Returns the company ID as an Integer, which is passed wherever an intCompanyID is
            ' expected.
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property BaseDBConn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>Padding the layout upgrade gives the items.</summary>
    Private Const WarehouseLayoutHotline As Integer = 2

    ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
    Private Shared Function fn(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>
    ''' Example: strName "frmSearchLocation_FormClosed", user "U1" and company 3 give
    ''' Customization\frmSearchLocation_FormClosed_U1_3.xml under the startup folder.
    ''' </summary>
    Private Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As String
        Return IO.Path.Combine(Application.StartupPath & "\Customization", strName & "_" & strUserID & "_" & intCompanyID & ".xml")
    End Function

    ''' <summary>Keeps the window's layout for the user and company.</summary>
    Private Sub SaveLayoutToDB(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        Dim strFile As String = LayoutFile(strName, strUserID, intCompanyID)
        ' CreateDirectory does nothing when the folder already exists, so it is harmless on every
        ' save.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFile))
        lyc.SaveLayoutToXml(strFile)
    End Sub

    ''' <summary>Restores the layout kept by SaveLayoutToDB; True when there was one.</summary>
    Private Function LoadLayoutFromDB(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As Boolean
        ' Swaps "_Load" for "_FormClosed", so the name Load passes finds the file FormClosed
        ' wrote.
        Dim strFile As String = LayoutFile(strName.Replace("_Load", "_FormClosed"), strUserID, intCompanyID)
        If Not IO.File.Exists(strFile) Then Return False
        lyc.RestoreLayoutFromXml(strFile)
        Return True
    End Function
#End Region

End Class
