' Code behind a stock retrieval form that handles location selection, back-date checks on result
' rows, an item cache and grid focus behaviour. SelectLocation opens either a location tree or a
' bin search dialog, depending on blnUseTree. It rebuilds the quoted filter builders in
' m_AdvanceSearchCriteria and returns a separator-joined code string, which
' AttachLocationPopUpButton writes into the pressed ButtonEdit. AddLocationfromExcept fills the
' shared hash with PTCode-to-ITCode pairs from the database. CountBackDate later reads that hash
' to decide whether a row's PTCODE is checked in Balance or Date mode against the dates in
' m_SearchResultOUT. The grid handlers steer focus, send SendKeyPopupMenu to open cell editors and
' save the grid layout after a column is dragged.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System.Text.RegularExpressions
Imports Chronos.Constants

Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Table 0 caches item rows keyed by the "ITEM CODE" column, with DESCRIPTION, UOM, CATEGORY
    ''' and GROUP columns. AddLocationCode reads it before going to the database and appends rows to
    ''' it.
    ''' </summary>
    Dim m_dsLink As System.Data.DataSet

#Region "     Defect/Enhancement Form Designer Properties"
#End Region

    'Search result

    Private m_SearchResultOUT As SearchOUTResult

    ''' <summary>
    ''' Maps a PTCode string to an ITCode string. AddLocationfromExcept writes it and CountBackDate
    ''' reads it, so it must be non-Nothing before either runs. CountBackDate compares the stored
    ''' value with CustomFieldCategory.Balance and CustomFieldCategory.Date.
    ''' </summary>
    Dim hash As Hashtable

    ''' <summary>
    ''' Editor that CustomRowCellEdit assigns to every ITCode cell of the result grid.
    ''' </summary>
    Dim cbmItemUOM As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    ''' <summary>
    ''' A value of -1 means no row is pinned. Any other value makes FocusedRowChanged pull focus
    ''' back to that row once and then reset this field to -1.
    ''' </summary>
    Dim CurrentRow As Integer
#Region "     Form OUT Constructor and Properties"
    ''' <summary>
    ''' Returns -1 when selectedRow's FDate breaks the date rule for its PTCODE's mode, and 0
    ''' otherwise. It also sets notok to -1 in Date mode and -2 in Balance mode, and leaves notok
    ''' untouched when it returns 0. The rule compares FDate with the first qualifying OUTDate
    ''' (fDateFrom) and the last qualifying OUTDate (fDateTo) among result rows that share the same
    ''' PTCODE.
    ''' </summary>
    Private Function CountBackDate(ByVal selectedRow As DataRow, ByRef notok As Integer) As Integer
        If selectedRow Is Nothing Then Return 0
        If selectedRow.ItemArray.Length = 0 Then Return 0

        Dim fDateTo As Date
        Dim fDateFrom As Date

        Dim blnResultDateTo As Boolean
        Dim ADBackDateCheck() As DataRow
        Dim strSelectedLocationkUOM As String = String.Empty

        ' A PTCODE with no hash entry is not checked.
        If hash.Item(selectedRow.Item("PTCODE").ToString) Is Nothing = True Then Return 0

        strSelectedLocationkUOM = hash.Item(selectedRow.Item("PTCODE").ToString).ToString

        If strSelectedLocationkUOM Is Nothing Then Return 0
        If strSelectedLocationkUOM.ToString.Trim.Equals(String.Empty) Then Return 0

        blnResultDateTo = False

        ' Gets every current result row with the same PTCODE, sorted by OUTDate ascending. The
        ' first loop therefore finds the earliest qualifying date and the second loop, running
        ' backwards, finds the latest.
        ADBackDateCheck = m_SearchResultOUT.m_ReturnDataSet.Tables(0).Select("PTCODE = '" & GetPreFixApostrophe(selectedRow.Item("PTCODE").ToString) & "'", "OUTDate", DataViewRowState.CurrentRows)

        If ADBackDateCheck.Length > 0 Then
            ' A row with blank PTYPE qualifies in any mode once its OUTDate is a date. Rows with
            ' non-blank PTYPE qualify only through the mode branches: in Balance mode when FBal
            ' minus FQty is negative, and in Date mode whenever OUTDate is a date.
            For intRowIndex As Integer = 0 To ADBackDateCheck.Length - 1
                If ADBackDateCheck(intRowIndex)("PTYPE").ToString.Trim = String.Empty Then
                    If IsDate(ADBackDateCheck(intRowIndex)("OUTDate")) = False Then Continue For
                    fDateFrom = CDate(ADBackDateCheck(intRowIndex)("OUTDate"))
                    Exit For
                ElseIf strSelectedLocationkUOM.ToUpper.Equals(CustomFieldCategory.Balance) Then
                    ' Example: FBal 3 and FQty 5 give -2, so the row qualifies, while FBal 5 and
                    ' FQty 3 give 2 and the scan moves on. CDbl raises an exception if either
                    ' value is DBNull.
                    If CDbl(ADBackDateCheck(intRowIndex)("FBal")) - CDbl(ADBackDateCheck(intRowIndex)("FQty")) < 0.0 Then
                        If IsDate(ADBackDateCheck(intRowIndex)("OUTDate")) = False Then Continue For
                        fDateFrom = CDate(ADBackDateCheck(intRowIndex)("OUTDate"))
                        Exit For
                    End If
                ElseIf strSelectedLocationkUOM.ToUpper.Equals(CustomFieldCategory.Date) Then

                    If IsDate(ADBackDateCheck(intRowIndex)("OUTDate")) = False Then Continue For
                    fDateFrom = CDate(ADBackDateCheck(intRowIndex)("OUTDate"))
                    Exit For
                End If

            Next

            ' Unlike the forward loop, a blank-PTYPE row without a valid date is not skipped here.
            ' It falls through to the mode checks below.
            For intRowIndex As Integer = ADBackDateCheck.Length - 1 To 0 Step -1
                If ADBackDateCheck(intRowIndex)("PTYPE").ToString.Trim = String.Empty AndAlso IsDate(ADBackDateCheck(intRowIndex)("OUTDate")) Then
                    fDateTo = CDate(ADBackDateCheck(intRowIndex)("OUTDate"))
                    Exit For
                End If

                If strSelectedLocationkUOM.ToUpper.Equals(CustomFieldCategory.Balance) Then
                    If CDbl(ADBackDateCheck(intRowIndex)("FBal")) - CDbl(ADBackDateCheck(intRowIndex)("FQty")) < 0.0 Then
                        If IsDate(ADBackDateCheck(intRowIndex)("OUTDate")) Then
                            fDateTo = CDate(ADBackDateCheck(intRowIndex)("OUTDate"))
                            Exit For
                        End If
                    End If

                ElseIf strSelectedLocationkUOM.ToUpper.Equals(CustomFieldCategory.Date) Then

                    If IsDate(ADBackDateCheck(intRowIndex)("OUTDate")) Then
                        fDateTo = CDate(ADBackDateCheck(intRowIndex)("OUTDate"))
                        Exit For
                    End If
                End If
            Next
        End If

        ADBackDateCheck = Nothing
        ' A Date variable that was never assigned holds #12:00:00 AM#. If it still holds that
        ' value, no qualifying row was found and no check is made.
        If fDateFrom = #12:00:00 AM# Then Return 0
        If fDateTo = #12:00:00 AM# Then Return 0

        ' When the earliest and latest qualifying dates are equal, neither rule applies.
        If fDateTo = fDateFrom Then
            'No Backdate/Backdate checking for same date
        ElseIf strSelectedLocationkUOM.Trim.ToUpper.Equals(CustomFieldCategory.Date) Then
            ' Date mode flags FDate later than the earliest qualifying date. Example: fDateFrom 1
            ' Mar and FDate 5 Mar set notok to -1 and return -1.
            If IsDate(selectedRow("FDate")) Then
                If CDate(selectedRow("FDate")) > fDateFrom Then
                    blnResultDateTo = True
                    notok = -1
                End If
            End If
        ElseIf strSelectedLocationkUOM.Trim.ToUpper.Equals(CustomFieldCategory.Balance) Then
            ' Balance mode flags FDate earlier than the latest qualifying date. Example: fDateTo
            ' 10 Mar and FDate 4 Mar set notok to -2 and return -1.
            If IsDate(selectedRow("FDate")) Then
                If CDate(selectedRow("FDate")) < fDateTo Then
                    blnResultDateTo = True
                    notok = -2
                End If
            End If
        End If
        If blnResultDateTo Then Return -1
        Return 0
    End Function

    ''' <summary>
    ''' Reads the distinct ITCode and PTCode pairs whose ITCode equals the argument from the
    ''' company-specific table. It stores each PTCode with its ITCode in hash, which is where
    ''' CountBackDate looks it up. Nothing or blank input returns without touching the database.
    ''' </summary>
    Private Sub AddLocationfromExcept(ByVal sSelectedLocationCode As String)
        If sSelectedLocationCode Is Nothing Then Exit Sub
        If sSelectedLocationCode.Trim = String.Empty Then Exit Sub

        Dim drUOM As System.Data.DataRow
        Dim sqlAdapterLookupUOM As System.Data.SqlClient.SqlDataAdapter
        Dim dsLookupUOM As New DataSet

        ' The connection is opened before Fill and closed right after it.
        objDbGateway.OpenDB()

        sqlAdapterLookupUOM = New System.Data.SqlClient.SqlDataAdapter
        sqlAdapterLookupUOM.SelectCommand = New System.Data.SqlClient.SqlCommand()
        sqlAdapterLookupUOM.SelectCommand.Connection = objDbGateway.DBConnection
        sqlAdapterLookupUOM.SelectCommand.CommandType = CommandType.Text

        With sqlAdapterLookupUOM.SelectCommand
            ' Only the table name is built from intCpnyNo. The code value travels as the @ITCode
            ' parameter.
            .CommandText = "" _
               & " SELECT DISTINCT " _
               & " ITCode, " _
               & " PTCode " _
               & " FROM [LOC-SDT-" & intCpnyNo & "] " _
               & " WHERE [ITCode] = @ITCode " _
               & " ORDER BY ITCode"
            .Parameters.AddWithValue("@ITCode", sSelectedLocationCode)
        End With

        sqlAdapterLookupUOM.Fill(dsLookupUOM, "LocationUOM")
        objDbGateway.CloseDB()

        If (Not dsLookupUOM Is Nothing) Then
            If (dsLookupUOM.Tables.Contains("LocationUOM")) Then
                For Each drUOM In dsLookupUOM.Tables("LocationUOM").Rows
                    ' Hashtable.Add throws on an existing key, so the old entry is removed first,
                    ' and removing an absent key does nothing. The last row read for a PTCode
                    ' wins.
                    hash.Remove(drUOM("PTCode").ToString)
                    hash.Add(drUOM("PTCode").ToString, drUOM("ITCode").ToString)
                Next
            End If
        End If
        sqlAdapterLookupUOM.Dispose()
        sqlAdapterLookupUOM = Nothing

        dsLookupUOM.Dispose()
        dsLookupUOM = Nothing

    End Sub

    ''' <summary>
    ''' Opens the tree dialog when blnUseTree is set and the bin search dialog otherwise; both allow
    ''' unlimited selection and return an ArrayList. On confirm, both filter builders are rebuilt
    ''' and m_SearchOK is set. On cancel, both builders are emptied and selectedLocationCode becomes
    ''' empty. Codes are appended to the incoming selectedLocationCode, so callers pass an empty
    ''' string.
    ''' </summary>
    Private Sub SelectLocation(ByRef selectedLocationCode As String)
        Me.Cursor = Cursors.WaitCursor
        Dim selectedItemCodes As ArrayList
        Dim frmLoc As ClsLocationTree
        Dim i As Integer
        Dim SelectedLocFromBin As ArrayList
        Dim frmLocationInBin As XtraFrmSearchLocation
        Dim intIndex As Integer

        If blnUseTree Then
            frmLoc = New ClsLocationTree
            selectedItemCodes = New ArrayList

            frmLoc.WindowState = FormWindowState.Normal
            frmLoc.StartPosition = FormStartPosition.CenterScreen
            frmLoc.MaximumAllowSelect = -1
            frmLoc.DataReturnType = ClsLocationTree.ReturnType.ArrayList
            frmLoc.ShowDialog()

            Me.Cursor = Cursors.Default

            If frmLoc.Canceled = False Then
                selectedItemCodes = frmLoc.SelectedLocationList

                ' New builders discard any earlier selection before the new list is written.
                m_AdvanceSearchCriteria.m_strLocationCodeFilter = New StringBuilder
                m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter = New StringBuilder

                m_AdvanceSearchCriteria.m_SearchOK = True
                ' Example with codes A and B: selectedLocationCode becomes A,
                ' LocationCodeSeparator, B. The display filter becomes 'A', 'B'. The code filter
                ' holds the same shape, but each code is passed through GetPreFixApostrophe first.
                For i = 0 To selectedItemCodes.Count - 1
                    If i <> 0 Then
                        selectedLocationCode = selectedLocationCode + LocationCodeSeparator
                        m_AdvanceSearchCriteria.m_strLocationCodeFilter.Append(", ")
                        m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter.Append(", ")
                    End If

                    selectedLocationCode = selectedLocationCode + selectedItemCodes.Item(i).ToString
                    m_AdvanceSearchCriteria.m_strLocationCodeFilter.Append("'")
                    m_AdvanceSearchCriteria.m_strLocationCodeFilter.Append(GetPreFixApostrophe(selectedItemCodes.Item(i).ToString))
                    m_AdvanceSearchCriteria.m_strLocationCodeFilter.Append("'")
                    m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter.Append("'")
                    m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter.Append(selectedItemCodes.Item(i).ToString)
                    m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter.Append("'")
                Next
            Else
                m_AdvanceSearchCriteria.m_strLocationCodeFilter = New StringBuilder
                m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter = New StringBuilder
                selectedLocationCode = String.Empty
            End If

            selectedItemCodes = Nothing
            frmLoc.Dispose()
            frmLoc = Nothing
        Else
            ' Mirrors the tree branch, but takes its list from the bin search dialog.
            frmLocationInBin = New XtraFrmSearchLocation
            SelectedLocFromBin = New ArrayList

            frmLocationInBin.WindowState = FormWindowState.Normal
            frmLocationInBin.StartPosition = FormStartPosition.CenterScreen
            frmLocationInBin.MaximumAllowSelect = -1
            frmLocationInBin.DataReturnType = XtraFrmSearchLocation.ReturnType.ArrayList
            frmLocationInBin.ShowDialog()

            Me.Cursor = Cursors.Default

            If frmLocationInBin.Canceled = False Then
                SelectedLocFromBin = frmLocationInBin.SelectedLocationList

                m_AdvanceSearchCriteria.m_strLocationCodeFilter = New StringBuilder
                m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter = New StringBuilder

                m_AdvanceSearchCriteria.m_SearchOK = True
                For intIndex = 0 To SelectedLocFromBin.Count - 1
                    If intIndex <> 0 Then
                        selectedLocationCode = selectedLocationCode + LocationCodeSeparator
                        m_AdvanceSearchCriteria.m_strLocationCodeFilter.Append(", ")
                        m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter.Append(", ")
                    End If

                    selectedLocationCode = selectedLocationCode + SelectedLocFromBin.Item(intIndex).ToString
                    m_AdvanceSearchCriteria.m_strLocationCodeFilter.Append("'")
                    m_AdvanceSearchCriteria.m_strLocationCodeFilter.Append(GetPreFixApostrophe(SelectedLocFromBin.Item(intIndex).ToString))
                    m_AdvanceSearchCriteria.m_strLocationCodeFilter.Append("'")
                    m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter.Append("'")
                    m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter.Append(SelectedLocFromBin.Item(intIndex).ToString)
                    m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter.Append("'")
                Next
            Else
                m_AdvanceSearchCriteria.m_strLocationCodeFilter = New StringBuilder
                m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter = New StringBuilder
                selectedLocationCode = String.Empty
            End If

            SelectedLocFromBin = Nothing
            frmLocationInBin.Dispose()
            frmLocationInBin = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Shows the location picker for the ButtonEdit that raised the event. If nothing is chosen or
    ''' the dialog is cancelled, the editor keeps its trimmed previous text. TryCast yields Nothing
    ''' for any other sender type, so the handler only suits ButtonEdit buttons.
    ''' </summary>
    Private Sub AttachLocationPopUpButton(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Dim FilterCodeValue As String = String.Empty
        If TryCast(sender, ButtonEdit).Text.Trim <> String.Empty Then FilterCodeValue = TryCast(sender, ButtonEdit).Text.Trim

        Dim selectedLocationCode As String = String.Empty
        SelectLocation(selectedLocationCode)
        If selectedLocationCode.Trim = String.Empty Then
            TryCast(sender, ButtonEdit).Text = FilterCodeValue
        Else
            TryCast(sender, ButtonEdit).Text = selectedLocationCode
        End If
    End Sub

    Private Sub btnCustomizeSearchInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomizeSearchInfo.Click

        LayoutControlOUTSearchInfo.Tag = "2"
        UserCustomized(LayoutControlOUTSearchInfo, btnCustomizeSearchInfo, "XtraFrmRetrieveSearchInfo")
    End Sub

    Private Sub btnCustomizeAddInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomizeAddInfo.Click

        LayoutControlOUTCustom.Tag = "3"
        UserCustomized(LayoutControlOUTCustom, btnCustomizeAddInfo, "XtraFrmRetrieveCustom")

    End Sub
    Private Sub GridViewStockResult_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridViewStockResult.CustomRowCellEdit
        ' Only ITCode cells of valid row handles get cbmItemUOM; every other cell keeps its
        ' column's editor.
        If GridViewStockResult.IsValidRowHandle(e.RowHandle) Then
            Dim strFieldName As String

            strFieldName = e.Column.FieldName
            Select Case strFieldName
                Case "ITCode"
                    e.RepositoryItem = cbmItemUOM
                Case Else
            End Select
        End If
    End Sub

    Private Sub GridViewStockResult_DragObjectDrop(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.DragObjectDropEventArgs) Handles GridViewStockResult.DragObjectDrop
        ' Only column drags save the layout. It is saved under GridLayoutName for the current user
        ' and company.
        If TypeOf e.DragObject Is DevExpress.XtraGrid.Columns.GridColumn Then
            GridViewSetLayout(GridViewStockResult, GridLayoutName, objLoginUser.UserID, intCpnyNo)
        End If
    End Sub

    Private Sub GridViewStockResult_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridViewStockResult.FocusedColumnChanged
        If e.FocusedColumn Is Nothing = False Then
            If e.FocusedColumn.FieldName = "ADRef" Then
                ' Moving into the ADRef column sends SendKeyPopupMenu to the focused control.
                SendKeys.Send(SendKeyPopupMenu)
            End If
        End If
    End Sub

    Private Sub GridViewStockResult_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewStockResult.FocusedRowChanged
        If GridViewStockResult.FocusedColumn Is GridViewStockResult.Columns.Item("ITCode") Then
            SendKeys.Send(SendKeyPopupMenu)
        End If
        ' Setting FocusedRowHandle raises this event again while CurrentRow still equals the new
        ' handle, so the inner call does nothing. The reset to -1 happens afterwards, and focus is
        ' restored only once. If the event already lands on CurrentRow, the field is not reset.
        If CurrentRow <> -1 Then
            If CurrentRow = e.FocusedRowHandle Then
            Else
                GridViewStockResult.FocusedRowHandle = CurrentRow
                CurrentRow = -1
            End If
        Else

        End If
    End Sub
    Private Sub GridViewStockResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridViewStockResult.KeyDown
        ' Pressing Down or Tab on the last row moves focus out of the grid to cmdConfirm.
        If (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Tab) Then
            If GridViewStockResult.FocusedRowHandle = GridViewStockResult.RowCount - 1 Then
                cmdConfirm.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True if the code is already cached in m_dsLink table 0, or if Common.LookupItem
    ''' finds it and a new cache row is added. Returns False when the lookup gives Nothing. The
    ''' lookup path writes to m_dsLink.Tables(0), so the dataset must hold that table with the five
    ''' columns used here.
    ''' </summary>
    Private Function AddLocationCode(ByVal strLocationCode As String) As Boolean
        Dim drStockUOM As DataRow
        Dim drLookupStockUOM() As DataRow = Nothing


        If m_dsLink Is Nothing = False Then
            If m_dsLink.Tables.Count > 0 Then
                If m_dsLink.Tables(0).Rows.Count > 0 Then
                    ' The cache check is skipped when the dataset or its table is empty, and the
                    ' code then goes straight to the database lookup.
                    drLookupStockUOM = m_dsLink.Tables(0).Select("[ITEM CODE] = '" & GetPreFixApostrophe(strLocationCode) & "'")
                    If drLookupStockUOM.Length > 0 Then
                        drLookupStockUOM = Nothing
                        Return True
                    End If
                End If
            End If
        End If


        drStockUOM = Nothing
        drStockUOM = Common.LookupItem(objDbGateway, intCpnyNo, strLocationCode, True)

        If Not drStockUOM Is Nothing Then
            Dim drAddLocationUOM As DataRow
            drAddLocationUOM = m_dsLink.Tables(0).NewRow

            drAddLocationUOM.Item("ITEM CODE") = strLocationCode.ToString.Trim
            drAddLocationUOM.Item("DESCRIPTION") = drStockUOM.Item("Description").ToString
            drAddLocationUOM.Item("UOM") = drStockUOM.Item("UOM").ToString
            drAddLocationUOM.Item("CATEGORY") = drStockUOM.Item("Category").ToString
            drAddLocationUOM.Item("GROUP") = drStockUOM.Item("Group").ToString
            m_dsLink.Tables(0).Rows.Add(drAddLocationUOM)
            ' AcceptChanges marks the new row Unchanged, so it does not show up as an Added row
            ' later.
            m_dsLink.Tables(0).AcceptChanges()

        Else
            drLookupStockUOM = Nothing
            drStockUOM = Nothing
            Return False
        End If

        drLookupStockUOM = Nothing
        drStockUOM = Nothing
        Return True
    End Function
    Private Sub cmdMultipleItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleItem.Click
        ShowMultipleRetrieval()

        ' The search runs only when the multiple-retrieval step left m_SearchOK set.
        If Not m_AdvanceSearchCriteria Is Nothing And m_AdvanceSearchCriteria.m_SearchOK = True Then
            cmdSearch.Focus()
            SearchStock(True)
        End If
    End Sub

    Private Sub GridControlStock_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControlStock.Enter
        ' On entering the grid, the ITCode cell of the first row is selected and its popup is
        ' opened with SendKeyPopupMenu.
        If GridViewStockResult.RowCount > 0 Then
            GridViewStockResult.SelectCell(0, GridViewStockResult.Columns("ITCode"))
            SendKeys.Send(SendKeyPopupMenu)
        End If
    End Sub

#Region "     Form OUT Load"
    Private Sub XtraFrmRetrieve_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The skin is applied before CreateItemUOMTableStyle builds the item UOM table style.
        Common.ApplyDefaultSkin(Me)

        CreateItemUOMTableStyle()

    End Sub
#End Region

    Private Sub XtraFrmRetrieve_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The location drop-down items are filtered again on every activation, and then focus goes
        ' to the search layout.
        FilterLocationDropDownItems()
        LayoutControlOUTSearchInfo.Focus()
    End Sub
#End Region

End Class
