' Manages a DevExpress tab control in which each tab page hosts a PCanvas drawing of one location
' map. InitLocationDrawing reads the company's drawing rows from the database, turns each stored
' drawing into a memory stream and hands it to AddNewTabPage. The other methods find a canvas by
' the selected tab or by tab text, move a racking text box and its line between canvases, mark
' rackings with arrows or rectangles, and rename, remove or serialize tabs. DrawRectangleArray is
' state shared with the SelectedPageChanged handler, so the listed rackings are highlighted again
' whenever another page is shown.
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class XtraUserCtrlLocationMap

    ''' <summary>
    ''' Filled from the DrawingIDNew column during InitLocationDrawing and replaced by a new list on
    ''' each load.
    ''' </summary>
    Private _DrawingIDCollection As ArrayList

    Public Property DrawingIDCollection() As ArrayList
        Get
            Return _DrawingIDCollection
        End Get
        Set(ByVal value As ArrayList)
            _DrawingIDCollection = value
        End Set
    End Property

    ''' <summary>
    ''' Names of rackings to outline on the selected canvas; when it is null or empty, the canvas is
    ''' only refreshed.
    ''' </summary>
    Private _DrawRectangleArray As ArrayList

    Public Property DrawRectangleArray() As ArrayList
        Get
            Return _DrawRectangleArray
        End Get
        Set(ByVal value As ArrayList)
            _DrawRectangleArray = value
        End Set
    End Property


    ''' <summary>
    ''' Raised only after a rename the user did not cancel, with the renamed tab page as sender.
    ''' </summary>
    Public Delegate Sub SelectedTabNameChangedEventHandler(ByVal sender As Object, ByVal clsRenameResult As ClsResultRenameLocation)
    Public Event SelectedTabNameChanged As SelectedTabNameChangedEventHandler


    ''' <summary>
    ''' The title is numbered from the current tab count, so with two tabs the new one is "Location
    ''' 3"; after a removal the count drops, so a title can repeat an existing one.
    ''' </summary>
    Public Sub AddNewTabPage()

        Dim TempCanvas As New CPM.Controls.PCanvas()
        Dim TempTab As New DevExpress.XtraTab.XtraTabPage()
        TempCanvas.Dock = DockStyle.Fill
        TempCanvas.Cursor = Cursors.Arrow
        TempCanvas.BackColor = Color.White
        TempTab.Text = "Location " & (XtraTabCtrlLocation.TabPages.Count + 1).ToString
        TempTab.Controls.Add(TempCanvas)
        XtraTabCtrlLocation.TabPages.Add(TempTab)
        XtraTabCtrlLocation.SelectedTabPage = TempTab
    End Sub

    ''' <summary>
    ''' Returns the first PCanvas among the selected page's direct child controls, or Nothing when
    ''' no page is selected or the page holds no canvas.
    ''' </summary>
    Public Function GetSelectedCanvas() As CPM.Controls.PCanvas

        If Not XtraTabCtrlLocation.SelectedTabPage Is Nothing Then
            For Each c As Control In XtraTabCtrlLocation.SelectedTabPage.Controls
                If TypeOf c Is CPM.Controls.PCanvas Then
                    Return CType(c, CPM.Controls.PCanvas)
                End If
            Next
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Tab text is trimmed but the argument is not, and the match is case-sensitive; the first
    ''' matching tab wins and its first canvas is returned, else Nothing.
    ''' </summary>
    Public Function ReturnCanvasBasedOnTabName(ByVal TabPagename As String) As CPM.Controls.PCanvas

        For Each TP As DevExpress.XtraTab.XtraTabPage In XtraTabCtrlLocation.TabPages
            If TP.Text.Trim.Equals(TabPagename) Then
                For Each c As Control In TP.Controls
                    If TypeOf c Is CPM.Controls.PCanvas Then
                        Return CType(c, CPM.Controls.PCanvas)
                    End If
                Next
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns False only when either tab cannot be found; it still returns True when no text box
    ''' has RackingName, so True does not prove that anything moved.
    ''' </summary>
    Public Function MoveRackingToOtherGroup(ByVal RackingName As String, ByVal FromLocationMap As String, ByVal ToLocationMap As String) As Boolean
        Dim FromCanvas As CPM.Controls.PCanvas = ReturnCanvasBasedOnTabName(FromLocationMap)
        Dim ToCanvas As CPM.Controls.PCanvas = Me.ReturnCanvasBasedOnTabName(ToLocationMap)

        If FromCanvas Is Nothing OrElse ToCanvas Is Nothing Then
            Return False
        End If
        ' Only the first text box whose text equals the name exactly is moved, together with the
        ' first line of the same name; Exit For stops the scan after that match.
        For Each PT As CPM.Controls.PTextBox In FromCanvas.TextBoxes
            If PT.Text = RackingName Then
                ToCanvas.Controls.Add(PT)
                FromCanvas.Controls.Remove(PT)
                For Each PL As CPM.Controls.PLine In FromCanvas.Lines
                    If PL.Name = RackingName Then
                        ToCanvas.Controls.Add(PL)
                        FromCanvas.Controls.Remove(PL)
                        Exit For
                    End If
                Next
                Exit For
            End If
        Next

        Return True
    End Function



    ''' <summary>
    ''' The page's canvas collections are cleared before the page is removed; returns False when no
    ''' page is selected.
    ''' </summary>
    Public Function RemoveTabPage() As Boolean
        If Not XtraTabCtrlLocation.SelectedTabPage Is Nothing Then
            ClearDrawingCacheByTabLocation(XtraTabCtrlLocation.SelectedTabPage)
            XtraTabCtrlLocation.TabPages.Remove(XtraTabCtrlLocation.SelectedTabPage)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The current title goes into the dialog as the old name, and the new name is applied only
    ''' when a result comes back that is not canceled.
    ''' </summary>
    Public Sub RenameTabPage()
        If Not XtraTabCtrlLocation.SelectedTabPage Is Nothing Then
            Dim clsRenameLocation As New ClsResultRenameLocation()
            clsRenameLocation.strOldLocationTabName = XtraTabCtrlLocation.SelectedTabPage.Text
            clsRenameLocation = ClsRenameLocationTab.CallRenameTabDialog(clsRenameLocation)
            If Not clsRenameLocation Is Nothing AndAlso clsRenameLocation.bCanceled = False Then
                XtraTabCtrlLocation.SelectedTabPage.Text = clsRenameLocation.strNewLocationTabName
                RaiseEvent SelectedTabNameChanged(XtraTabCtrlLocation.SelectedTabPage, clsRenameLocation)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Each page adds its first canvas as a serialized stream, in tab order; a page with no canvas
    ''' adds nothing, so list positions can differ from tab positions.
    ''' </summary>
    Public Function ReturnLocationMapArray() As ArrayList
        Dim alList As New ArrayList()
        Dim CsSerialize As System.IO.MemoryStream = Nothing
        For Each xt As DevExpress.XtraTab.XtraTabPage In XtraTabCtrlLocation.TabPages
            For Each ct As Control In xt.Controls
                If TypeOf ct Is CPM.Controls.PCanvas Then
                    CsSerialize = CType(ct, CPM.Controls.PCanvas).Serialize()
                    alList.Add(CsSerialize)
                    Exit For
                End If
            Next
        Next
        Return alList
    End Function

    Public Sub ClearDrawingCacheByTabLocation(ByVal TabPageLocation As DevExpress.XtraTab.XtraTabPage)

        ' Null input and pages that do not belong to this tab control are ignored.
        If TabPageLocation Is Nothing Then Exit Sub

        If XtraTabCtrlLocation.TabPages.Contains(TabPageLocation) Then
            For Each ct As Control In TabPageLocation.Controls
                If TypeOf ct Is CPM.Controls.PCanvas Then
                    CType(ct, CPM.Controls.PCanvas).Machines.Clear()
                    CType(ct, CPM.Controls.PCanvas).Lines.Clear()
                    CType(ct, CPM.Controls.PCanvas).TextBoxes.Clear()
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Searches every page for the first text box whose trimmed text equals the name, adds a red
    ''' arrow line named after that box's PID property, selects that page and stops.
    ''' </summary>
    Public Sub DrawSpecialArrowForRacking(ByVal RackingName As String)

        If XtraTabCtrlLocation.TabPages.Count = 0 Then Exit Sub

        For Each xt As DevExpress.XtraTab.XtraTabPage In XtraTabCtrlLocation.TabPages
            For Each ct As Control In xt.Controls
                If TypeOf ct Is CPM.Controls.PCanvas Then
                    For Each Pt As CPM.Controls.PTextBox In CType(ct, CPM.Controls.PCanvas).TextBoxes
                        If Pt.Text.Trim.Equals(RackingName) Then
                            ''create a arrow for the racking text box
                            Dim ArrowLine As New CPM.Controls.PLine()
                            ArrowLine.Name = Pt.GetStringProperty("PID")
                            ' The pen is 8 wide and the line itself 50 wide.
                            Dim penStyle As New Pen(Color.Red, 8)
                            ArrowLine.Width = 50
                            ArrowLine.PenStyle = penStyle


                            ' If a line with the same PID name already exists on the canvas, the
                            ' new arrow is moved down by its own height plus 10 so the two do not
                            ' sit on top of each other; for example, with a box Top of 100 the
                            ' arrow Top becomes Height + 110.
                            Dim bArrowExists As Boolean = False
                            For Each PL As CPM.Controls.PLine In CType(ct, CPM.Controls.PCanvas).Lines
                                If PL.Name = ArrowLine.Name Then
                                    bArrowExists = True
                                    Exit For
                                End If
                            Next
                            If bArrowExists Then
                                ArrowLine.Top = Pt.Top + ArrowLine.Height + 10
                            Else
                                ArrowLine.Top = Pt.Top
                            End If
                            ' The arrow ends at the box's left edge; a box at Left 200 gives an
                            ' arrow Left of 150.
                            ArrowLine.Left = Pt.Left - ArrowLine.Width


                            CType(ct, CPM.Controls.PCanvas).Controls.Add(ArrowLine)
                            Me.XtraTabCtrlLocation.SelectedTabPage = xt
                            Exit Sub
                        End If
                    Next
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The right join keeps drawinglocation rows that have no matching Codes row, and their Code
    ''' comes back null.
    ''' </summary>
    Public Sub InitLocationDrawing(ByVal CompanyID As Integer, ByRef dbset As DBsetting)
        ''Load location 
        Dim ds As DataSet = New DataSet
        Dim adapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter

        ' The connection is opened before Try so that Finally closes it, and disposes the adapter,
        ' even when Fill throws.
        dbset.OpenDB()
        Try
            adapter.SelectCommand = New SqlClient.SqlCommand

            adapter.SelectCommand.Connection = dbset.DBConnection
            adapter.SelectCommand.CommandType = CommandType.Text
            adapter.SelectCommand.CommandText = "select drawingid,Codes.Code,drawinglocation.* from Codes right join drawinglocation on Codes.id=drawinglocation.locationid where companyid=@CompanyID"
            adapter.SelectCommand.Parameters.AddWithValue("@CompanyID", CompanyID)
            adapter.Fill(ds)
        Finally
            dbset.CloseDB()
            adapter.Dispose()
        End Try

        ' A repeated call starts a fresh ID list, but tab pages added by earlier calls stay in
        ' place.
        Me.DrawingIDCollection = New ArrayList()
        ''This is Meantime load all new location.
        ''If want to do that could be load by time. On need.

        For Each dtTable As DataTable In ds.Tables
            For Each row As DataRow In dtTable.Rows
                ' Rows with a null DrawingIDNew are skipped; an ID is recorded before its image is
                ' fetched, so when GetDrawImage returns Nothing the list holds an ID without a
                ' tab.
                If Not Convert.IsDBNull(row("DrawingIDNew")) Then
                    Me.DrawingIDCollection.Add(CType(row("DrawingIDNew"), Long))
                    Dim bytesDeSerialize As Byte() = GetDrawImage(CType(row("DrawingID"), Long))
                    If Not bytesDeSerialize Is Nothing Then
                        Dim csNewSerizlize As New IO.MemoryStream(bytesDeSerialize)
                        ' ToString on a DBNull Code gives an empty string, so unmatched join rows
                        ' take the Nothing branch.
                        If row("Code").ToString.Trim <> String.Empty Then
                            AddNewTabPage(csNewSerizlize, row("Code").ToString.Trim)
                        Else
                            AddNewTabPage(csNewSerizlize, Nothing)
                        End If
                    End If
                End If
            Next
        Next

        ''Current set First TabPage
        If Me.XtraTabCtrlLocation.TabPages.Count > 0 Then
            ' Changing the selection here goes through the SelectedPageChanged handler, which
            ' redraws the highlights.
            Me.XtraTabCtrlLocation.SelectedTabPage = Me.XtraTabCtrlLocation.TabPages(0)
        End If
    End Sub


    ''' <summary>
    ''' A refresh first wipes earlier rectangles, then one rectangle is drawn for each name;
    ''' GetSelectedCanvas runs again on each call, scanning the page's controls each time.
    ''' </summary>
    Public Sub DrawRectangleForSelectRacking()


        If Not Me.DrawRectangleArray Is Nothing AndAlso Me.DrawRectangleArray.Count > 0 Then
            If Not Me.GetSelectedCanvas() Is Nothing Then
                ''this was drawing the rectangle on current canvas.
                Me.GetSelectedCanvas().Refresh()
                For Each RackName As String In Me.DrawRectangleArray
                    Me.GetSelectedCanvas().DrawRectangleForSelectedRack(RackName)
                Next
            End If
        Else
            If Not Me.GetSelectedCanvas() Is Nothing Then
                ''this was drawing the rectangle on current canvas.
                Me.GetSelectedCanvas().Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Re-applies the racking highlights each time a different page becomes visible.
    ''' </summary>
    Private Sub XtraTabCtrlLocation_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabCtrlLocation.SelectedPageChanged
        If Not Me.XtraTabCtrlLocation.SelectedTabPage Is Nothing Then
            DrawRectangleForSelectRacking()
        End If
    End Sub

End Class
