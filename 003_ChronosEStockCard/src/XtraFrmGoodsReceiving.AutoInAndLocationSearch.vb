' Checks the goods-receiving grid rows and proposes storage locations for them. AutoIN commits the
' pending edit, runs VerifyGoodsReceivingDetail, copies the grid rows to search into a local table
' and calls clsIN.SearchLocation once per row. AddSearchLocIntoPopulateDs gathers the returned
' locations into one dataset. AutoIN then runs RemoveObsoleteReceiveRow on
' m_dsGoodsReceivingDetail and rebuilds the grid's detail table from the gathered rows in
' PopulateProposedLocIntoDateSet. A dataset of already-stored records is shared by all the
' searches and grows as locations are taken, while the per-row location button runs SelectLoc
' instead.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns 0 when every row passes and -1 at the first failing row. Each row is checked in this
    ''' order: item code or description, quantity present, quantity positive, then UOM.
    ''' </summary>
    Protected Function VerifyGoodsReceivingDetail() As Integer

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Global presets for all methods
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim ReturnStatusCode As Integer = 0

        '' Check gv_IN datasource
        If gv.RowCount = 0 Then
            ' An empty grid fails here before any column error is set or cleared.
            XtraMessageBox.Show(Me.LookAndFeel, LBL_GRIDEMPTY, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK)
            Return (-1)
        End If

        Dim iCount As Integer = 0

        ' Rows are checked in grid order and the loop returns at the first failure, so at most one
        ' row is flagged per call.
        For iCount = 0 To gv.RowCount - 1
            ' The description check below runs only for rows whose item code is
            ' empty. A row with neither item code nor description fails at once.
            If gv.GetRowCellValue(iCount, ColItemCodePur).ToString = String.Empty Then
                If gv.GetRowCellValue(iCount, ColItemDescription).ToString = String.Empty Then
                    ' Focusing the row and column and switching to XtraTabPage1 puts the user on
                    ' the offending cell.
                    gv.FocusedRowHandle = iCount
                    gv.SelectRow(iCount)
                    gv.SetColumnError(gv.Columns(ColItemCodePur), My.Resources.Resources.msg_ENTER_ITEM_CODE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.FocusedColumn = gv.Columns(ColItemCodePur)
                    gv.Focus()
                    XtraTabControl1.SelectedTabPage = XtraTabPage1
                    Return (-1)
                End If
            End If
            ' Clearing the error on each passing row removes a flag left by an earlier failed
            ' call.
            gv.SetColumnError(gv.Columns(ColItemCodePur), Nothing)

                '' Verify quantity
                If gv.GetRowCellValue(iCount, ColQty).ToString = String.Empty Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = iCount
                    gv.SelectRow(iCount)
                    gv.SetColumnError(gv.Columns(ColQty), My.Resources.Resources.Msg_ENTER_REQUIRED_QTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.FocusedColumn = gv.Columns(ColQty)
                    gv.Focus()
                    XtraTabControl1.SelectedTabPage = XtraTabPage1
                    Return (-1)
                Else
                    gv.SetColumnError(gv.Columns(ColQty), Nothing)
                End If

                ' A value that is present but not positive fails here: for example 0 or -2 is
                ' rejected and 5 passes.
                If Common.GetDouble(gv.GetRowCellValue(iCount, ColQty)) <= 0.0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_PICK_ENTER_POSITIVE_VALUE, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = iCount
                    gv.SelectRow(iCount)
                    gv.SetColumnError(gv.Columns(ColQty), My.Resources.Resources.Msg_PICK_ENTER_POSITIVE_VALUE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.FocusedColumn = gv.Columns(ColQty)
                    gv.Focus()
                    XtraTabControl1.SelectedTabPage = XtraTabPage1
                    Return (-1)
                Else
                    gv.SetColumnError(gv.Columns(ColQty), Nothing)
                End If

                '' Verify Uom
                If gv.GetRowCellValue(iCount, ColItemUOM).ToString = String.Empty Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_UOM_NOT_FOUND, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = iCount
                    gv.SelectRow(iCount)
                    gv.SetColumnError(gv.Columns(ColItemUOM), My.Resources.Resources.Msg_UOM_NOT_FOUND, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.FocusedColumn = gv.Columns(ColItemUOM)
                    gv.Focus()
                    XtraTabControl1.SelectedTabPage = XtraTabPage1
                    Return (-1)
                Else
                    gv.SetColumnError(gv.Columns(ColItemUOM), Nothing)
                End If
        Next

        ' Reached only after every row passed, so the value returned here is always 0.
        Return (ReturnStatusCode)
    End Function

    ''' <summary>
    ''' DataRow.Delete marks unchanged or modified rows as Deleted and removes rows that were only
    ''' added. Rows marked Deleted stay in the table until AcceptChanges, which
    ''' PopulateProposedLocIntoDateSet calls.
    ''' </summary>
    Protected Sub RemoveObsoleteReceiveRow(ds As DataSet)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''' This method is meant to delete unwanted row(s) from the ds datatable(0)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''''''''''''''''''''''''''''''''
        ''' Bounds' checkings
        ''' Must never happen.
        If ds Is Nothing Then Exit Sub
        If ds.Tables.Count() <= 0 Then Exit Sub
        If ds.Tables(0).Rows.Count <= 0 Then Exit Sub

        '''''''''''''''''''''''''''''''''''''''''
        ''' Select all the rows to delete
        Dim arrdrObsolete() As DataRow

        Const sqlCondition As String = "not (GroupProduct+CAST(LocationID as nvarchar(20))+ItemCode+CAST(Minimum as nvarchar(50))+CAST(Maximum as nvarchar(50))+ItemUOM+ CAST(CompanyID as nvarchar(20))) "
        ' DataTable.Select evaluates this filter expression in memory against the rows of the
        ' first table, and the matches are the rows deleted below.
        arrdrObsolete = ds.Tables(0).Select(sqlCondition)
        ''''''''''''''''''''''''''''''''''''''''''
        ''' Bounds checkings
        If arrdrObsolete Is Nothing Then Exit Sub

        Dim drCorrect As DataRow
        For Each drCorrect In arrdrObsolete
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ''' If it has not been marked for deletion, 
            ''' DTGE[Deleted row information cannot be accessed through the row]
            ''' should be fired if direct manipulation is performed
            ''' So it is better to first check before calling the delete method
            If Not (drCorrect.RowState = DataRowState.Deleted) Then
                ' Deleting the same row twice would throw, hence the state check above.
                drCorrect.Delete()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the detail table: it keeps the grid's non-deleted rows that have a value, inserts
    ''' rows built from ds after the grid rows they belong to, and swaps the result into
    ''' m_dsGoodsReceivingDetail.
    ''' </summary>
    Protected Sub PopulateProposedLocIntoDateSet(ds As DataSet)
        '''''''''''''''
        ''' Bounds' checkings
        If ds Is Nothing Then Exit Sub
        If ds.Tables.Count() = 0 Then Exit Sub

        Dim iInserted As Integer
        Dim dtDetail As DataTable = New DataTable()
        ' Clone copies the schema only, so dtDetail starts empty with the grid table's columns,
        ' and the New DataTable made above is replaced.
        dtDetail = TryCast(gc.DataSource, DataView).Table.Clone()

        For Each drDetail As DataRow In TryCast(gc.DataSource, DataView).Table.Rows
            ' ImportRow keeps each kept row's values and row state.
            If drDetail.RowState <> DataRowState.Deleted AndAlso Common.GetString(drDetail("")) <> String.Empty Then
                dtDetail.ImportRow(drDetail)
            End If
        Next

        ' Trace: for grid row 0 with two matches, the first new row goes to position 0+1+1 = 2 and
        ' iInserted becomes 2, so the second goes to 3. InsertAt appends when the position is past
        ' the end.
        iInserted = 1
        Dim iRow As Integer = 0
        For iRow = 0 To gv.RowCount - 1
            If gv.GetRowCellValue(iRow, "").ToString().Trim() = String.Empty Then
                Dim arrdrFound() As DataRow
                arrdrFound = ds.Tables(0).Select("" & gv.GetRowCellValue(iRow, "").ToString() & "")
                If arrdrFound.Length > 0 Then
                    Dim drNew As DataRow = Nothing
                    For Each drFound As DataRow In arrdrFound
                        ' Matches that are deleted or detached are skipped.
                        If Not (drFound.RowState = DataRowState.Deleted Or drFound.RowState = DataRowState.Detached) Then
                            drNew = dtDetail.NewRow()
                            clsNewGoodsReceiving.ReturnCorrectRowForInsertIntoGoodsReceivingDetail(drNew, drFound)
                            Dim arrdrExisting() As DataRow
                            ' The new row is inserted only when no row already in dtDetail matches
                            ' a filter built from its own values, so repeated matches are not
                            ' added twice.
                            arrdrExisting = dtDetail.Select("" & drNew("").ToString() & "" & GlobalModule.EscapeFilterValue(drNew("").ToString()) & "")
                            If arrdrExisting.Length = 0 Then
                                dtDetail.Rows.InsertAt(drNew, iRow + iInserted + 1)
                                iInserted = iInserted + 1
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' Adding a copy leaves the dataset with its own table, separate from dtDetail.
        If m_dsGoodsReceivingDetail.Tables.Contains("") Then
            m_dsGoodsReceivingDetail.Tables.Remove("")
            m_dsGoodsReceivingDetail.Tables.Add(dtDetail.Copy())
        End If

        Dim dtOther As DataTable
        ' Removing and re-adding this table places it after the rebuilt detail table in the Tables
        ' collection.
        If m_dsGoodsReceivingDetail.Tables.Contains("") Then
            dtOther = m_dsGoodsReceivingDetail.Tables("")
            m_dsGoodsReceivingDetail.Tables.Remove("")
            m_dsGoodsReceivingDetail.Tables.Add(dtOther.Copy())
        End If

        ' AcceptChanges sets every row to Unchanged and discards rows marked Deleted, including
        ' those marked by RemoveObsoleteReceiveRow.
        m_dsGoodsReceivingDetail.AcceptChanges()
        AddFormatToGridColumn()
        AddFormatToGridNonInventoryColumn()
        gv.Columns("").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    Private Sub cmdAutoIN_Click(sender As Object, e As EventArgs) Handles cmdAutoIN.Click
        AutoIN()
    End Sub

    Protected Sub AutoIN()
        ' PostEditor commits the cell being edited so the checks below see its value.
        gv.PostEditor()

        If VerifyGoodsReceivingDetail() < 0 Then Exit Sub

        Dim objIN As clsIN
        Dim dsAlreadyStored As DataSet
        Dim SearchPara As SearchParams
        Dim SearchRes As SearchResult
        Dim dsPopulate As DataSet
        ' The search table has three text columns, one Double and three Integer columns, filled
        ' from each grid row to be searched.
        Dim dtSearch As DataTable = New DataTable()
        dtSearch.Columns.Add("", GetType(String))
        dtSearch.Columns.Add("", GetType(String))
        dtSearch.Columns.Add("", GetType(String))
        dtSearch.Columns.Add("", GetType(Double))
        dtSearch.Columns.Add("", GetType(Integer))
        dtSearch.Columns.Add("", GetType(Integer))
        dtSearch.Columns.Add("", GetType(Integer))

        Dim bMsgShown As Boolean
        Dim iRow As Integer = 0
        Dim drNew As DataRow
        For iRow = 0 To gv.RowCount - 1
            ' Only grid rows whose checked cell is empty become search rows.
            If gv.GetRowCellValue(iRow, "").ToString() = String.Empty Then
                drNew = dtSearch.NewRow()
                drNew("") = gv.GetRowCellValue(iRow, "").ToString()
                drNew("") = gv.GetRowCellValue(iRow, "").ToString()
                drNew("") = gv.GetRowCellValue(iRow, "").ToString()
                drNew("") = gv.GetRowCellValue(iRow, "").ToString()
                ' Each search row gets the constant 1 in two columns and the current CompanyID in
                ' the last.
                drNew("") = 1
                drNew("") = 1
                drNew("") = GlobalModule.CompanyID
                dtSearch.Rows.Add(drNew)
            End If
        Next

        SearchRes = Nothing
        dsPopulate = New DataSet()
        SearchPara = Nothing
        objIN = New clsIN()
        dsAlreadyStored = Nothing
        ' The same dsAlreadyStored is passed to every SearchLocation call and to
        ' AddSearchLocIntoPopulateDs, which appends each taken location, so later searches receive
        ' the records added for earlier rows.
        clsIN.ClsAlreadyStoredTable.FillTempStoreScheme(dsAlreadyStored)

        bMsgShown = False
        For Each drSearch As DataRow In dtSearch.Rows
            If drSearch.RowState <> DataRowState.Deleted Then
                SearchPara = New SearchParams()
                SearchRes = New SearchResult()
                ' The integer columns are read back as text and parsed with Integer.Parse.
                SearchPara.CompanyID = Integer.Parse(drSearch("").ToString())
                SearchPara.ItemCode = drSearch("").ToString()
                SearchPara.ItemUOM = drSearch("").ToString()
                SearchPara.LocationRequired = Integer.Parse(drSearch("").ToString())
                SearchPara.SerialNoRequired = Integer.Parse(drSearch("").ToString())
                SearchPara.StoreQty = Common.GetDouble(drSearch(""))

                objIN.SearchLocation(SearchPara, SearchRes, Nothing, GlobalModule.DbConnection, dsAlreadyStored)

                If SearchRes IsNot Nothing Then
                    ' A positive status adds the results. Otherwise only the first failure shows a
                    ' message; later failures are silent and the loop goes on.
                    If SearchRes.ReturnStatusCode > 0 Then
                        Me.AddSearchLocIntoPopulateDs(CInt(drSearch("").ToString()), SearchPara, SearchRes.ReturnDataSet, dsPopulate, dsAlreadyStored)
                    ElseIf Not bMsgShown Then
                        XtraMessageBox.Show(Me.LookAndFeel, SearchRes.ReturnStatusMsg, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bMsgShown = True
                    End If
                End If

                SearchPara = Nothing
                SearchRes = Nothing
            End If
        Next

        ' dsPopulate gains a table only when AddSearchLocIntoPopulateDs clones one. If no search
        ' succeeded it has no tables, this test is false, RemoveObsoleteReceiveRow still runs, and
        ' PopulateProposedLocIntoDateSet exits at once.
        If dsPopulate.Tables.Count > 0 AndAlso dsPopulate.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, "", My.Resources.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        RemoveObsoleteReceiveRow(m_dsGoodsReceivingDetail)
        PopulateProposedLocIntoDateSet(dsPopulate)
    End Sub

    ''' <summary>
    ''' Appends up to SearchPara.LocationRequired rows from _dsToAdd's first table to _dsToPopulate.
    ''' Each row is tagged with idx and the search's item code, UOM and quantity, and each taken
    ''' location is recorded in _AlreadyStored.
    ''' </summary>
    Protected Sub AddSearchLocIntoPopulateDs(idx As Integer, _
                                             ByVal SearchPara As SearchParams, _
                                             ByRef _dsToAdd As DataSet, _
                                             ByRef _dsToPopulate As DataSet, _
                                             ByVal _AlreadyStored As DataSet)
        '''''''''''''''
        ''' Bounds' checkings
        If _dsToAdd Is Nothing Then Exit Sub
        If _dsToAdd.Tables.Count() = 0 Then Exit Sub
        If _dsToAdd.Tables(0).Rows.Count() = 0 Then Exit Sub
        ' A caller passing Nothing gets a new dataset through the ByRef parameter.
        If _dsToPopulate Is Nothing Then
            _dsToPopulate = New DataSet()
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''' GR_Serial utility column
        ''' Step 1 add auxiliary column in columnheader
        ''' Note this relation :
        ''' _dsToAdd.Tables(0).Columns(IdxDAPIDLine) must be = _dsToPopulate.Tables(0).Columns(LinkIDSerial)
        _dsToAdd.Tables(0).Columns.Add(IdxDAPIDLine, GetType(Integer))
        ' The helper columns are added to the source table first, so the clone below carries them.
        _dsToAdd.Tables(0).Columns.Add(GR_NonInventory)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''' A big trick
        ''' Add these two following lines at the same time
        _dsToAdd.Tables(0).Columns.Add(GR_ExpiryDate)
        _dsToAdd.Tables(0).Columns.Add(GR_RequiredQty, GetType(Double))
        ' The schema is cloned only from the first non-empty result. Later results are imported
        ' into it, and ImportRow matches columns by name.
        If (_dsToPopulate.Tables.Count() = 0) Then
            _dsToPopulate = _dsToAdd.Clone()
        End If

        Dim iCount As Integer = 0
        For Each _drToInspect As DataRow In _dsToAdd.Tables(0).Rows
            If _drToInspect.RowState <> DataRowState.Deleted Then
                ''''''''''''''''''''''''''''''''''''''''''''''''
                '' This trick in obligated, or else 
                '' the order of indexes and insertion
                '' will be lost after updating some drToMove
                Dim drToMove As DataRow
                ' The new record takes the schema of _AlreadyStored's first table and is added
                ' before the row is imported.
                drToMove = _AlreadyStored.Tables(0).NewRow()
                drToMove(ColRecNo) = _drToInspect(ColRecNo)
                drToMove(GR_Coll_ItemCode) = SearchPara.ItemCode
                drToMove(GR_Coll_LocationID) = _drToInspect(GR_Coll_LocationID)
                _AlreadyStored.Tables(0).Rows.Add(drToMove)

                ' idx, passed in by the caller, is written into IdxDAPIDLine on every imported
                ' row.
                _drToInspect(IdxDAPIDLine) = idx
                _drToInspect(ColItemCodePur) = SearchPara.ItemCode
                '' Uom
                _drToInspect(ColItemUOM) = SearchPara.ItemUOM
                '' Store Quantity
                _drToInspect(GR_RequiredQty) = SearchPara.StoreQty

                ' ImportRow copies the row with the values just written into _dsToPopulate's first
                ' table.
                _dsToPopulate.Tables(0).ImportRow(_drToInspect)
                iCount = iCount + 1
            End If

            ' iCount starts at 0 and the check runs after each row, so LocationRequired rows are
            ' imported, with at least one. For example, LocationRequired = 3 imports three rows,
            ' and 1 or 0 imports one.
            If (iCount >= SearchPara.LocationRequired) Then Exit Sub
        Next

    End Sub

    ''' <summary>
    ''' Opens the location selection for the grid's focused row.
    ''' </summary>
    Private Sub RepcmdSearchLoc_Click(sender As Object, e As EventArgs) Handles RepcmdSearchLoc.Click
        SelectLoc(gv.FocusedRowHandle)
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' Performs the checks of Item code, UOM, etc.. before calling
    ''' the manual search location.
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Function IsCheckPrequisitionOK(ByVal RowHandle As Integer) As Integer

        ' Returns 0 or -1 and shows no message, so a failed check is silent to the user.
        Dim ReturnStatusCode As Integer = 0

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Check ItemCode
        If (Common.GetString(gv.GetRowCellValue(RowHandle, ColItemCodePur))) = String.Empty Then
            Return (-1)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Check Uom
        If (Common.GetString(gv.GetRowCellValue(RowHandle, ColItemUOM))) = String.Empty Then
            Return (-1)
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Check Item Description
        If (Common.GetString(gv.GetRowCellValue(RowHandle, ColItemDescription))) = String.Empty Then
            Return (-1)
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Check Quantity
        If (Common.GetDouble(gv.GetRowCellValue(RowHandle, ColQty))) < 0 Then
            ' Only negative quantities fail here, so 0 passes, unlike in
            ' VerifyGoodsReceivingDetail.
            Return (-1)
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' OK Steady
        Return (ReturnStatusCode)
    End Function

    ''' <summary>
    ''' CallManualSelectLocation runs only when the row's prerequisites pass; otherwise nothing
    ''' happens.
    ''' </summary>
    Protected Sub SelectLoc(Rowhandle As Integer)
        If IsCheckPrequisitionOK(Rowhandle) < 0 Then Exit Sub
        CallManualSelectLocation(Rowhandle)
    End Sub

End Class
