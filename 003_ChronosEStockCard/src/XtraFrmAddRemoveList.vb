' Lets the user move rows between two grids for one of five list kinds named by ShowTable. The
' selected grid is bound to the caller's OriginallDs. The available grid is bound to a DataSet
' fetched on load through a Common lookup, with the rows already chosen left out or not as that
' lookup decides. Move-right adds rows to the caller's first table and removes them from the
' lookup copy, and move-left does the reverse; for ALTERITEM both directions also edit
' DatasetItemUOMMatrix, and move-left may delete database rows at once. Row changes stay pending
' until Accept calls AcceptChanges or Cancel calls RejectChanges, so callers must set ShowTable
' and the DataSets before the form loads.
Imports System.Data.SqlClient
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports clsPDAActivation.clsPDAActivation
Imports clsMigrationTools.clsMigrationTools

Partial Public Class XtraFrmAddRemoveList

   ''' <summary>
   ''' Picks the branch taken by load, move-left and move-right, and is the key under which grid
   ''' bookmarks and filters are stored. If it is blank the load handler asks to close; any name
   ''' outside the five handled ones binds no grid.
   ''' </summary>
   Private m_ShowTable As String = String.Empty
   ''' <summary>
   ''' Passed to the packing, alternate and plain UOM lookups on load; the two mandatory UOM list
   ''' lookups do not take it.
   ''' </summary>
   Private m_Condition As String
   ''' <summary>
   ''' Passed to every lookup on load, and in ALTERITEM move-left it is the first argument to
   ''' CheckUOMUsage and RemoveUOMUsage.
   ''' </summary>
   Private m_ValueToMap As String = String.Empty
   ''' <summary>
   ''' myOriginalDs is the caller's DataSet itself, not a copy, so rows added or deleted here are
   ''' visible to the caller. myDsCopy is the lookup result behind the available grid. Load binds a
   ''' table by name, but both move handlers use Tables(0), so the named table is expected to be the
   ''' first one in each DataSet.
   ''' </summary>
   Dim myOriginalDs, myDsCopy As DataSet
   ''' <summary>
   ''' Item UOM conversion rows, used only by ALTERITEM: move-right adds an identity row per UOM and
   ''' move-left deletes it. Accept and Cancel commit or roll it back when it is set.
   ''' </summary>
   Dim myDatasetItemUOMMatrix As DataSet

   Public Property ShowTable() As String
      Get
         Return Me.m_ShowTable
      End Get
      Set(ByVal Value As String)
         Me.m_ShowTable = Value
      End Set
   End Property

   Public Property Condition() As String
      Get
         Return Me.m_Condition
      End Get
      Set(ByVal Value As String)
         Me.m_Condition = Value
      End Set
   End Property

   Public Property ValuetoMap() As String
      Get
         Return Me.m_ValueToMap
      End Get
      Set(ByVal Value As String)
         Me.m_ValueToMap = Value
      End Set
   End Property

   ''' <summary>
   ''' Getter and setter share myOriginalDs, so the caller receives its own edited DataSet back
   ''' after the form closes.
   ''' </summary>
   Public Property OriginallDs() As DataSet
      Get
         Return myOriginalDs
      End Get
      Set(ByVal value As DataSet)
         myOriginalDs = value
      End Set
   End Property

   ''' <summary>
   ''' Must be set before ALTERITEM rows are moved, because both move handlers read its first table
   ''' without checking for Nothing.
   ''' </summary>
   Public Property DatasetItemUOMMatrix() As DataSet
      Get
         Return myDatasetItemUOMMatrix
      End Get
      Set(ByVal value As DataSet)
         myDatasetItemUOMMatrix = value
      End Set
   End Property

   ''' <summary>
   ''' Binds both grids for the chosen list kind, then restores stored bookmarks and filters, then
   ''' the saved layout and localization, and last applies the one-time padding upgrade.
   ''' </summary>
   Private Sub XtraFrmAddRemoveList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      'Match skin
      Common.ApplyDefaultSkin(Me)
      Common.setActiveBackColor(Me)

      Common.ApplyDefaultSkinGridView(GridViewAllList, GridCtrlAll, False, False)
      Common.ApplyDefaultSkinGridView(GridViewSelectedList, GridCtrlSelected, False, False)

      ' Close does not leave this handler, so for a blank name the bookmark, persistence and
      ' localization steps below still run.
      If m_ShowTable.Trim() = String.Empty Then
         Me.Close()

      ElseIf (m_ShowTable = "LOADINGTERMS") Then
         If (myOriginalDs IsNot Nothing) Then
            ' The view is made read-only for delete and edit, but the move handlers still change
            ' rows in code. Columns 0 and 3 are hidden by position, so the table's column order
            ' matters.
            Dim myoriginalDsView As DataViewManager = New DataViewManager(myOriginalDs)
            Dim myoriginalView As DataView = myoriginalDsView.CreateDataView(myOriginalDs.Tables("LOADINGTERMS"))
            myoriginalView.AllowDelete = False
            myoriginalView.AllowEdit = False
            GridCtrlSelected.DataSource = myoriginalView
            GridViewSelectedList.Columns(0).Visible = False
            GridViewSelectedList.Columns(3).Visible = False
         End If

         ' If the lookup returns Nothing the available grid stays unbound and myDsCopy is Nothing.
         myDsCopy = Common.LookupItemPacking(DbConnection, ValuetoMap, CompnyCode, True, Condition)
         If (myDsCopy IsNot Nothing) Then
            Dim mycopyDsView As DataViewManager = New DataViewManager(myDsCopy)
            Dim mycopyView As DataView = mycopyDsView.CreateDataView(myDsCopy.Tables("LOADINGTERMS"))
            mycopyView.AllowDelete = False
            mycopyView.AllowEdit = False
            GridCtrlAll.DataSource = mycopyView
            GridViewAllList.Columns(0).Visible = False
         End If

      ElseIf (m_ShowTable = "ALTERITEM") Then
         If (myOriginalDs IsNot Nothing) Then
            Dim myoriginalDsView As DataViewManager = New DataViewManager(myOriginalDs)
            ' Same read-only binding as the loading terms list, applied to the ALTERITEM table.
            Dim myoriginalView As DataView = myoriginalDsView.CreateDataView(myOriginalDs.Tables("ALTERITEM"))
            myoriginalView.AllowDelete = False
            myoriginalView.AllowEdit = False
            GridCtrlSelected.DataSource = myoriginalView
            GridViewSelectedList.Columns(0).Visible = False
            GridViewSelectedList.Columns(3).Visible = False
         End If

         ' The result feeds the available grid; move-right takes rows out of it and move-left adds
         ' rows back to it.
         myDsCopy = Common.LookupItemAlternate(DbConnection, ValuetoMap, CompnyCode, True, Condition)
         If (myDsCopy IsNot Nothing) Then
            Dim mycopyDsView As DataViewManager = New DataViewManager(myDsCopy)
            Dim mycopyView As DataView = mycopyDsView.CreateDataView(myDsCopy.Tables("ALTERITEM"))
            mycopyView.AllowDelete = False
            mycopyView.AllowEdit = False
            GridCtrlAll.DataSource = mycopyView
            GridViewAllList.Columns(0).Visible = False
         End If

      ElseIf (m_ShowTable = "CUSTOMERUOMLISTMANDT") Then
         If (myOriginalDs IsNot Nothing) Then
            Dim myoriginalDsView As DataViewManager = New DataViewManager(myOriginalDs)
            Dim myoriginalView As DataView = myoriginalDsView.CreateDataView(myOriginalDs.Tables("CUSTOMERUOMLISTMANDT"))
            ' Editing is turned off on the grid view rather than on the DataView. ITMNUM,
            ' DOCCURCOD and ROWNO are reached by name and must exist, while ITMDESC and CNVFCT are
            ' optional and are checked with ColumnByFieldName first.
            GridCtrlSelected.DataSource = myoriginalView
            GridViewSelectedList.OptionsBehavior.Editable = False
            GridViewSelectedList.Columns(0).Visible = False
            GridViewSelectedList.Columns(0).OptionsColumn.ShowInCustomizationForm = False
            GridViewSelectedList.Columns("ITMNUM").Caption = GetCaption(CaptionEstockCard.ITMNUM)
            GridViewSelectedList.Columns("DOCCURCOD").Caption = GetCaption(CaptionEstockCard.UOMCODE)
            GridViewSelectedList.Columns(3).Visible = False
            GridViewSelectedList.Columns(3).OptionsColumn.ShowInCustomizationForm = False
            If Not GridViewSelectedList.Columns.ColumnByFieldName("ITMDESC") Is Nothing Then
               GridViewSelectedList.Columns("ITMDESC").Caption = GetCaption(CaptionEstockCard.ITMDESC)
            End If
            If Not GridViewSelectedList.Columns.ColumnByFieldName("CNVFCT") Is Nothing Then
               GridViewSelectedList.Columns("CNVFCT").Visible = False
               GridViewSelectedList.Columns("CNVFCT").OptionsColumn.ShowInCustomizationForm = False
            End If
            ' Orders the selected UOMs by ROWNO ascending.
            GridViewSelectedList.Columns("ROWNO").SortIndex = 1
            GridViewSelectedList.Columns("ROWNO").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
         End If

         ' Takes CompnyCode before ValuetoMap and no Condition, unlike the packing and alternate
         ' lookups.
         myDsCopy = Common.LookupItemUOMSupplier(DbConnection, CompnyCode, ValuetoMap, True)
         If (myDsCopy IsNot Nothing) Then
            Dim mycopyDsView As DataViewManager = New DataViewManager(myDsCopy)
            Dim mycopyView As DataView = mycopyDsView.CreateDataView(myDsCopy.Tables("CUSTOMERUOMLISTMANDT"))
            GridViewAllList.OptionsBehavior.Editable = False
            GridCtrlAll.DataSource = mycopyView
            GridViewAllList.Columns(0).Visible = False
            GridViewAllList.Columns(0).OptionsColumn.ShowInCustomizationForm = False
            GridViewAllList.Columns("ITMNUM").Caption = GetCaption(CaptionEstockCard.ITMNUM)
            GridViewAllList.Columns("DOCCURCOD").Caption = GetCaption(CaptionEstockCard.UOMCODE)
            GridViewAllList.Columns("CNVFCT").Caption = GetCaption(CaptionEstockCard.CNVFCT)
            ' The available list is ordered by MANDTRY, so mandatory and optional UOMs group
            ' together.
            GridViewAllList.Columns("MANDTRY").SortIndex = 1
            GridViewAllList.Columns("MANDTRY").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
         End If

      ElseIf (m_ShowTable = "SUPPLIERUOMLISTMANDT") Then
         If (myOriginalDs IsNot Nothing) Then
            Dim myoriginalDsView As DataViewManager = New DataViewManager(myOriginalDs)
            ' Configured the same way as the customer list, with the supplier table name.
            Dim myoriginalView As DataView = myoriginalDsView.CreateDataView(myOriginalDs.Tables("SUPPLIERUOMLISTMANDT"))
            GridViewSelectedList.OptionsBehavior.Editable = False
            GridCtrlSelected.DataSource = myoriginalView
            GridViewSelectedList.Columns(0).Visible = False
            GridViewSelectedList.Columns(0).OptionsColumn.ShowInCustomizationForm = False
            GridViewSelectedList.Columns("ITMNUM").Caption = GetCaption(CaptionEstockCard.ITMNUM)
            GridViewSelectedList.Columns("DOCCURCOD").Caption = GetCaption(CaptionEstockCard.UOMCODE)
            GridViewSelectedList.Columns(3).Visible = False
            GridViewSelectedList.Columns(3).OptionsColumn.ShowInCustomizationForm = False
            If Not GridViewSelectedList.Columns.ColumnByFieldName("ITMDESC") Is Nothing Then
               GridViewSelectedList.Columns("ITMDESC").Caption = GetCaption(CaptionEstockCard.ITMDESC)
            End If
            If Not GridViewSelectedList.Columns.ColumnByFieldName("CNVFCT") Is Nothing Then
               GridViewSelectedList.Columns("CNVFCT").Visible = False
               GridViewSelectedList.Columns("CNVFCT").OptionsColumn.ShowInCustomizationForm = False
            End If
            GridViewSelectedList.Columns("ROWNO").SortIndex = 1
            GridViewSelectedList.Columns("ROWNO").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
         End If

         ' The supplier list fills its available grid from LookupItemUOMSelling.
         myDsCopy = Common.LookupItemUOMSelling(DbConnection, CompnyCode, ValuetoMap, True)
         If (myDsCopy IsNot Nothing) Then
            Dim mycopyDsView As DataViewManager = New DataViewManager(myDsCopy)
            Dim mycopyView As DataView = mycopyDsView.CreateDataView(myDsCopy.Tables("SUPPLIERUOMLISTMANDT"))
            GridViewAllList.OptionsBehavior.Editable = False
            GridCtrlAll.DataSource = mycopyView
            GridViewAllList.Columns(0).Visible = False
            GridViewAllList.Columns(0).OptionsColumn.ShowInCustomizationForm = False
            GridViewAllList.Columns("ITMNUM").Caption = GetCaption(CaptionEstockCard.ITMNUM)
            GridViewAllList.Columns("DOCCURCOD").Caption = GetCaption(CaptionEstockCard.UOMCODE)
            GridViewAllList.Columns("CNVFCT").Caption = GetCaption(CaptionEstockCard.CNVFCT)
            GridViewAllList.Columns("MANDTRY").SortIndex = 1
            GridViewAllList.Columns("MANDTRY").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
         End If

      ElseIf (m_ShowTable = "EXCEPTIONID") Then
         If (myOriginalDs IsNot Nothing) Then
            Dim myoriginalDsView As DataViewManager = New DataViewManager(myOriginalDs)
            ' Only editing is blocked here; unlike the loading terms and ALTERITEM views,
            ' AllowDelete is left at its default.
            Dim myoriginalView As DataView = myoriginalDsView.CreateDataView(myOriginalDs.Tables("EXCEPTIONID"))
            myoriginalView.AllowEdit = False
            GridCtrlSelected.DataSource = myoriginalView
            GridViewSelectedList.Columns(0).Visible = False
         End If

         myDsCopy = Common.LookupItemUOM(DbConnection, CompnyCode, ValuetoMap, True, Condition)
         If (myDsCopy IsNot Nothing) Then
            Dim mycopyDsView As DataViewManager = New DataViewManager(myDsCopy)
            Dim mycopyView As DataView = mycopyDsView.CreateDataView(myDsCopy.Tables("EXCEPTIONID"))
            mycopyView.AllowEdit = False
            GridCtrlAll.DataSource = mycopyView
            GridViewAllList.Columns(0).Visible = False
         End If
      End If

      ' Bookmarks and filters are looked up by list kind, user ID and company code, the same keys
      ' used when filters are saved on close.
      ApplyStoreBookmark(GridViewSelectedList, m_ShowTable, CurrentUser.UserID, CompnyCode)
      ApplyStoreBookmark(GridViewAllList, m_ShowTable, CurrentUser.UserID, CompnyCode)
      ApplyFilterBookmark(GridViewSelectedList, m_ShowTable, CurrentUser.UserID, CompnyCode)
      ApplyFilterBookmark(GridViewAllList, m_ShowTable, CurrentUser.UserID, CompnyCode)

      ' A saved layout is localized with True. With no saved layout the padding flag is cleared
      ' first, so the upgrade below runs again on the default layout, and localization runs with
      ' False.
      If ApplyPersistence(LayoutControl2, "XtraFrmAddRemoveList", CurrentUser.UserID, CompnyCode) = True Then
         Dim myLoc As clsChronosLocalization = New clsChronosLocalization(Me, True)
         myLoc.Localize()
      Else
         If My.Settings.UpgAddRemoveListPad = True Then
            My.Settings.UpgAddRemoveListPad = False
         End If
         Dim myLoc As clsChronosLocalization = New clsChronosLocalization(Me, False)
         myLoc.Localize()

      End If
      ' Process Upgrade DevExpress XtraLayoutControl padding issues after downgrade to 10.08
      If My.Settings.UpgAddRemoveListPad = False Then
         ' Example: on a first load with no saved layout the flag is False, the padding is
         ' upgraded and the flag becomes True. A later load with a saved layout skips this, and a
         ' load that finds no saved layout clears the flag and pads again.
         clsUpgradePadding.UpgradePad(LayoutControl2, GLB_LAYOUT_Padding)
         My.Settings.UpgAddRemoveListPad = True
      End If
   End Sub

   Private Sub sbCustomization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
      ' Changes made in the customization form are saved by PersistLayout when the form closes.
      LayoutControl2.ShowCustomizationForm()
   End Sub

   Private Sub XtraFrmAddRemoveList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      ' A grid with no rows to show is skipped, so whatever filter was stored for it before is
      ' kept.
      If Me.GridViewSelectedList.RowCount > 0 Then
         PersistFilter(Me.GridViewSelectedList, m_ShowTable, CurrentUser.UserID, CompnyCode)
      End If

      If Me.GridViewAllList.RowCount > 0 Then
         PersistFilter(Me.GridViewAllList, m_ShowTable, CurrentUser.UserID, CompnyCode)
      End If

      PersistLayout(LayoutControl2, "XtraFrmAddRemoveList", CurrentUser.UserID, CompnyCode)
   End Sub

   Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
      ' Rolls back every add and delete made to the caller's DataSets since their last
      ' AcceptChanges, including moved rows. myDsCopy is not rolled back, and rows already deleted
      ' from the database by RemoveUOMUsage are not restored.
      myOriginalDs.RejectChanges()
      If DatasetItemUOMMatrix IsNot Nothing Then
         DatasetItemUOMMatrix.RejectChanges()
      End If

      Me.Close()
   End Sub

   Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
      ' Commits row states in memory only: added rows become Unchanged and rows marked Deleted are
      ' removed. Nothing is written to the database here.
      myOriginalDs.AcceptChanges()
      If DatasetItemUOMMatrix IsNot Nothing Then
         DatasetItemUOMMatrix.AcceptChanges()
      End If
      Me.Close()
   End Sub

   ''' <summary>
   ''' Moves highlighted rows from the selected grid back to the available grid. Each selected row
   ''' is rebuilt as a new row in myDsCopy and then marked Deleted in the caller's table, so Cancel
   ''' can bring it back. The inner For Each over the caller's table exits after its first row that
   ''' is not deleted, so its body runs at most once per selected row, and it does not run at all
   ''' when every row there is deleted.
   ''' </summary>
   Private Sub cmdMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveLeft.Click
      If GridViewSelectedList.GetDataRow(GridViewSelectedList.FocusedRowHandle) IsNot Nothing Then
         Dim i As Integer
         ' Grid handles are turned into DataRow references before anything is deleted, so the loop
         ' works on rows rather than on handles that can shift as deleted rows leave the view.
         Dim selRows() As DataRow = Array.ConvertAll(Of Integer, DataRow)(GridViewSelectedList.GetSelectedRows, Function(h As Integer) GridViewSelectedList.GetDataRow(h))
         For i = 0 To selRows.Length - 1
            If m_ShowTable = "EXCEPTIONID" Or m_ShowTable = "LOADINGTERMS" Then
               Dim rowcopy As DataRow
               For Each rowcopy In myOriginalDs.Tables(0).Rows
                  If rowcopy.RowState <> DataRowState.Deleted Then 'ignore deleted row in dataset
                     Dim DR As DataRow = myDsCopy.Tables(0).NewRow()
                     ' Reverses the move-right mapping: selected column 3 holds the available key
                     ' saved on move-right and goes back into column 0. For example, selected
                     ' (DBNull, "CTN", "Carton", 17) becomes available (17, "CTN", "Carton").
                     DR(0) = selRows(i).Item(3)
                     DR(1) = selRows(i).Item(1)
                     DR(2) = selRows(i).Item(2)

                     DR("ExtraRemark") = selRows(i).Item("ExtraRemark")
                     myDsCopy.Tables(0).Rows.Add(DR)
                     selRows(i).Delete()
                     Exit For
                  End If
               Next
            ElseIf m_ShowTable = "ALTERITEM" Then

               Dim Rowstill As DataRow
               For Each Rowstill In myOriginalDs.Tables(0).Rows
                  If Rowstill.RowState <> DataRowState.Deleted Then 'ignore deleted row in dataset

                     Dim DR As DataRow = myDsCopy.Tables(0).NewRow()
                     ' ALTERITEM rows keep the same three columns in both grids, so they are
                     ' copied across position for position.
                     DR(0) = selRows(i).Item(0)
                     DR(1) = selRows(i).Item(1)
                     DR(2) = selRows(i).Item(2)
                     If (DR.ItemArray.Length > 0) Then
                        ' A result of -1 asks Yes or No with Yes as the default, -3 asks with No
                        ' as the default, and Yes on either deletes usage rows in the database at
                        ' once. No, or -2 after its error box, runs Exit For, which leaves the
                        ' inner For Each: that row is not moved and the next selected row is
                        ' processed. Any other result moves the row without asking.
                        Select Case CheckUOMUsage(DbConnection, ValuetoMap, DR(1).ToString, CompnyCode)
                           Case -1
                              Dim response As DialogResult
                              response = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDREMOVELIST_UOM_STILL_USE, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                              If response = Windows.Forms.DialogResult.Yes Then
                                 RemoveUOMUsage(ValuetoMap, DR(1).ToString)
                              ElseIf response = Windows.Forms.DialogResult.No Then
                                 Exit For
                              End If
                           Case -2
                              XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDREMOVELIST_UOM_CANNOT_REM_COZ_STOCK, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                              Exit For
                           Case -3
                              Dim response As DialogResult
                              response = XtraMessageBox.Show(Me.LookAndFeel, "Default Loading Term Attached this UOM, are you sure?", My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                              If response = Windows.Forms.DialogResult.Yes Then
                                 RemoveUOMUsage(ValuetoMap, DR(1).ToString)
                              ElseIf response = Windows.Forms.DialogResult.No Then
                                 Exit For
                              End If
                        End Select
                     End If

                     ' Reached only when the usage check did not stop the move; the UOM goes back
                     ' to the available list.
                     myDsCopy.Tables(0).Rows.Add(DR)

                     Dim fromUOM As String = selRows(i).Item(1).ToString
                     Dim foundRows() As DataRow
                     ' Finds the identity matrix row that move-right created for this UOM, where
                     ' ITMNUM and TOUOM both hold the UOM code. PrepareStr puts each value into
                     ' the filter expression.
                     foundRows = DatasetItemUOMMatrix.Tables(0).Select("ITMNUM = " + PrepareStr(fromUOM) + " AND TOUOM = " + PrepareStr(fromUOM))
                     Dim element As DataRow
                     For Each element In foundRows
                        If element.RowState <> DataRowState.Deleted Then
                           element.Delete()
                        End If
                     Next

                     ' The row is marked Deleted rather than removed, so RejectChanges on Cancel
                     ' can restore it.
                     selRows(i).Delete()
                     Exit For
                  End If
               Next

            ElseIf m_ShowTable = "EXCEPTIONID" Then
               Dim rowcopy As DataRow
               For Each rowcopy In myOriginalDs.Tables(0).Rows
                  If rowcopy.RowState <> DataRowState.Deleted Then 'Ignore deleted rows
                     Dim DR As DataRow = myDsCopy.Tables(0).NewRow()
                     ' Copies four columns, with selected column 4 going into available column 3.
                     DR(0) = selRows(i).Item(3)
                     DR(1) = selRows(i).Item(1)
                     DR(2) = selRows(i).Item(2)
                     DR(3) = selRows(i).Item(4)

                     myDsCopy.Tables(0).Rows.Add(DR)
                     selRows(i).Delete()
                     Exit For
                  End If
               Next
            Else
               ' Handles the two mandatory UOM lists: selected column 3 goes back into available
               ' column 0, and columns 1 and 2 are copied across.
               Dim rowcopy As DataRow
               For Each rowcopy In myOriginalDs.Tables(0).Rows
                  If rowcopy.RowState <> DataRowState.Deleted Then 'Ignore deleted rows
                     Dim DR As DataRow = myDsCopy.Tables(0).NewRow()
                     DR(0) = selRows(i).Item(3)
                     DR(1) = selRows(i).Item(1)
                     DR(2) = selRows(i).Item(2)

                     myDsCopy.Tables(0).Rows.Add(DR)
                     selRows(i).Delete()
                     Exit For
                  End If
               Next
            End If
         Next
      Else
         XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
         Exit Sub
      End If
   End Sub

   ''' <summary>
   ''' Moves highlighted rows from the available grid into the caller's first table. Source rows are
   ''' collected in myArr and removed from myDsCopy only after the loop, because GetSelectedRows and
   ''' GetDataRow are read again on every pass and removing rows earlier would shift the handles.
   ''' Rows.Remove drops the rows outright, and Cancel does not put them back into myDsCopy.
   ''' </summary>
   Private Sub cmdMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveRight.Click
      If GridViewAllList.GetDataRow(GridViewAllList.FocusedRowHandle) IsNot Nothing Then
         If m_ShowTable = "EXCEPTIONID" Or m_ShowTable = "LOADINGTERMS" Then
            Dim myArr As ArrayList = New ArrayList
            Dim myCounter As Integer
            For myCounter = 0 To GridViewAllList.GetSelectedRows().Length - 1
               Dim DR As DataRow = myOriginalDs.Tables(0).NewRow()
               ' New selected rows get no key of their own; the available row's key goes into
               ' column 3 so move-left can restore it.
               DR(0) = System.DBNull.Value
               DR(1) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(1)
               DR(2) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(2)
               DR(3) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(0)
               DR("ExtraRemark") = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item("ExtraRemark")
               myOriginalDs.Tables(0).Rows.Add(DR)
               myArr.Add(GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)))
            Next myCounter
            Dim myCounter2 As Integer
            For myCounter2 = 0 To myArr.Count - 1
               myDsCopy.Tables(0).Rows.Remove(myArr.Item(myCounter2))
            Next

         ElseIf m_ShowTable = "ALTERITEM" Then

            Dim myArr As ArrayList = New ArrayList
            Dim myCounter As Integer
            For myCounter = 0 To GridViewAllList.GetSelectedRows().Length - 1
               Dim DR As DataRow = myOriginalDs.Tables(0).NewRow()
               DR(0) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(0)
               DR(1) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(1)
               DR(2) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(2)
               myOriginalDs.Tables(0).Rows.Add(DR)
               myArr.Add(GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)))

               ' Each added UOM gets an identity conversion row in the matrix. For example, moving
               ' "PCS" and then "BOX" into an empty matrix gives (MAST True, PCS, PCS, 1) and then
               ' (MAST False, BOX, BOX, 1).
               Dim DR1 As DataRow = DatasetItemUOMMatrix.Tables(0).NewRow()
               ' The first UOM added to an empty matrix becomes MAST; later ones do not.
               ' Rows marked deleted are not counted, so a matrix left with only deleted rows
               ' counts as empty.
               If DatasetItemUOMMatrix.Tables(0).Select("", "", DataViewRowState.CurrentRows).Length = 0 Then
                  DR1("MAST") = True
               Else
                  DR1("MAST") = False
               End If
               DR1("ITMNUM") = DR(1).ToString
               DR1("TOUOM") = DR(1).ToString
               DR1("CNVFCT") = 1
               DatasetItemUOMMatrix.Tables(0).Rows.Add(DR1)
            Next myCounter

            Dim myCounter2 As Integer
            For myCounter2 = 0 To myArr.Count - 1
               ' Removed only after every new row has been built from the selection.
               myDsCopy.Tables(0).Rows.Remove(myArr.Item(myCounter2))
            Next

         ElseIf m_ShowTable = "CUSTOMERUOMLISTMANDT" Then
            ' Unlike the other lists, the customer list keeps the available key in column 0 as
            ' well as in column 3, and also carries a fifth column.
            Dim myArr As ArrayList = New ArrayList
            Dim myCounter As Integer
            For myCounter = 0 To GridViewAllList.GetSelectedRows().Length - 1
               Dim DR As DataRow = myOriginalDs.Tables(0).NewRow()
               ' An empty key is stored as DBNull. The available column 3 goes into selected
               ' column 4, and column 3 keeps the available key for move-left.
               DR(0) = IIf(GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(0).ToString = "", System.DBNull.Value, GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(0))
               DR(1) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(1)
               DR(2) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(2)
               DR(3) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(0)
               DR(4) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(3)
               myOriginalDs.Tables(0).Rows.Add(DR)
               myArr.Add(GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)))
            Next myCounter
            Dim myCounter2 As Integer
            For myCounter2 = 0 To myArr.Count - 1
               myDsCopy.Tables(0).Rows.Remove(myArr.Item(myCounter2))
            Next

         Else
            ' Handles SUPPLIERUOMLISTMANDT and any other name not matched above: column 0 is left
            ' as DBNull, and the available key goes into column 3.
            Dim myArr As ArrayList = New ArrayList
            Dim myCounter As Integer
            For myCounter = 0 To GridViewAllList.GetSelectedRows().Length - 1
               Dim DR As DataRow = myOriginalDs.Tables(0).NewRow()
               DR(0) = System.DBNull.Value
               DR(1) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(1)
               DR(2) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(2)
               DR(3) = GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)).Item(0)
               myOriginalDs.Tables(0).Rows.Add(DR)
               myArr.Add(GridViewAllList.GetDataRow(GridViewAllList.GetSelectedRows(myCounter)))
            Next myCounter
            Dim myCounter2 As Integer
            For myCounter2 = 0 To myArr.Count - 1
               myDsCopy.Tables(0).Rows.Remove(myArr.Item(myCounter2))
            Next
         End If
      Else
         XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
         Exit Sub
      End If
   End Sub

   ''' <summary>
   ''' Returns 0 unless one of three checks matches. A row found by the first query gives -1, a
   ''' count above zero from the second gives -2, and a price table match gives -3. Later checks
   ''' overwrite earlier ones, so a UOM found by the first query and in the price table returns -3.
   ''' The first query filters by the global CompnyCode, while the second query and the price check
   ''' use SyarikatKod. Each query is built from sNamatabela through PrepareStr.
   ''' </summary>
   Private Function CheckUOMUsage(ByRef DbConnection As DBsetting, ByVal sNamatabela As String, ByVal Kod As String, ByVal SyarikatKod As Integer) As Integer
      Dim cmd As New SqlClient.SqlCommand
      Dim dr As SqlClient.SqlDataReader = Nothing

      Try
         DbConnection.OpenDB()
         cmd.CommandType = CommandType.Text
         cmd.Connection = DbConnection.DBConnection
         cmd.CommandText = "SELECT * " & vbCrLf _
         & " FROM " & PrepareStr(sNamatabela) & vbCrLf _
         & " WHERE ITMNUM = @ITMNUM" & vbCrLf _
         & "   AND CMPCOD = @CMPCOD"
         cmd.Parameters.AddWithValue("@ITMNUM", Kod)
         cmd.Parameters.AddWithValue("@CMPCOD", CompnyCode)

         ' HasRows does not depend on Read having found a row, so any result row sets -1.
         dr = cmd.ExecuteReader
         dr.Read()
         If dr.HasRows Then
            CheckUOMUsage = -1
         End If
         dr.Close()

         cmd.CommandText = "SELECT COUNT(*) " & vbCrLf _
         & " WHERE CMPCOD = @SYARIKATKOD" & vbCrLf _
         & "   AND ITMNUM = @ITMNUM" & vbCrLf _
         & "   AND CMPCOD = @NAMATABELA" & vbCrLf
         cmd.Parameters.Clear()
         cmd.Parameters.AddWithValue("@SYARIKATKOD", SyarikatKod)
         cmd.Parameters.AddWithValue("@ITMNUM", Kod.Trim.ToUpper)
         cmd.Parameters.AddWithValue("@NAMATABELA", sNamatabela.Trim.ToUpper)

         dr = cmd.ExecuteReader
         dr.Read()

         ' A DBNull count is skipped, and so is a count of zero; -1 from the first query then
         ' stands.
         If dr.HasRows Then
            If Not dr.IsDBNull(0) Then
               If dr.GetInt32(0) > 0 Then
                  CheckUOMUsage = -2
               End If
            End If
         End If
         dr.Close()

         ' Runs after both readers are closed and can replace -1 or -2 with -3.
         If clsDataChecking.IsUOMInPriceTable(DbConnection, Kod, SyarikatKod, sNamatabela) Then CheckUOMUsage = -3
      Catch ex As SqlClient.SqlException
         ' Only SqlException is wrapped, with the original kept as the inner exception; other
         ' exceptions pass through unchanged after Finally runs.
         Throw New Exception(My.Resources.Msg_ADD_REMOVE_LIST_EXCEPTION, ex)

      Finally
         ' Closes the reader again in case an exception was thrown after ExecuteReader and before
         ' the Close above; closing an already closed SqlDataReader has no effect.
         If dr IsNot Nothing Then
            dr.Close()
         End If
         DbConnection.CloseDB()
         cmd.Dispose()
      End Try
   End Function


   ''' <summary>
   ''' Runs a DELETE against the database right away, using sNamatabela, Kod and the global
   ''' CompnyCode, outside the DataSet's Accept and Cancel. It returns 0 whenever no exception is
   ''' thrown, and its caller ignores the result. There is no Catch, so database errors reach the
   ''' move-left handler after Finally closes the connection.
   ''' </summary>
   Private Function RemoveUOMUsage(ByVal sNamatabela As String, ByVal Kod As String) As Integer
      Dim cmdUpdateTable As New SqlClient.SqlCommand

      Try
         DbConnection.OpenDB()
         cmdUpdateTable.CommandType = CommandType.Text
         cmdUpdateTable.Connection = DbConnection.DBConnection
         cmdUpdateTable.CommandText = "DELETE " & vbCrLf _
         & "WHERE ITMNUM = @NAMATABELA" & vbCrLf _
         & "   AND  ITMNUM= @ITMNUM" & vbCrLf _
         & "   AND CMPCOD = @CMPCOD"
         cmdUpdateTable.Parameters.AddWithValue("@NAMATABELA", sNamatabela)
         cmdUpdateTable.Parameters.AddWithValue("@ITMNUM", Kod)
         cmdUpdateTable.Parameters.AddWithValue("@CMPCOD", CompnyCode)
         cmdUpdateTable.ExecuteNonQuery()

      Finally
         ' Closes the connection and disposes the command even when ExecuteNonQuery throws.
         DbConnection.CloseDB()
         cmdUpdateTable.Dispose()
      End Try

      Return 0
   End Function

End Class
