' Keeps the goods-return detail grid: it binds a working DataSet to the grid through a DataView,
' formats its columns, and adds item rows fetched either by item code or by serial number. Rows
' whose value is already shown in the grid are skipped. Rows added by serial also fill a per-form
' cache of item/UOM pairs, which asks the item UOM lookup only when the cache has no row for that
' item. The event handlers send supplier selection, search, row deletion, clearing and closing to
' other members of this partial class.
Imports DevExpress.XtraEditors
Imports System.Math
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting

Partial Public Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"
    ''' <summary>
    ''' Cache of item code/UOM pairs. AddUOMIntoHashTbl reads it with no null check and calls
    ''' Rows.Find on its ItemUOM table with an item-code-then-UOM key, so that table must exist and
    ''' have that two-column primary key before rows are added by serial.
    ''' </summary>
    Private m_dsUOM As DataSet
    ''' <summary>
    ''' Shared by both supplier lookups when AddNewSupplierOnFly reloads them.
    ''' </summary>
    Private m_DsSupplier As DataSet

    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow by both add methods; no code here assigns it.
    ''' </summary>
    Private m_RecCount As Integer

#End Region

#Region "Function"

    ''' <summary>
    ''' Rebinds the grid to a fresh view of the first table of m_dsGoodsReturnDetail, then styles
    ''' the generated columns. That DataSet must already hold a table. Each styling block first
    ''' checks with ColumnByFieldName, so a field missing from the result is skipped instead of
    ''' failing.
    ''' </summary>
    Protected Sub AddFormatToGridColumn()

        'Cannot get grid setting with current structure, so hardcode

        Dim dvmain As DataView

        Dim dvm As DataViewManager

        dvm = New DataViewManager(m_dsGoodsReturnDetail)

        dvmain = dvm.CreateDataView(m_dsGoodsReturnDetail.Tables(0))

        gc.DataSource = dvmain

        ' Columns are created from the bound table, so a schema with no columns leaves only the
        ' grid standard to apply.
        If gv.Columns.Count > 0 Then
            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColGReturnNo) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColGReturnNo).Caption = ResourceGoodsReturn.ColCaptionGReturnNo
                gv.Columns(ResourceGoodsReturn.ColIsItemSerialControl).Visible = False
                gv.Columns(ResourceGoodsReturn.ColIsItemSerialControl).OptionsColumn.ShowInCustomizationForm = False
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColUnitCost) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColUnitCost).OptionsColumn.ShowCaption = False
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColSerial) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColSerial).Caption = ResourceGoodsReturn.ColCaptionSerial
                gv.Columns(ResourceGoodsReturn.ColSerial).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColExpDate) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColExpDate).OptionsColumn.FixedWidth = True
                gv.Columns(ResourceGoodsReturn.ColExpDate).Width = 75
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColReason) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColReason).Caption = ResourceGoodsReturn.ColCaptionReason
                gv.Columns(ResourceGoodsReturn.ColReason).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColCaseUOMDesc) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColCaseUOMDesc).Caption = ResourceGoodsReturn.ColCaptionCaseUOMDesc
                gv.Columns(ResourceGoodsReturn.ColCaseUOMDesc).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColCaseUOM) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColCaseUOM).Caption = ResourceGoodsReturn.ColCaptionCaseUOM
                gv.Columns(ResourceGoodsReturn.ColCaseUOM).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(ResourceGoodsReturn.ColCaseUOM).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(ResourceGoodsReturn.ColCaseUOM).DisplayFormat.FormatString = gc_QtyFormat
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColRetCase) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColRetCase).Caption = ResourceGoodsReturn.ColCaptionRetCase
                gv.Columns(ResourceGoodsReturn.ColRetCase).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColItemUOM) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColItemUOM).Caption = ResourceGoodsReturn.ColCaptionItemUOM
                gv.Columns(ResourceGoodsReturn.ColItemUOM).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColUnitFactor) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColUnitFactor).Caption = ResourceGoodsReturn.ColCaptionUnitFactor
                gv.Columns(ResourceGoodsReturn.ColUnitFactor).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(ResourceGoodsReturn.ColUnitFactor).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(ResourceGoodsReturn.ColUnitFactor).DisplayFormat.FormatString = gc_QtyFormat
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColUnitUOM) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColUnitUOM).Caption = ResourceGoodsReturn.ColCaptionUnitUOM
                gv.Columns(ResourceGoodsReturn.ColUnitUOM).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName(ResourceGoodsReturn.ColRetUnit) Is Nothing Then
                gv.Columns(ResourceGoodsReturn.ColRetUnit).Caption = ResourceGoodsReturn.ColCaptionRetUnit
                gv.Columns(ResourceGoodsReturn.ColRetUnit).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            ' Every column is first made editable, and then any field not in this list of ten
            ' (unit cost, return case/unit, the case, item and unit UOM fields, and the unit
            ' factor) is locked. For example, the item code column ends with AllowEdit False,
            ' while the return unit column stays editable.
            For i As Integer = 0 To gv.Columns.Count - 1
                gv.Columns(i).OptionsColumn.AllowEdit = True
                If (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColUnitCost) And (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColRetCase) And (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColRetUnit) And _
                      (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColReturnCase) And (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColReturnUnit) And _
                      (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColUnitFactor) And (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColUnitUOM) And _
                        (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColCaseUOMDesc) And (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColCaseUOM) And _
                          (gv.Columns(i).FieldName <> ResourceGoodsReturn.ColItemUOM) Then
                    gv.Columns(i).OptionsColumn.AllowEdit = False
                End If
            Next

        End If

        ' Applied last, whether or not any columns were formatted.
        DoGridStandard(gv)

    End Sub

    ''' <summary>
    ''' Looks up the item by code and appends its rows to the detail table. A null result, one with
    ''' no tables or one with no rows leaves the grid unchanged.
    ''' </summary>
    Protected Sub AddRecordIntoGrid(ByVal ValueToMap As String)
        Dim objGoodsReturn As clsNewGoodsReturn = New clsNewGoodsReturn(gl_CPMDBConnectionInfo)

        Dim ds As DataSet = objGoodsReturn.GetGReturnItemInfobyItemCode(gc_intLogonCBSel, ValueToMap)

        If Not ds Is Nothing Then
            If ds.Tables.Count <> 0 Then
                If ds.Tables(0).Rows.Count <> 0 Then

                    Dim dvmain As DataView
                    Dim dvm As DataViewManager

                    ' On first use, only the schema is cloned and the table is renamed, so the
                    ' ImportRow call below can find it by name. The grid is then bound to it, and
                    ' later calls reuse the same table.
                    If m_dsGoodsReturnDetail Is Nothing OrElse m_dsGoodsReturnDetail.Tables.Count = 0 Then
                        m_dsGoodsReturnDetail = ds.Clone
                        m_dsGoodsReturnDetail.Tables(0).TableName = ResourceGoodsReturn.tbTempGReturnDetail
                        dvm = New DataViewManager(m_dsGoodsReturnDetail)
                        dvmain = dvm.CreateDataView(m_dsGoodsReturnDetail.Tables(ResourceGoodsReturn.tbTempGReturnDetail))
                        gc.DataSource = dvmain
                    End If

                    ''Give the serial number to each new master row in grid  
                    GiveNumberToEachMasterRow(ds, m_RecCount)

                    Dim drExist As DataRow = Nothing
                    For Each drT As DataRow In ds.Tables(0).Rows
                        ' Searches the grid's item code column from row 0. An invalid handle means
                        ' the code is not yet listed, so adding an item that is already shown adds
                        ' nothing.
                        Dim rowhandle As Integer = gv.LocateByValue(0, gv.Columns(ResourceGoodsReturn.ColItemCode), drT(ResourceGoodsReturn.ColItemCode).ToString) 'look for duplicate
                        If Not gv.IsValidRowHandle(rowhandle) Then
                            'ImportRow add new row to the destination table
                            m_dsGoodsReturnDetail.Tables(ResourceGoodsReturn.tbTempGReturnDetail).ImportRow(drT)
                        End If
                    Next

                End If
            End If

        End If

        objGoodsReturn = Nothing
    End Sub

    ''' <summary>
    ''' Same flow as AddRecordIntoGrid, but the lookup and the duplicate check use the serial
    ''' number, and each imported row also adds its item's UOMs to the cache.
    ''' </summary>
    Protected Sub AddRecordIntoGridBySerial(ByVal ValueToMap As String)
        Dim objGoodsReturn As clsNewGoodsReturn = New clsNewGoodsReturn(gl_CPMDBConnectionInfo)

        Dim ds As DataSet

        ds = objGoodsReturn.GetGReturnItemInfobySerialNo(gc_intLogonCBSel, ValueToMap)


        If Not ds Is Nothing Then
            If ds.Tables.Count <> 0 Then
                If ds.Tables(0).Rows.Count <> 0 Then

                    Dim dvmain As DataView
                    Dim dvm As DataViewManager

                    If m_dsGoodsReturnDetail Is Nothing OrElse m_dsGoodsReturnDetail.Tables.Count = 0 Then
                        m_dsGoodsReturnDetail = ds.Clone
                        m_dsGoodsReturnDetail.Tables(0).TableName = ResourceGoodsReturn.tbTempGReturnDetail
                        dvm = New DataViewManager(m_dsGoodsReturnDetail)
                        dvmain = dvm.CreateDataView(m_dsGoodsReturnDetail.Tables(ResourceGoodsReturn.tbTempGReturnDetail))
                        gc.DataSource = dvmain
                    End If

                    ''Give the serial number to each new master row in grid  
                    GiveNumberToEachMasterRow(ds, m_RecCount)

                    Dim drExist As DataRow = Nothing
                    For Each drT As DataRow In ds.Tables(0).Rows
                        Dim rowhandle As Integer = gv.LocateByValue(0, gv.Columns(ResourceGoodsReturn.ColSerial), drT(ResourceGoodsReturn.ColSerial).ToString) 'look for duplicate
                        If Not gv.IsValidRowHandle(rowhandle) Then
                            'ImportRow add new row to the destination table
                            m_dsGoodsReturnDetail.Tables(ResourceGoodsReturn.tbTempGReturnDetail).ImportRow(drT)
                            ' Only rows that were really imported add UOMs, so a serial that is
                            ' already in the grid causes no lookup.
                            Call AddUOMIntoHashTbl(drT(ResourceGoodsReturn.ColItemCode).ToString)
                        End If
                    Next

                End If
            End If

        End If

        objGoodsReturn = Nothing
    End Sub

    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        ' Quotes in the item code go through ReplaceQuote before it is put in the filter. If any
        ' cached row already has this item code, the whole lookup is skipped.
        Dim drUOM() As DataRow = m_dsUOM.Tables(ResourceCommon.ItemUOM).Select(ResourceGoodsReceive.ColItemCode + "='" + ReplaceQuote(ItemCode).Trim + "'")
        If drUOM.Length = 0 Then
            Dim ds As DataSet = Nothing
            ds = LookupItemUOM(gl_CPMDBConnectionInfo, gc_intLogonCBSel, ItemCode, False, Nothing)
            If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
                For Each drNew As DataRow In ds.Tables(0).Rows
                    ' Deleted rows in the lookup result are ignored.
                    If drNew.RowState <> DataRowState.Deleted Then
                        Dim drTest As DataRow = Nothing
                        ' The key order must match the cache table's primary key. A pair already
                        ' present is not added again. For example, if the lookup returns BOX and
                        ' PCS for an item and the cache has neither, two rows are added.
                        drTest = m_dsUOM.Tables(ResourceCommon.ItemUOM).Rows.Find(New String() {drNew(ResourceGoodsReceive.ColItemCode).ToString, drNew(ResourceGoodsReceive.ColUOM).ToString})
                        If drTest Is Nothing Then
                            Dim dr As DataRow = Nothing
                            dr = m_dsUOM.Tables(ResourceCommon.ItemUOM).NewRow
                            dr(ResourceGoodsReceive.ColItemCode) = drNew(ResourceGoodsReceive.ColItemCode).ToString
                            dr(ResourceGoodsReceive.ColUOM) = drNew(ResourceGoodsReceive.ColUOM).ToString
                            m_dsUOM.Tables(ResourceCommon.ItemUOM).Rows.Add(dr)
                        End If
                    End If
                Next
            End If

            ds = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Works on the focused row only.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandle()
        'take out the record from the list by rowhandle
        Dim rowhandle As Integer = -1
        rowhandle = gv.FocusedRowHandle
        ' A negative handle, such as no focused row or a group or new-item row, is ignored.
        If rowhandle >= 0 Then
            ' Delete acts on the bound DataRow, so the view stops showing it.
            gv.GetDataRow(rowhandle).Delete()
        End If

    End Sub

#End Region

#Region "Handle Event"

    ''' <summary>
    ''' A null or blank supplier does nothing. Any other value reloads the supplier details and the
    ''' serial lookup filtered by that supplier, and this also happens after the add-new path has
    ''' run.
    ''' </summary>
    Private Sub glkSupplier_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkSupplier.EditValueChanged

        If glkSupplier.EditValue Is Nothing Then Exit Sub
        If glkSupplier.EditValue.ToString.Trim = String.Empty Then Exit Sub

        ' The AddNew entry in the lookup opens the supplier entry form instead of picking a
        ' supplier.
        If glkSupplier.EditValue.ToString.Equals(ResourceCommon.AddNew) Then
            AddNewSupplierOnFly()
        End If

        GetSelectedSuppllierInfo(glkSupplier.EditValue.ToString)
        PopulateGoodsReturnSerialLookup(gl_CPMDBConnectionInfo, gc_intLogonCBSel, glkSerial, glkSupplier.EditValue.ToString)

    End Sub

    ''' <summary>
    ''' Builds an empty row from the supplier schema, opens the supplier form modally in new-item
    ''' mode, and disposes of it. It then reloads both supplier lookups so that a supplier saved
    ''' there can be chosen.
    ''' </summary>
    Protected Sub AddNewSupplierOnFly()
        Dim ds As DataSet = New DataSet
        ds = LookupSupplierSchema(gl_CPMDBConnectionInfo, gc_intLogonCBSel)
        Dim drFocus As DataRow
        drFocus = ds.Tables(0).NewRow

        Dim frm As XtraFrmSupplier
        frm = New XtraFrmSupplier
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.OriginalDs = ds
        frm.FocusedRow = drFocus
        frm.TableMode = ScreenMode.NewItem
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing

        ds.Dispose()
        ds = Nothing

        'populate supplier lookup 
        PopulateSupplierLookup(gl_CPMDBConnectionInfo, gc_intLogonCBSel, glkSupplier, m_DsSupplier, True)
        PopulateSupplierLookup(gl_CPMDBConnectionInfo, gc_intLogonCBSel, glkSearchSupplier, m_DsSupplier, True)
    End Sub

    ''' <summary>
    ''' Sends the search to the goods-receive or goods-return detail loader, based on the search-by
    ''' choice. Any other choice does nothing.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        Dim strSearchBy As String = cmbSearchBy.EditValue.ToString

        If strSearchBy = ResourceGoodsReceive.StrPO Then
            GetGoodsReceiveDetails(sender)
        ElseIf strSearchBy = ResourceGoodsReceive.StrGoodsRecv Then
            GetGoodsReturnDetail(sender)
        End If

    End Sub

    ''' <summary>
    ''' Lets the user rearrange the main layout at run time.
    ''' </summary>
    Private Sub cmdShowCustForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()

    End Sub


    ''' <summary>
    ''' Removes the focused grid row.
    ''' </summary>
    Private Sub RepcmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
        Call RemoveRecordFromListByRowHandle()
    End Sub

#End Region

    ''' <summary>
    ''' Resets the whole form: supplier data, reserved column values, grid, transaction fields,
    ''' lookups, defaults, the search panel, control enabling and dynamic text, and then returns the
    ''' screen to Normal mode once everything is cleared.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Call ClearSupplierInfo()
        Call ClearReserveColValue()
        Call ClearGridDetail()
        Call ClearTxn()
        Call ResetGridLookup()
        Call InitDefaultValue()
        Call ClearSearchPanel()
        Call EnableControl(String.Empty)
        Call EnableOrDisableIfPONOExistsEnabele()
        Call ClearDynamicText()
        m_ScreenMode = ScreenMode.Normal

    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
