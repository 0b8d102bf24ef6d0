' Pairs a set of item codes with a set of stock locations and writes the pairs into a dataset the
' caller passes in through dsLocation. On load, the item list is filled from the locations
' selected in the caller's LocationGridView, and the location list is prepared according to
' TableMode. The user then picks locations by checked rack numbers, by an exact code or by a LIKE
' keyword; each choice becomes a filter over the TEMPLOCATION table. Items are added through the
' search dialog. Accept writes every item × location pair into the LOCATION table and closes with
' Canceled False. The remove buttons delete rows in the caller's dataset straight away, and in
' SETUP_STKRULEGROUPING mode the form only asks whether to delete rule rows and then closes.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports Chronos.CPM.Library.StockReorder
Imports Chronos.CPM.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports Chronos.Localization
Imports Chronos.CPM.Localization

Partial Public Class XtraFrmLocationProperties
    ''' <summary>
    ''' Text boxes whose RACK_NO string property supplies the choices shown in the rack checklist.
    ''' </summary>
    Private _RackingCollection As TextBoxCollection
    ''' <summary>
    ''' Read by the caller after close: True after Cancel or a declined prompt, False after Accept
    ''' or a confirmed rule deletion.
    ''' </summary>
    Private _Canceled As Boolean
    ''' <summary>
    ''' The caller's grid; its selected rows seed the item list or the group list when the form
    ''' loads.
    ''' </summary>
    Private _LocationGridView As GridView
    ''' <summary>
    ''' Caller-owned dataset held by reference; every deletion and the final Accept change its
    ''' tables directly, so the caller sees them.
    ''' </summary>
    Private m_dsLocationProperties As DataSet
    ''' <summary>
    ''' Holds one table, ITEMS, with a unique ITEM_CODE column; that constraint is what silently
    ''' drops repeated item codes.
    ''' </summary>
    Private m_dsTemp As New DataSet
    ''' <summary>
    ''' Working list of chosen locations or group names; other methods reach it as Tables(0), so it
    ''' must hold only one table.
    ''' </summary>
    Private m_dsLocation As New DataSet
    ''' <summary>
    ''' Every row matched by the last filter that found anything, kept so DisplayMoreLoc can add
    ''' those past the first batch; a filter that matches nothing leaves it unchanged.
    ''' </summary>
    Private m_collectionRows() As DataRow
    ''' <summary>
    ''' Compared against the AppConst.SETUP_* values and must be set before the form loads.
    ''' </summary>
    Private m_strTableMode As String

    Public Property RackingCollection() As TextBoxCollection
        Set(ByVal value As TextBoxCollection)
            _RackingCollection = value
        End Set
        Get
            Return _RackingCollection
        End Get
    End Property

    Public Property Canceled() As Boolean
        Set(ByVal value As Boolean)
            _Canceled = value
        End Set
        Get
            Return _Canceled
        End Get
    End Property

    Public Property LocationGridView() As GridView
        Set(ByVal value As GridView)
            _LocationGridView = value
        End Set
        Get
            Return _LocationGridView
        End Get
    End Property

    ''' <summary>
    ''' Stores into m_dsLocationProperties, not into m_dsLocation.
    ''' </summary>
    Public Property dsLocation() As DataSet
        Set(ByVal value As DataSet)
            m_dsLocationProperties = value
        End Set
        Get
            Return m_dsLocationProperties
        End Get
    End Property

    Public Property TableMode() As String
        Set(ByVal value As String)
            m_strTableMode = value
        End Set
        Get
            Return m_strTableMode
        End Get
    End Property

#Region "Private Function"

    ''' <summary>
    ''' For each live ITEMSTOCKLOCATION row with this location ID, marks one live LOCATION row with
    ''' the same ID as Deleted, so N matches remove up to N location rows. A blank ID, a missing
    ''' LOCATION table or an empty one does nothing.
    ''' </summary>
    Private Sub deleteLocationEntries(ByVal strLocID As String)
        Dim arrDR() As DataRow
        Dim dr, drdel As DataRow

        If strLocID.Trim = String.Empty Then Exit Sub

        If Not m_dsLocationProperties.Tables(ModuleName.LOCATION) Is Nothing Then

            If m_dsLocationProperties.Tables(ModuleName.LOCATION).Rows.Count > 0 Then

                arrDR = Me.m_dsLocationProperties.Tables(ModuleName.ITEMSTOCKLOCATION).Select("LOC_ID = " & FixQuote(strLocID) & " ")

                If arrDR.Length > 0 Then

                    For Each dr In arrDR
                        If dr.RowState <> DataRowState.Deleted Then
                            ' Stops at the first live match, so each outer row deletes at most one
                            ' LOCATION row.
                            For Each drdel In m_dsLocationProperties.Tables(ModuleName.LOCATION).Rows
                                If drdel.RowState <> DataRowState.Deleted AndAlso dr.Item("LOC_ID").ToString = drdel.Item("LOC_ID").ToString Then
                                    drdel.Delete()
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks every live rule row that matches both the location and the rule code as Deleted. It
    ''' skips only when both arguments are blank; a single blank argument still goes into the
    ''' filter.
    ''' </summary>
    Private Sub deleteLoctionRule(ByVal strLocationID As String, ByVal strRule As String)
        Dim arrDR() As DataRow
        Dim dr As DataRow

        If strLocationID.Trim = String.Empty AndAlso strRule.Trim = String.Empty Then Exit Sub

        If m_dsLocationProperties.Tables(ModuleName.LOCATION_DEFAULT_STOCK_RULE) IsNot Nothing Then

            If m_dsLocationProperties.Tables(ModuleName.LOCATION_DEFAULT_STOCK_RULE).Rows.Count > 0 Then

                Dim dt As DataTable = m_dsLocationProperties.Tables(ModuleName.LOCATION_DEFAULT_STOCK_RULE)

                arrDR = dt.Select("LOC_ID = " & FixQuote(strLocationID) & " AND RULE_CODE = " & FixQuote(strRule) & " ")
                If arrDR.Length > 0 Then

                    For Each dr In arrDR
                        If dr.RowState <> DataRowState.Deleted Then
                            dr.Delete()
                        End If
                    Next
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' strCheckedList carries an item code, compared against ITEM_CODE. For each row shown in the
    ''' location grid, the first live ITEMSTOCKLOCATION row with that item and that row's LOC_ID is
    ''' marked Deleted. With item X and locations A and B listed, at most one X/A row and one X/B
    ''' row go.
    ''' </summary>
    Private Sub deleteRackEntries(ByVal strCheckedList As String)
        Dim drdel As DataRow

        If strCheckedList.Trim = String.Empty Then Exit Sub

        If GridViewLocation.RowCount > 0 Then
            For i As Integer = 0 To GridViewLocation.RowCount - 1
                Dim strLocID As String = GridViewLocation.GetRowCellValue(i, "LOC_ID").ToString
                For Each drdel In m_dsLocationProperties.Tables(ModuleName.ITEMSTOCKLOCATION).Rows
                    If drdel.RowState <> DataRowState.Deleted AndAlso strCheckedList = drdel.Item("ITEM_CODE").ToString AndAlso drdel.Item("LOC_ID").ToString = strLocID Then
                        drdel.Delete()
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected rows from the location grid. In SETUP_ITEMLOC mode it first deletes the
    ''' matching LOCATION rows in the caller's dataset, while the selected handles still point at
    ''' those rows.
    ''' </summary>
    Private Sub RemoveItemFromSelection()

        If GridViewLocation.GetSelectedRows.Length > 0 Then

            If TableMode = AppConst.SETUP_ITEMLOC Then
                For i As Integer = 0 To GridViewLocation.GetSelectedRows.Length - 1
                    deleteLocationEntries(GridViewLocation.GetDataRow(GridViewLocation.GetSelectedRows(i)).Item(AppConst.LOC_ID).ToString)
                Next
            End If

            GridViewLocation.DeleteSelectedRows()
        End If
        GridViewLocation.RefreshData()

    End Sub

    ''' <summary>
    ''' Removes the selected rows from the item list. In SETUP_ITEMLOC or SETUP_ITEMLOC_RULE mode it
    ''' first deletes, for each selected item, its ITEMSTOCKLOCATION rows at the locations currently
    ''' listed.
    ''' </summary>
    Private Sub RemoveLocFromSelection()

        If GridViewItemList.GetSelectedRows.Length > 0 Then

            If TableMode = AppConst.SETUP_ITEMLOC Or TableMode = AppConst.SETUP_ITEMLOC_RULE Then
                For i As Integer = 0 To GridViewItemList.GetSelectedRows.Length - 1
                    deleteRackEntries(GridViewItemList.GetDataRow(GridViewItemList.GetSelectedRows(i)).Item(DbCommon.ITM_CD).ToString)
                Next
            End If
            GridViewItemList.DeleteSelectedRows()
        End If
        GridViewItemList.RefreshData()
    End Sub

    ''' <summary>
    ''' Writes the cross product of listed items and listed locations into the caller's LOCATION
    ''' table, so 2 items and 3 locations give 6 LoadDataRow calls. With False, LoadDataRow updates
    ''' a row whose primary key matches, if the table has a key, or adds one left in Added state. A
    ''' ConstraintException is swallowed, so that pair is skipped; other exceptions still propagate.
    ''' </summary>
    Private Sub populateToLocSelectedItems()
        Dim drLocProp, newDR As DataRow
        Dim ex As ConstraintException
        For Each drLocProp In m_dsTemp.Tables(0).Rows
            If drLocProp.RowState = DataRowState.Deleted Then Continue For
            For Each newDR In m_dsLocation.Tables(0).Rows
                If newDR.RowState = DataRowState.Deleted Then Continue For
                Dim tempDR As DataRow
                ' The new row is never added to the table; it only supplies column defaults
                ' through its ItemArray.
                tempDR = m_dsLocationProperties.Tables(ModuleName.LOCATION).NewRow
                tempDR(AppConst.LOC_ID) = newDR(AppConst.LOC_ID).ToString
                tempDR(DbCommon.ITM_CD) = drLocProp(AppConst.ITM_CD).ToString
                Try
                    m_dsLocationProperties.Tables(ModuleName.LOCATION).LoadDataRow(tempDR.ItemArray, False)
                Catch ex
                Finally
                End Try
            Next
        Next
    End Sub

    ''' <summary>
    ''' Takes a DataTable filter expression and selects the matching TEMPLOCATION rows of the
    ''' caller's dataset in LOC_ID order. Their IDs are copied into the working location list shown
    ''' in the grid.
    ''' </summary>
    Private Sub addSelectedToLocDS(ByVal strJoinLoc As String)
        Dim drLocation As DataRow

        If strJoinLoc.Trim = String.Empty Then Exit Sub

        ' Size of the first batch shown; the rest wait for the More button.
        Dim int_NO_OF_LOC As Integer = 250
        Dim ex As ConstraintException
        Dim arrJoinLocation() As DataRow = m_dsLocationProperties.Tables(ModuleName.TEMPLOCATION).Select(strJoinLoc, "LOC_ID ASC")

        If arrJoinLocation.Length > 0 Then
            m_collectionRows = Nothing
            m_collectionRows = arrJoinLocation

            For K As Integer = 0 To arrJoinLocation.Length - 1
                drLocation = Me.m_dsLocation.Tables(0).NewRow
                drLocation(AppConst.LOC_ID) = arrJoinLocation(K)(AppConst.LOC_ID).ToString
                ' A repeated ID breaks the unique LOC_ID column and is skipped, so applying
                ' several filters only adds locations not yet listed.
                Try
                    Me.m_dsLocation.Tables(0).LoadDataRow(drLocation.ItemArray, False)
                Catch ex
                Finally
                End Try
                ' The check runs after the load, so index 250 is loaded before exit: a filter
                ' matching 300 rows brings in 251 here.
                If K > (int_NO_OF_LOC - 1) Then
                    Exit Sub
                End If
            Next
        Else
            ' No rows matched, so the location list is left as it was.
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_INVALID_LOC_ID, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Adds the stored matches from index 250 onward. Rows already listed, including index 250 from
    ''' the first batch, fail the unique column and are skipped, so pressing More twice adds nothing
    ''' new.
    ''' </summary>
    Private Sub DisplayMoreLoc()
        Dim drLocation As DataRow
        Dim ex As ConstraintException

        If Not m_collectionRows Is Nothing Then
            If m_collectionRows.Length > 250 Then
                For K As Integer = 250 To m_collectionRows.Length - 1
                    drLocation = Me.m_dsLocation.Tables(0).NewRow
                    drLocation(AppConst.LOC_ID) = m_collectionRows(K)(AppConst.LOC_ID).ToString
                    Try
                        Me.m_dsLocation.Tables(0).Rows.Add(drLocation)
                    Catch ex
                    Finally
                    End Try
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a filter from whichever selection radio is checked and passes it to
    ''' addSelectedToLocDS. With no radio checked, or no rack checked, nothing happens and no
    ''' message is shown.
    ''' </summary>
    Private Sub AcceptLocationProperties()
        Me.Cursor = Cursors.WaitCursor
        Dim strCheckedList, strJoinLoc, strSelectedLoc As String
        Dim i As Integer

        If Me.rdByRack.Checked = True Then
            strCheckedList = String.Empty
            If Me.chkRacking.CheckedItems.Count > 0 Then
                For i = 0 To Me.chkRacking.CheckedItems.Count - 1

                    If i = 0 Then
                        ' Example: racks R1 and R2 checked give " RACK_NO = " & FixQuote("R1") & "
                        ' OR RACK_NO = " & FixQuote("R2") & " ", so any checked rack matches. For
                        ' this mode, TEMPLOCATION needs a RACK_NO column.
                        strCheckedList += " RACK_NO = "
                    Else
                        strCheckedList += " OR RACK_NO = "
                    End If

                    strCheckedList = strCheckedList & FixQuote(Me.chkRacking.CheckedItems.Item(i).ToString) & " "
                Next
                Me.addSelectedToLocDS(strCheckedList)
            End If
        ElseIf Me.rdBySelectedLocation.Checked = True Then
            strSelectedLoc = Me.txtLocationCode.Text
            If strSelectedLoc.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_MUST_KEY_LOC_CODE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' The exact code is trimmed only for the blank test and is filtered as typed,
                ' unlike the keyword below.
                Me.addSelectedToLocDS("LOC_ID = " & FixQuote(strSelectedLoc) & " ")
            End If

        ElseIf Me.rdByKeyword.Checked Then
            strJoinLoc = String.Empty
            If Me.txtLocKeyword.Text.Trim <> String.Empty Then
                strJoinLoc = "LOC_ID LIKE " & FixQuote(Me.txtLocKeyword.Text.Trim) & " "
                Me.addSelectedToLocDS(strJoinLoc)
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_MUST_KEY_KEYWORD, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds m_dsTemp from scratch and binds it to the item grid. In the two item-location modes
    ''' it collects the ITEM_CODE of every live ITEMSTOCKLOCATION row at each location selected in
    ''' the caller's grid. An item stocked at several selected locations appears once, because the
    ''' unique column rejects the repeat.
    ''' </summary>
    Private Sub OpenItemList_Load1()
        Dim arrDR() As DataRow
        Dim itemDR As DataRow
        Dim ex As ConstraintException

        m_dsTemp.Tables.Clear()
        m_dsTemp.Tables.Add("ITEMS")
        m_dsTemp.Tables("ITEMS").Columns.Add("ITEM_CODE")
        m_dsTemp.Tables("ITEMS").Columns("ITEM_CODE").Unique = True
        m_dsTemp.Tables("ITEMS").AcceptChanges()
        If Me.m_strTableMode = AppConst.SETUP_ITEMLOC Or Me.m_strTableMode = AppConst.SETUP_ITEMLOC_RULE Then
            ' RowCount only guards the loop; the loop itself walks the selected rows, not all
            ' rows.
            If Me.LocationGridView.RowCount > 0 Then
                If Not Me.m_dsLocationProperties.Tables(ModuleName.ITEMSTOCKLOCATION) Is Nothing Then

                    For J As Integer = 0 To Me.LocationGridView.GetSelectedRows.Length - 1
                        Dim strLOCID As String = Me.LocationGridView.GetRowCellValue(Me.LocationGridView.GetSelectedRows(J), "LOC_ID").ToString
                        arrDR = Me.m_dsLocationProperties.Tables(ModuleName.ITEMSTOCKLOCATION).Select("LOC_ID = '" & FixQuote(strLOCID) & "'")
                        If arrDR.Length > 0 Then
                            For i As Integer = 0 To arrDR.Length - 1
                                If arrDR(i).RowState <> DataRowState.Deleted Then
                                    itemDR = m_dsTemp.Tables("ITEMS").NewRow
                                    itemDR(DbCommon.ITM_CD) = arrDR(i)("ITEM_CODE")
                                    Try
                                        m_dsTemp.Tables("ITEMS").Rows.Add(itemDR)
                                    Catch ex
                                    End Try
                                End If
                            Next
                        End If
                    Next

                End If
            End If
        End If

        Dim DViewManager As New DataViewManager(m_dsTemp)
        Dim strView As DataView = DViewManager.CreateDataView(m_dsTemp.Tables(0))
        ' Existing codes cannot be edited in the grid, but new rows may still be added.
        strView.AllowEdit = False
        strView.AllowNew = True
        Me.GridControlItemCode.DataSource = strView
        GridViewItemList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Prepares the location grid by mode. In SETUP_ITEMLOC it starts empty and is filled later by
    ''' the filters. In the two grouping modes it is prefilled with the GROUP_NAME of each row
    ''' selected in the caller's grid, and the exact-code radio is preselected. Other modes leave
    ''' the grid unbound.
    ''' </summary>
    Private Sub OpenLocationList_Load()

        If Me.m_strTableMode = AppConst.SETUP_ITEMLOC Then
            ' The table is created only when none exists yet, so Tables(0) always refers to this
            ' single table.
            If m_dsLocation.Tables.Count = 0 Then
                m_dsLocation.Tables.Clear()
                m_dsLocation.Tables.Add(ModuleName.TEMPLOCATION)
                m_dsLocation.Tables("TEMPLOCATION").Columns.Add("LOC_ID")
                m_dsLocation.Tables("TEMPLOCATION").Columns("LOC_ID").Unique = True
            End If
            Dim DViewManager As New DataViewManager(m_dsLocation)
            Dim strView As DataView = DViewManager.CreateDataView(m_dsLocation.Tables(ModuleName.TEMPLOCATION))
            strView.AllowEdit = False
            strView.AllowNew = False
            Me.GridControlLocation.DataSource = strView
        ElseIf Me.m_strTableMode = AppConst.SETUP_LOCGROUPING Or Me.m_strTableMode = AppConst.SETUP_STKRULEGROUPING Then
            If m_dsLocation.Tables.Count = 0 Then
                m_dsLocation.Tables.Clear()
                m_dsLocation.Tables.Add(ModuleName.LOCATION_GROUP)
                m_dsLocation.Tables(ModuleName.LOCATION_GROUP).Columns.Add("GROUP_NAME")
                m_dsLocation.Tables(ModuleName.LOCATION_GROUP).Columns("GROUP_NAME").Unique = True
            End If
            If Me.LocationGridView.RowCount > 0 Then
                For i As Integer = 0 To Me.LocationGridView.GetSelectedRows.Length - 1
                    Dim drGroup As DataRow = m_dsLocation.Tables(0).NewRow
                    drGroup("GROUP_NAME") = Me.LocationGridView.GetDataRow(Me.LocationGridView.GetSelectedRows(i)).Item("GROUP_NAME").ToString
                    m_dsLocation.Tables(0).Rows.Add(drGroup)
                Next
            End If
            Dim DViewManager As New DataViewManager(m_dsLocation)
            Dim strView As DataView = DViewManager.CreateDataView(m_dsLocation.Tables(ModuleName.LOCATION_GROUP))
            strView.AllowEdit = False
            strView.AllowNew = False
            Me.GridControlLocation.DataSource = strView
            Me.rdBySelectedLocation.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Shows the inventory item search and, if it reports success, appends each chosen code to
    ''' ITEMS; codes already listed fail the unique column and are skipped.
    ''' </summary>
    Private Sub LoadItems()
        Dim SearchItemWnd As SearchItemResult = XtraFrmSearchItem.SearchItemResults("", True, ItemType.Inventory)
        If SearchItemWnd.bStatus = True Then
            For i As Integer = 0 To SearchItemWnd.arrItemCode.Count - 1
                Dim drNewRow As DataRow = Me.m_dsTemp.Tables("ITEMS").NewRow
                drNewRow(DbCommon.ITM_CD) = SearchItemWnd.arrItemCode(i).ToString
                Dim ex As ConstraintException
                Try
                    Me.m_dsTemp.Tables("ITEMS").Rows.Add(drNewRow)
                Catch ex
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs from Shown, after Load has bound both grids. In SETUP_STKRULEGROUPING mode every
    ''' editing control is hidden. OK deletes the rule row for each pairing of an item-grid LOC_ID
    ''' with a location-grid RULE_CODE and closes with Canceled False; Cancel closes through
    ''' cmdCancel_Click with Canceled True.
    ''' </summary>
    Private Sub HideActionBtn()
        If Me.m_strTableMode = AppConst.SETUP_STKRULEGROUPING Then
            Me.cmdAddItem.Visible = False
            Me.cmdRemoveItem.Visible = False
            Me.cmdApply.Visible = False
            Me.cmdMoreLoc.Visible = False
            Me.cmdRemoveLoc.Visible = False
            Me.rdByRack.Visible = False
            Me.rdBySelectedLocation.Visible = False
            Me.rdByKeyword.Visible = False
            Me.cmdAccept.Visible = False
            Me.cmdCancel.Visible = False
            Dim result As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_PROCEED_REMOVE_FIX_ITEM, My.Resources.Msg_Title_QUES, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If result = System.Windows.Forms.DialogResult.OK Then
                ' Nested loops: 2 item rows and 3 location rows give 6 deleteLoctionRule calls.
                For i As Integer = 0 To Me.GridViewItemList.RowCount - 1
                    For J As Integer = 0 To Me.GridViewLocation.RowCount - 1
                        deleteLoctionRule(Me.GridViewItemList.GetRowCellValue(i, AppConst.LOC_ID).ToString, Me.GridViewLocation.GetRowCellValue(J, "RULE_CODE").ToString)
                    Next
                Next
                Me.GridViewItemList.RefreshData()
                Me._Canceled = False
                Me.Close()
            Else
                Me._Canceled = True
                Me.cmdCancel_Click(Me, Nothing)
            End If
        Else
            ' Every other mode only places the cursor in the keyword box.
            Me.txtLocKeyword.Focus()
        End If

    End Sub

