' Lets users pick and validate a proposed location for sales return rows, and rebuilds the sales
' return detail grid from location search results. Clicking the location button runs SelectLoc,
' which checks the row, opens a one-selection location search, validates the pick through
' clsIN.ValidateLoc in IsLocationCanStored, and only then writes it into the proposed-location
' cell. AddSearchLocIntoPopulateDs copies search hits into a populate dataset and logs each hit's
' available quantity in a third dataset. PopulateProposedLocIntoDateSet merges proposed rows into
' the grid's rows and swaps the result into the "SRD" table of m_dsSalesReturnDetail, which gv and
' gc also read. Also handles the extra-description buttons, the currency check, the switch to edit
' mode and dock layout restore.
Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both datasets are ByRef because _dsToPopulate may be created or replaced by a clone here.
    ''' _dsToAdd must not already hold the columns added below, since adding an existing column name
    ''' throws. _AlreadyStored is not null-checked, and its first table must have the quantity, item
    ''' code and location columns.
    ''' </summary>
    Protected Sub AddSearchLocIntoPopulateDs(ByVal idx As Integer, ByVal SearchPara As SearchParams, ByRef _dsToAdd As DataSet, ByRef _dsToPopulate As DataSet, ByVal _AlreadyStored As DataSet)
        ' Empty input returns before _dsToPopulate is created, so the caller may still get Nothing
        ' back.
        If _dsToAdd Is Nothing Then Exit Sub
        If _dsToAdd.Tables.Count = 0 Then Exit Sub
        If _dsToAdd.Tables(0).Rows.Count = 0 Then Exit Sub

        If _dsToPopulate Is Nothing Then
            _dsToPopulate = New DataSet
        End If

        ''add into ds
        _dsToAdd.Tables(0).Columns.Add(strARBatch, GetType(Integer))

        _dsToAdd.Tables(0).Columns.Add(strARBatchCode)

        _dsToAdd.Tables(0).Columns.Add(strARItemCode)

        _dsToAdd.Tables(0).Columns.Add(strARUOM)

        _dsToAdd.Tables(0).Columns.Add(strARItemQty, GetType(Double))

        ' The clone is taken after the extra columns are added, so a new populate table gets them
        ' too. An existing populate table keeps its own schema, and ImportRow copies only the
        ' columns it shares.
        If _dsToPopulate.Tables.Count = 0 Then
            _dsToPopulate = _dsToAdd.Clone
        End If

        ' The counter starts at 0 and is checked after each row. With LocationRequired = 3, three
        ' rows are imported (the counter goes to 1, 2, then 3) before the loop stops.
        Dim iLocRequired As Integer = 0

        For Each drLoc As DataRow In _dsToAdd.Tables(0).Rows
            ' Deleted rows are not imported and do not advance the counter, but the limit check
            ' below still runs for them.
            If drLoc.RowState <> DataRowState.Deleted Then
                ' Every imported location is also logged in _AlreadyStored with its available
                ' quantity, so the caller can track what each location has already offered.
                Dim tmparow3 As DataRow = _AlreadyStored.Tables(0).NewRow
                tmparow3(strARQty) = drLoc(strINAvailQty)
                tmparow3(strARItemCode) = SearchPara.ItemCode
                tmparow3(strARLoc) = drLoc(strINLoc)
                _AlreadyStored.Tables(0).Rows.Add(tmparow3)

                drLoc(strARBatch) = idx
                drLoc(strARItemCode) = SearchPara.ItemCode
                drLoc(strUOM) = SearchPara.ItemUOM

                ' A blank pre-generated serial leaves the serial column unset instead of writing
                ' an empty string.
                If Common.GetString(SearchPara.PreGenSerialNo).Trim <> String.Empty Then
                    drLoc(strARSerial) = SearchPara.PreGenSerialNo
                End If

                ' Each imported row gets the full StoreQty and not a share of it. With StoreQty 10
                ' and LocationRequired 2, both rows carry 10.
                drLoc(strARItemQty) = SearchPara.StoreQty
                _dsToPopulate.Tables(0).ImportRow(drLoc)
                iLocRequired += 1
            End If

            ' The check comes after the import. So with LocationRequired 0 or less, a non-deleted
            ' first row is still imported before the loop stops.
            If iLocRequired >= SearchPara.LocationRequired Then
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Works on the focused row, so the button acts on whichever gv row holds focus.
    ''' </summary>
    Private Sub RepSelectLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepSelectLoc.Click
        SelectLoc(gv.FocusedRowHandle)
    End Sub
    ''' <summary>
    ''' The dialog opens only when the row passes the prerequisite check; otherwise nothing happens
    ''' and no message is shown.
    ''' </summary>
    Protected Sub SelectLoc(ByVal Rowhandle As Integer)
        Dim iRet As Integer


        iRet = IsCheckPrequisitionOK(Rowhandle)


        If iRet < 0 Then
            Exit Sub
        End If

        CallManualSelectLocation(Rowhandle)
    End Sub
    ''' <summary>
    ''' Returns 0 when the row is ready for a location pick and -1 otherwise. Item code, UOM and
    ''' batch code must be non-blank, and delivered quantity must not be negative.
    ''' </summary>
    Protected Function IsCheckPrequisitionOK(ByVal RowHandle As Integer) As Integer
        Dim iRet As Integer = 0

        If Common.GetString(gv.GetRowCellValue(RowHandle, strARItemCode)) = String.Empty Then

            Return -1
        End If

        If Common.GetString(gv.GetRowCellValue(RowHandle, strUOM)) = String.Empty Then

            Return -1
        End If

        If Common.GetString(gv.GetRowCellValue(RowHandle, strARBatchCode)) = String.Empty Then

            Return -1
        End If

        ' A delivered quantity of zero passes; only negative values are rejected.
        If Common.GetDouble(gv.GetRowCellValue(RowHandle, strARDelvQty)) < 0 Then
            Return -1
        End If

        Return iRet

    End Function

    Protected Sub CallManualSelectLocation(ByVal RowHandle As Integer)
        Using frmLoc As New XtraFrmSearchLocation


            frmLoc.StartPosition = FormStartPosition.CenterScreen

            ' Only one location may be picked, and the dialog returns its pick as a DataSet read
            ' below.
            frmLoc.MaximumAllowSelect = 1
            frmLoc.Table = "FAST_SEARCH_LOC"
            frmLoc.DataReturnType = XtraFrmSearchLocation.ReturnType.DataSet
            frmLoc.WindowState = FormWindowState.Normal
            frmLoc.ShowDialog()

            If frmLoc.Canceled = False Then
                Dim strLocCode As String = String.Empty

                ' The batch code is checked again after the dialog closes; if it is blank, the
                ' pick is dropped.
                If Common.GetString(gv.GetRowCellValue(RowHandle, strARBatchCode)) = String.Empty Then
                    Exit Sub
                End If

                If Not frmLoc.ReturnDataset Is Nothing AndAlso frmLoc.ReturnDataset.Tables.Count > 0 AndAlso frmLoc.ReturnDataset.Tables(0).Rows.Count > 0 Then

                    ' If several rows come back, the last non-deleted one wins.
                    For Each drLoc As DataRow In frmLoc.ReturnDataset.Tables(0).Rows
                        If drLoc.RowState <> DataRowState.Deleted Then
                            strLocCode = Common.GetString(drLoc(strINLoc))
                        End If
                    Next

                    If Trim(strLocCode) = String.Empty Then Exit Sub

                    ' The cell is written only when validation passes; otherwise
                    ' IsLocationCanStored has already shown its message.
                    If IsLocationCanStored(RowHandle, strLocCode) = False Then
                        Exit Sub
                    Else
                        gv.SetRowCellValue(RowHandle, strARProLoc, strLocCode)
                    End If
                End If
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Marks the rows matching the strLocBlank filter as deleted. Rows that were only added are
    ''' removed at once; others stay in a Deleted state until changes are accepted.
    ''' </summary>
    Protected Sub RemoveObsoleteReceiveRow(ByVal ds As DataSet)

        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim drSelected As DataRow() = ds.Tables(0).Select(strLocBlank)
            If Not drSelected Is Nothing AndAlso drSelected.Length > 0 Then
                For Each drd As DataRow In drSelected
                    If drd.RowState <> DataRowState.Deleted Then
                        drd.Delete()
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the grid rows that have an expiry date. For each grid row with a blank batch code, it
    ''' adds the proposed rows from ds with the same batch number and a positive location quantity,
    ''' then swaps the result in as the "SRD" table.
    ''' </summary>
    Protected Sub PopulateProposedLocIntoDateSet(ByVal ds As DataSet)
        If ds Is Nothing Then
            Exit Sub
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        Dim iCount As Integer
        Dim tmpNewRow As DataRow

        Dim dtBatchexceptBlank As New DataTable
        ' gc.DataSource must be a DataView; any other source makes TryCast return Nothing and this
        ' line throws.
        dtBatchexceptBlank = TryCast(gc.DataSource, DataView).Table.Clone()

        ' Iterates the view's underlying table in table order, ignoring any view filter or sort.
        For Each drBatch As DataRow In TryCast(gc.DataSource, DataView).Table.Rows
            If drBatch.RowState <> DataRowState.Deleted Then
                If Common.GetString(drBatch(strARBatchExpiryDate)) <> String.Empty Then
                    dtBatchexceptBlank.ImportRow(drBatch)
                End If
            End If
        Next


        iCount = 1
        Dim drSearchFr As DataRow()

        For idx As Integer = 0 To gv.RowCount - 1
            If gv.GetRowCellValue(idx, strARBatchCode).ToString.Trim = String.Empty Then
                ' Proposed rows are matched by the batch number held in this grid row, and only
                ' those with stock left at the location are taken.
                drSearchFr = ds.Tables(0).Select(strARBatch & "=" & gv.GetRowCellValue(idx, strARBatch).ToString & " and " & strARItemLocQty & ">0")
                If drSearchFr.Length > 0 Then
                    tmpNewRow = Nothing
                    For Each emptyObsrd As DataRow In drSearchFr
                        If emptyObsrd.RowState <> DataRowState.Deleted Then

                            tmpNewRow = dtBatchexceptBlank.NewRow
                            clsNewGoodsReceiving.ReturnCorrectRowForInsertIntoSalesReturn(tmpNewRow, emptyObsrd)

                            ' A converted row is skipped if a row with the same batch code and
                            ' formatted expiry date already exists, so repeated matches add it
                            ' only once.
                            Dim drCheckObsoleteExisted As DataRow() = dtBatchexceptBlank.Select(strARBatchCode & "='" + tmpNewRow(strARBatchCode).ToString() + "' AND " & strARBatchExpiryDate & "='" + AppGlobals.GetDate(tmpNewRow(strARBatchExpiryDate).ToString()) + "'")
                            If drCheckObsoleteExisted.Length = 0 Then
                                ' Each insert moves the next one a place down. For grid index 2,
                                ' the first insert goes to position 4 and the next to 5. A
                                ' position past the end appends the row, and the final display
                                ' order comes from the expiry-date sort set at the end.
                                dtBatchexceptBlank.Rows.InsertAt(tmpNewRow, idx + iCount + 1)
                                iCount += 1
                            End If
                        End If
                    Next

                End If
            End If
        Next


        ' The old "SRD" table is replaced only if it exists; otherwise the rebuilt rows are
        ' discarded.
        If m_dsSalesReturnDetail.Tables.Contains("SRD") Then
            m_dsSalesReturnDetail.Tables.Remove("SRD")
            m_dsSalesReturnDetail.Tables.Add(dtBatchexceptBlank.Copy)
        End If

        ' "SRND" is removed and re-added as a copy, so its rows carry over while it moves behind
        ' "SRD" in the Tables collection.
        If m_dsSalesReturnDetail.Tables.Contains("SRND") Then
            Dim dtND As DataTable = m_dsSalesReturnDetail.Tables("SRND")
            m_dsSalesReturnDetail.Tables.Remove("SRND")
            m_dsSalesReturnDetail.Tables.Add(dtND.Copy)
        End If

        ' Commits every row state, so the rebuilt rows count as unchanged and any deleted rows are
        ' dropped.
        m_dsSalesReturnDetail.AcceptChanges()
        ' Column formats for both grids are applied again after the tables are swapped.
        AddFormatToGridColumn()
        AddFormatToGridNonInventoryColumn()
        gv.Columns(strARBatchExpiryDate).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

    End Sub
    ''' <summary>
    ''' Wraps the single location code in a one-row "SEARCHLOC" table and checks it with
    ''' clsIN.ValidateLoc, using the row's item, UOM and delivered quantity. It returns False only
    ''' when the error table yields message rows, after showing them.
    ''' </summary>
    Protected Function IsLocationCanStored(ByVal RowHandle As Integer, ByVal LocationCode As String) As Boolean
        If gv.IsValidRowHandle(RowHandle) = False Then
            Return False
        End If

        Dim objIN As clsIN

        Dim drLoc As DataRow

        Dim SearchPara As New SearchParams
        SearchPara.CompanyID = AppGlobals.CurrentCompanyID
        ' One location and one serial number are required, matching the single pick from the
        ' dialog.
        SearchPara.LocationRequired = 1
        SearchPara.SerialNoRequired = 1
        SearchPara.ItemCode = Common.GetString(gv.GetRowCellValue(RowHandle, strARItemCode))
        SearchPara.ItemUOM = Common.GetString(gv.GetRowCellValue(RowHandle, strARUOM))
        SearchPara.StoreQty = Common.GetDouble(gv.GetRowCellValue(RowHandle, strARDelvQty))

        Dim sRes As New SearchResult
        Dim dsLoc As New DataTable("SEARCHLOC")
        dsLoc.Columns.Add("LOC_CODE")
        drLoc = dsLoc.NewRow
        drLoc("LOC_CODE") = LocationCode
        dsLoc.Rows.Add(drLoc)
        sRes.ReturnDataSet = New DataSet
        sRes.ReturnDataSet.Tables.Clear()
        sRes.ReturnDataSet.Tables.Add(dsLoc)

        objIN = New clsIN
        objIN.ValidateLoc(sRes, AppGlobals.WSConnection, SearchPara, True)

        If Not sRes Is Nothing Then
            ' The error table is expected to exist in ReturnDataSet after ValidateLoc; it is not
            ' checked for before use.
            If sRes.ReturnDataSet.Tables(clsIN._tbValidateLocErr).Rows.Count > 0 Then
                Dim drTmpSelected As DataRow() = sRes.ReturnDataSet.Tables(clsIN._tbValidateLocErr).Select(clsIN._tbValidateLocErrDESC)
                If drTmpSelected.Length > 0 Then
                    Dim strMessage As String = String.Empty
                    For Each tmpdr As DataRow In drTmpSelected
                        ' Builds one "description: location" line per error, joined with line
                        ' breaks.
                        If strMessage.Trim = String.Empty Then
                            strMessage = tmpdr(clsIN._tbValidateLocErrDESC).ToString + ": " + tmpdr(clsIN._tbValidateLocErrLoc).ToString
                        Else
                            strMessage += vbCrLf + tmpdr(clsIN._tbValidateLocErrDESC).ToString + ": " + tmpdr(clsIN._tbValidateLocErrLoc).ToString
                        End If
                    Next
                    If strMessage.Trim <> String.Empty Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, strMessage & My.Resources.Resources.Msg_IN_SEARCH_AGAIN, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK)
                        ' Resets the cursor before returning, so a wait cursor set by the caller
                        ' is cleared.
                        Cursor = Cursors.Default
                        Return False
                    End If
                End If
            End If
        End If
        objIN = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Reads the column exclude list and hides each listed gv column whose page name matches the
    ''' sales return form. It also removes the column from the customization form so users cannot
    ''' show it again; names with no matching column are skipped.
    ''' </summary>
    Private Sub HideExcludedColumns(ByRef view As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim ds As DataSet = Common.LookupCustomizeFieldByName(AppGlobals.WSConnection, CustomizeTable.OUT_L_EXCLUDELIST)
        For Each dr As DataRow In ds.Tables(0).Rows
            If dr(clsSO._tbCusFieldDrPageName).ToString = gcCustomizeFieldFormNameSalesReturn Then
                If Not gv.Columns(dr(clsSO._tbExcludeColName).ToString) Is Nothing Then
                    gv.Columns(dr(clsSO._tbExcludeColName).ToString).Visible = False
                    gv.Columns(dr(clsSO._tbExcludeColName).ToString).OptionsColumn.ShowInCustomizationForm = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The focused row's extra description is overwritten only when the editor was not cancelled.
    ''' </summary>
    Private Sub RepMoreDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            Dim objAddMoreDesc As New clsResultAddMoreDesc

            objAddMoreDesc.strPreviousDesc = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, strMoreDesc))
            objAddMoreDesc = clsAddMoreDesc.AddMoreDesc(objAddMoreDesc)

            If objAddMoreDesc.Canceled = False Then
                gv.SetRowCellValue(gv.FocusedRowHandle, strMoreDesc, objAddMoreDesc.strMoreDesc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the inventory grid handler, applied to the focused row of the non-inventory grid.
    ''' </summary>
    Private Sub RepNonMoreDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepNonMoreDesc.Click
        If gvNonInventory.IsValidRowHandle(gvNonInventory.FocusedRowHandle) Then
            Dim objAddMoreDesc As New clsResultAddMoreDesc

            objAddMoreDesc.strPreviousDesc = Common.GetString(gvNonInventory.GetRowCellValue(gvNonInventory.FocusedRowHandle, strMoreDesc))
            objAddMoreDesc = clsAddMoreDesc.AddMoreDesc(objAddMoreDesc)

            If objAddMoreDesc.Canceled = False Then
                gvNonInventory.SetRowCellValue(gvNonInventory.FocusedRowHandle, strMoreDesc, objAddMoreDesc.strMoreDesc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blank values and the base currency are skipped. For any other currency, it warns if no
    ''' conversion to the base currency is defined for today, but keeps the selection.
    ''' </summary>
    Private Sub glkCurrency_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles glkCurrency.EditValueChanged
        If glkCurrency.EditValue Is Nothing Then Exit Sub
        If Common.GetString(glkCurrency.EditValue).Trim = String.Empty Then Exit Sub
        If Common.GetString(glkCurrency.EditValue).Trim.Equals(AppGlobals.BaseCurrencyCode) Then Exit Sub

        Dim objCur As New clsCurrency(AppGlobals.WSConnection)
        If objCur.IsCurrencyDefined(glkCurrency.EditValue.ToString, AppGlobals.BaseCurrencyCode, AppGlobals.CurrentCompanyID, Today, Today) = False Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_Currency_Defined_Alert1 & Common.GetString(glkCurrency.EditValue) & My.Resources.Resources.Msg_Currency_Defined_Alert2 & AppGlobals.BaseCurrencyCode & My.Resources.Resources.Msg_Currency_Defined_Alert3, My.Resources.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Without privilege "G1505", the form stays in its current mode and shows a message.
    ''' </summary>
    Private Sub cmdEditDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditDoc.Click
        If AppGlobals.CurrentUser.IsPrivilegesCodeAllowed("G1505") = False Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_Edit_No_Right1, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        m_ScreenMode = ScreenMode.Edit
        EnableControl("Edit")
    End Sub

    ''' <summary>
    ''' Restores the left dock panel layout saved for this form, user and company.
    ''' </summary>
    Private Sub DockManager1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        AppGlobals.RestoreDockLayout(DockPanelLeft, Me.Name, AppGlobals.CurrentUser.UserID, AppGlobals.CurrentCompanyID)
    End Sub

End Class
