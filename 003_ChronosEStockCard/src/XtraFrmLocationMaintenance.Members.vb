Imports Chronos.CPM.Controls
Imports DevExpress.XtraEditors

' What the location maintenance pieces read and nobody declared: the names they give the
' database, company, edition and location data, the grid columns and codes they check, the
' results clsLocation returns, and the handlers and helpers they attach and call.
Partial Public Class XtraFrmLocationMaintenance

#Region "Database, company and edition"
    Private ReadOnly Property SqlConn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company the maps and locations belong to.</summary>
    Private ReadOnly Property ConnStr As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The company the user's grid and layout states are kept for.</summary>
    Private ReadOnly Property WSDM_APPS_ID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property eProduct As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>The location list the grid edits (the duplicate check's name for it).</summary>
    Private ReadOnly Property mulFilter As DataSet
        Get
            Return dsLocation
        End Get
    End Property
#End Region

#Region "Codes, columns and results"
    ''' <summary>The rack dialog mode for a rack just dropped on the map.</summary>
    Private Const LKUP_LOC_TITLE_MODE_MANAGE As String = XtraFrmLocationRackEditing.MODE_ADDNEW

    ' The location and fixed-item tables of the list saved by cmdSave.
    Private Const TABLE1 As String = "Location"
    Private Const TABLE As String = "LocationFixed"
    Private Const TB_FIXED_ITEM As String = TABLE

    ''' <summary>The location grid's columns under the names the limit check uses.</summary>
    Private NotInheritable Class LOCATION
        Public NotInheritable Class Columns
            Public Const LimitStock As String = COL_LOCITEM_LIMIT
            Public Const LocationCode As String = COL_LOCATION_NAME
        End Class
    End Class

    ' Columns of the location grid.
    Private Const COL_LOCATION_NAME As String = "strLctCode"
    Private Const COL_AREA_NAME As String = "strArea"
    Private Const COL_LOCITEM_LIMIT As String = "intlctItemLimit"
    Private Const COL_LOC_MOD As String = "strLctType"
    Private Const COL_LOC_ONLINE As String = "intLctOnline"
    Private Const COL_LOC_DEFAULT As String = "bLctDefault"
    Private Const COL_AISLE As String = "strRackName"
    Private Const COL_SHELF As String = "strRackLevelName"
    Private Const COL_FLOOR As String = "strRackPosName"
    Private Const COL_STOCK_SHELF As String = "intPostLevel"
    Private Const COL_STOCK_FLOOR As String = "intPostCol"
    Private Const COL_WH_ID As String = "intLocationID"
    Private Const WH_CODE_COL As String = "strLctDesc"

    ''' <summary>The separator between rack, level and position in a location code (R1-03-A12).</summary>
    Private Const LOCATION_SPA As Char = "-"c
    ''' <summary>The item limit that means no limit.</summary>
    Private Const LOCATION_ITEM_IS_OK As String = "UNLIMITED"
    ' What the user may type to set a location online, and the value stored for it.
    Private Const ONLINE_TO_INTEGER As String = "1"
    Private Const ONLINE_VALUE_INTERGER As Integer = 1
    Private Const ONLINE_TO_ENGLISH As String = "ONLINE"
    Private Const ONLINE_VALUE_ENGLISH As Integer = 1

    ' What clsLocation.InsertLocationMap and InsertLocation return.
    Private Const LOCATION_MAP_ID_ZERO As String = "Insert Location Map Errors."
    Private Const LOCATION_MAP_ID_ONE As String = "Successful Insert Location Map."
    Private Const LOCATION_INSERT_ID_ZERO As String = "Insert Location Errors."
    Private Const LOCATION_INSERT_ID_ONE As String = "Update Location Errors."
    Private Const LOCATION_INSERT_ID_TWO As String = "An error occurred when recalculating balance of serial no."
    Private Const LOCATION_INSERT_ID_THREE As String = ""
    Private Const LOCATION_INSERT_ID_ONE_Z As String = " Synchronize Location Successfully."

    ' Message parts.
    Private Const STR_SELECT_PROP_MSG_SEP As String = ""
    Private Const STR_NEXT_LINE As String = vbCrLf
    Private Const M_FOOTER_ITEMS As String = "{0:0}"
    Private Const M_PRINT_LOCATION_LIST As String = "Location List"

    ''' <summary>Values as quoted literals for a DataTable filter.</summary>
    Private NotInheritable Class SQL
        Public Shared Function _SqlCpmmd(ByVal value As String) As String
            Return QuotedStr(value)
        End Function
    End Class

    ''' <summary>The text with each apostrophe doubled, for a value inside quotes in a filter.</summary>
    Private Shared Function EncodeQuote(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    Private Shared Function EscapeQuotes(ByVal value As String) As String
        Return FixQuote(value)
    End Function
#End Region

#Region "Loading"
    ''' <summary>Loads the location list and the fixed items.</summary>
    Private Sub Initialize()
        CreateLocationDS()
        ' The print, remove and rename code reads the grid's own list.
        _dsLocationList = dsLocation
        LookupLocation()
    End Sub

    ''' <summary>Draws the saved maps with their racks' menus and handlers.</summary>
    Private Sub InitCtrl()
        InitLocationMapCtrl()
    End Sub

    Private Sub UnbindGridCtrlLocation()
        GridCtrlLocation.DataSource = Nothing
    End Sub

    ''' <summary>Shows the filter row and puts back the user's columns of the view.</summary>
    Private Sub SetUseCustomFormAndFilterOperators(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        view.OptionsView.ShowAutoFilterRow = True
        MasterDataLayout.LoadGrid(view, key, userID, company)
    End Sub

    ''' <summary>Removes the grid rows of one location code.</summary>
    Private Sub RemoveGridLocation(ByVal locationCode As String)
        RemoveGridLocation(New ArrayList From {locationCode})
    End Sub

    Private Sub GoToSpecificEditingRow(ByVal rowHandle As Integer)
        If Not GridViewLocation.IsValidRowHandle(rowHandle) Then Exit Sub
        GridViewLocation.FocusedRowHandle = rowHandle
        GridViewLocation.Focus()
    End Sub

    ''' <summary>Shows the edited locations and racks again.</summary>
    Private Sub RefreshData()
        GridViewLocation.RefreshData()
        If LocationMap.GetSelectedCanvas IsNot Nothing Then LocationMap.GetSelectedCanvas.Refresh()
    End Sub
#End Region

#Region "Grid and layout states"
    Private Sub SetAppsGridState(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.SaveGrid(view, key, userID, company)
    End Sub

    Private Sub SetAppsLayoutState(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, key, userID, company)
    End Sub

    Private Function GetAppsLayoutState(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, key, userID, company)
    End Function

    ''' <summary>Keeps the grid's columns when the form closes.</summary>
    Private Sub LocateForm(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.SaveGrid(view, key, userID, company)
    End Sub

    Private Sub PrintGrid(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal title As String, ByVal subTitle As String, ByVal landscape As Boolean, ByVal fitToPage As Boolean)
        PrintGridControl(grid, title, subTitle, landscape, fitToPage)
    End Sub
#End Region

#Region "Rack handlers"
    ' The racks and lines the map adds report to the same handlers as the ones it loads.
    Private Sub RackingDeleted(ByVal sender As Object, ByVal e As EventArgs)
        DeleteRackMenu_Click(sender, e)
    End Sub

    Private Sub RackingMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        DesignBoard_MouseDown(sender, e)
    End Sub

    Private Sub RackingStatusChange(ByVal sender As Object, ByVal e As EventArgs)
        LocationDesign_Changed(sender, e)
    End Sub

    Private Sub UserCtrlCanvas_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        CanvasDragDrop(sender, e)
    End Sub

    Private Sub LocationMap_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        CanvasDragDrop(sender, e)
    End Sub

    Private Sub btnSaveLayout_Click(ByVal sender As Object, ByVal e As EventArgs)
        cmdSave_Click(sender, e)
    End Sub

    ''' <summary>The selected rack, or Nothing.</summary>
    Private Function SelectedRack() As PTextBox
        If LocationMap.GetSelectedCanvas Is Nothing Then Return Nothing
        Return TryCast(LocationMap.GetSelectedCanvas.Selected, PTextBox)
    End Function

    ''' <summary>The arrow line of a rack (named after it), or Nothing.</summary>
    Private Function RackArrow(ByVal rack As PTextBox) As PLine
        For Each line As PLine In LocationMap.GetSelectedCanvas.Lines
            If line.Name = rack.Text Then Return line
        Next
        Return Nothing
    End Function

    ''' <summary>The rack menu's Delete: deletes the rack the menu was opened on.</summary>
    Private Sub m_mnuDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim rack As PTextBox = SelectedRack()
        If rack IsNot Nothing Then DeleteRackMenu_Click(rack, e)
    End Sub

    ''' <summary>The rack menu's Property: edits the rack in the rack dialog.</summary>
    Private Sub m_Property_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim rack As PTextBox = SelectedRack()
        If rack Is Nothing Then Exit Sub
        Using frmEdit As New XtraFrmLocationRackEditing
            frmEdit.StartPosition = FormStartPosition.CenterScreen
            frmEdit.dsLocation = dsLocation
            frmEdit.TableMode = XtraFrmLocationRackEditing.MODE_EDITING
            frmEdit.Racking = rack
            frmEdit.RackingArrow = RackArrow(rack)
            frmEdit.LocationName = LocationMap.XtraTabCtrlLocation.SelectedTabPage.Text
            frmEdit.ShowDialog()
        End Using
        RefreshData()
    End Sub

    ''' <summary>The rack menu's Rotate Right: turns the rack a quarter turn (width and height swap).</summary>
    Private Sub RotateRight(ByVal sender As Object, ByVal e As EventArgs)
        Dim rack As PTextBox = SelectedRack()
        If rack Is Nothing Then Exit Sub
        rack.Size = New Size(rack.Height, rack.Width)
        LocationDesign_Changed(rack, e)
    End Sub

    ''' <summary>The rack menu's Add Arrow: gives the rack its arrow line again when it has none.</summary>
    Private Sub AddArrowSelectEvent(ByVal sender As Object, ByVal e As EventArgs)
        Dim rack As PTextBox = SelectedRack()
        If rack Is Nothing OrElse RackArrow(rack) IsNot Nothing Then Exit Sub
        Dim pLne As New PLine
        AddHandler pLne.ChangesMakeOnControl, AddressOf RackingStatusChange
        AddHandler pLne.Move, AddressOf RackingStatusChange
        pLne.Name = rack.Text
        pLne.PenStyle = New Pen(Drawing.Color.Black, 5)
        pLne.Top = rack.Top + 10
        pLne.Left = rack.Left - pLne.Width
        LocationMap.GetSelectedCanvas.Controls.Add(pLne)
        LocationDesign_Changed(rack, e)
    End Sub

    ''' <summary>The rack menu's add-row entry: adds location codes on a new row of the rack.</summary>
    Private Sub AddRackMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        AddLocationToGrid("AddRackRow")
    End Sub

    ''' <summary>The rack menu's New Racking: drops a new rack from the tool box on the map.</summary>
    Private Sub NewRackMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim canvas As PCanvas = LocationMap.GetSelectedCanvas
        If canvas Is Nothing Then Exit Sub
        Dim data As New DataObject()
        data.SetData("Rack", PTextBox1)
        Dim at As Point = canvas.PointToScreen(New Point(10, 10))
        canvas.ItemDragDrop(New DragEventArgs(data, 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>Shows which rack is selected.</summary>
    Private Sub displayToolbar()
        Dim rack As PTextBox = SelectedRack()
        lblText.Text = If(rack Is Nothing, String.Empty, rack.Text)
    End Sub
#End Region


#Region "Names the grid, map and save pieces read"
    ''' <summary>The dialog modes the add, edit and remove buttons open the rack and fixed-item dialogs in.</summary>
    Private NotInheritable Class DataState
        Public Const NEW_MODE As String = XtraFrmLocationRackEditing.MODE_ADDNEW
        Public Const EDIT_MODE As String = XtraFrmLocationRackEditing.MODE_EDITING
        Public Const DELETE_MODE As String = "DELETE"
    End Class

    ' Keys the user's grid and layout states are kept under.
    Private Const LKUP_COM_GRID_VIEW_LOC As String = "LocationMaintenance.Grid"
    Private Const LKUP_COM_LAY_CTRL_LOC As String = "LocationMaintenance.Layout"
    Private Const gc_strFormKeyLocationMaintenance As String = "LocationMaintenance.GridOnClose"

    ' The location list the grid shows (CreateLocationDS) and its columns.
    Private Const gc_strTableLocation As String = "EWMS_LOCATION"
    ''' <summary>The location code (the column captioned "Location Code").</summary>
    Private Const gc_strFieldLocationCode As String = "locName"
    ''' <summary>The map (tab) a location is on (the column captioned "Map Code").</summary>
    Private Const gc_strFieldLocationTabName As String = "locType"
    ''' <summary>The column the footer counts the locations under.</summary>
    Private Const gc_strFieldUOM As String = "locName"
    Private Const gc_strFieldLocationRow As String = "locRowID"
    Private Const gc_strFieldLocationColumn As String = "locColumnID"
    Private Const gc_strFieldSetColumn As String = gc_strFieldLocationColumn
    Private Const gc_strFieldLocationLevel As String = COL_STOCK_SHELF
    Private Const gc_strFieldSetLocationLevel As String = COL_STOCK_SHELF
    Private Const gc_strFieldLocationItemLimit As String = COL_LOCITEM_LIMIT
    ''' <summary>The fixed item's colour, stored as an integer (RepColor).</summary>
    Private Const gc_strFieldFixedItemColor As String = "intColor"

    ''' <summary>The company the printed labels and the grid state on close belong to.</summary>
    Private ReadOnly Property gc_intProjectID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gRightUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gMyIdentity As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gActiveSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gCentralDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gProductEdition As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>The padding the layout gets on its first load.</summary>
    Private gSettingPad As Integer = 2

    ''' <summary>The map menu's texts: the program's text of that name, or the name itself.</summary>
    Private NotInheritable Class gLocalText
        Public Shared Function GetLocalizeText(ByVal key As String) As String
            Dim text As String = My.Resources.ResourceManager.GetString(key)
            Return If(String.IsNullOrEmpty(text), key, text)
        End Function
    End Class

    ''' <summary>Shows the grid's print preview under the title.</summary>
    Private Sub PrintGridControl(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strTitle As String, ByVal strSubTitle As String, ByVal bLandscape As Boolean, ByVal bFitToPage As Boolean)
        modGeneral.ShowGridPrintPreview(grid, strTitle, strSubTitle, False, False)
    End Sub

    ''' <summary>
    ''' The database and company the map and location save uses, and where the maps' drawings are
    ''' stored (table Drawing, read back by XtraUserCtrlLocationMap).
    ''' </summary>
    Private NotInheritable Class clsActivationManager
        Public Shared ReadOnly Property _Connection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property IntCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>The 101-location cap of the SCM Plus mode, which this program never runs in.</summary>
        Public Shared ReadOnly Property gblnSCMPlusMode As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Stores a map drawing; its new DrawingID, or 0 when it was not stored.</summary>
        Public Shared Function InsertDrawing(ByVal drawing As IO.MemoryStream) As Long
            g_DbConnection.OpenDB()
            Try
                Using cmd As New SqlClient.SqlCommand("INSERT INTO Drawing (DrawingImage) VALUES (@DrawingImage); SELECT CAST(SCOPE_IDENTITY() AS bigint)", g_DbConnection.DBConnection)
                    cmd.Parameters.Add("@DrawingImage", SqlDbType.VarBinary, -1).Value = drawing.ToArray()
                    Dim id As Object = cmd.ExecuteScalar()
                    If id Is Nothing OrElse IsDBNull(id) Then Return 0
                    Return CLng(id)
                End Using
            Catch ex As SqlClient.SqlException
                Return 0
            Finally
                g_DbConnection.CloseDB()
            End Try
        End Function

        ''' <summary>Removes a stored map drawing; the number of drawings removed.</summary>
        Public Shared Function DeleteDrawing(ByVal drawingID As Long) As Integer
            g_DbConnection.OpenDB()
            Try
                Using cmd As New SqlClient.SqlCommand("DELETE FROM Drawing WHERE DrawingID = @DrawingID", g_DbConnection.DBConnection)
                    cmd.Parameters.AddWithValue("@DrawingID", drawingID)
                    Return cmd.ExecuteNonQuery()
                End Using
            Finally
                g_DbConnection.CloseDB()
            End Try
        End Function
    End Class
#End Region
End Class