#Region "Page Form Function"

    ''' <summary>
    ''' Saves the layout for the login user on every close, whether the form was accepted or
    ''' cancelled.
    ''' </summary>
    Private Sub frmHandlingTermsFolder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveLayoutToXml(Me.LayoutControlLocationProperties, Str_LocationPropertiesLayoutName, LoginUser.UserID, LayoutConnection)
    End Sub

    Private Sub XtraFrmLocationProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bLayoutRestored As Boolean
        Dim objLocalizeRestored, objLocalizeDefault As clsChronosLocalization

        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkin(Me)

        Common.ApplyDefaultSkinGridView(Me.GridViewItemList, Me.GridControlItemCode, False, False)
        Common.ApplyDefaultSkinGridView(Me.GridViewLocation, Me.GridControlLocation, False, False)

        bLayoutRestored = RestoreLayoutFromXml(Me.LayoutControlLocationProperties, Str_LocationPropertiesLayoutName, LoginUser.UserID, LayoutConnection)

        ' Localization is created with True when a saved layout was restored, and with False
        ' otherwise.
        If bLayoutRestored Then
            objLocalizeRestored = New clsChronosLocalization(Me, True)
            objLocalizeRestored.Localize()
        Else
            ' When no saved layout could be restored, clearing the flag makes the padding upgrade
            ' below run again on the default layout.
            If My.Settings.UpgFrmLocationPropertiesPad Then
                My.Settings.UpgFrmLocationPropertiesPad = False
            End If
            objLocalizeDefault = New clsChronosLocalization(Me, False)
            objLocalizeDefault.Localize()
        End If

        ' The lists load after the layout and localization, and before Shown runs HideActionBtn.
        Me.OpenItemList_Load1()
        Me.OpenLocationList_Load()

        LayoutControlLocationProperties.OptionsCustomizationForm.DefaultRestoreDirectory = xmlFilePath & "\" & EStkCreportFolderName
        LayoutControlLocationProperties.OptionsCustomizationForm.DefaultSaveDirectory = xmlFilePath & "\" & EStkCreportFolderName

        ' The padding upgrade sets the flag once it runs, so later loads skip it unless restoring
        ' the layout fails.
        If Not My.Settings.UpgFrmLocationPropertiesPad Then
            clsUpgradePadding.UpgradePad(LayoutControlLocationProperties, XtraPadding)
            My.Settings.UpgFrmLocationPropertiesPad = True
        End If

    End Sub

    Private Sub cmdAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddItem.Click
        Me.LoadItems()
    End Sub

    Private Sub cmdRemoveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveItem.Click
        Me.RemoveLocFromSelection()
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        ' Only items are required. With items but no locations the cross product adds nothing, yet
        ' the form still closes with Canceled False.
        If GridViewItemList.RowCount > 0 Then
            Me.populateToLocSelectedItems()
            Me._Canceled = False
            Me.Close()
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_NOT_ALLOW_ITEM_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cmdAddItem.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Only the flag is set; rows already marked Deleted in the caller's dataset by the remove
        ' buttons are not restored here.
        Me._Canceled = True
        Me.Close()
    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        Me.AcceptLocationProperties()
    End Sub

    Private Sub cmdMoreLoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoreLoc.Click
        Me.DisplayMoreLoc()
    End Sub

    Private Sub cmdRemoveLoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveLoc.Click
        Me.RemoveItemFromSelection()
    End Sub

    ''' <summary>
    ''' When rack mode is chosen, refills the checklist from each text box's non-blank RACK_NO, so a
    ''' rack number found in two boxes appears twice. Leaving rack mode blanks both text boxes.
    ''' </summary>
    Private Sub rdByRack_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdByRack.CheckedChanged
        Dim strRack As String
        Dim ctrlTextBox As PTextBox

        If Me.rdByRack.Checked = True Then
            Me.chkRacking.Items.Clear()
            If (Not Me.RackingCollection Is Nothing) AndAlso Me.RackingCollection.Count > 0 Then
                For Each ctrlTextBox In Me.RackingCollection
                    If Not ctrlTextBox.GetStringProperty(AppConst.RACK_NO) Is Nothing AndAlso ctrlTextBox.GetStringProperty(AppConst.RACK_NO).Trim <> String.Empty Then
                        strRack = ctrlTextBox.GetStringProperty(AppConst.RACK_NO)
                        Me.chkRacking.Items.Add(strRack)
                    End If
                Next
                Me.chkRacking.Sorted = True
            End If
        Else
            Me.txtLocKeyword.Text = String.Empty
            Me.txtLocationCode.Text = String.Empty
        End If
    End Sub

    Private Sub txtLocationCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocationCode.Enter
        ' Entering the box switches the mode, so Apply uses the exact code.
        Me.rdBySelectedLocation.Checked = True
    End Sub

    Private Sub txtLocationCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLocationCode.KeyPress
        ' Space and Escape are swallowed, so a code cannot contain a space; Enter with text
        ' applies the filter at once.
        If e.KeyChar = ChrW(Keys.Space) = True Or e.KeyChar = ChrW(Keys.Escape) = True Then
            e.Handled = True
        Else
            If e.KeyChar = ChrW(Keys.Enter) AndAlso Me.txtLocationCode.Text.Trim <> String.Empty Then
                Me.cmdApply_Click(Me, Nothing)
            End If
        End If
    End Sub

    Private Sub txtLocKeyword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocKeyword.Enter
        Me.rdByKeyword.Checked = True
    End Sub

    Private Sub txtLocKeyword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLocKeyword.KeyPress
        If e.KeyChar = ChrW(Keys.Space) = True Or e.KeyChar = ChrW(Keys.Escape) = True Then
            e.Handled = True
        Else
            If e.KeyChar = ChrW(Keys.Enter) AndAlso Me.txtLocKeyword.Text.Trim <> String.Empty Then
                Me.cmdApply_Click(Me, Nothing)
                ' After applying, the keyword is selected so the next typing replaces it.
                If Me.txtLocKeyword.Text.Trim <> String.Empty Then Me.txtLocKeyword.SelectAll()
            End If
        End If
    End Sub

    Private Sub frmSettingLocationProperties_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.HideActionBtn()
    End Sub

    ''' <summary>
    ''' The other radios are cleared by hand here. If rack mode was on, unchecking it runs its
    ''' handler, which also blanks both text boxes.
    ''' </summary>
    Private Sub rdByKeyword_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdByKeyword.CheckedChanged
        If Me.rdByKeyword.Checked = True Then
            Me.rdByRack.Checked = False
            Me.rdBySelectedLocation.Checked = False
            Me.txtLocationCode.Text = String.Empty
            Me.txtLocKeyword.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the keyword handler; unchecking rack mode here also blanks both text boxes through
    ''' the rack handler.
    ''' </summary>
    Private Sub rdBySelectedLocation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdBySelectedLocation.CheckedChanged
        If Me.rdBySelectedLocation.Checked = True Then
            Me.rdByRack.Checked = False
            Me.rdByKeyword.Checked = False
            Me.txtLocKeyword.Text = String.Empty
            Me.txtLocationCode.Focus()
        End If
    End Sub

#End Region

End Class
