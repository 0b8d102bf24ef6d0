' Lets the user find stock labels and reprint them in one of two modes, chosen by the rdPrint
' value "Location" or "Item". The filter boxes and multi-select buttons store codes or SQL
' fragments in the form's string fields when they validate or return. Search reads those fields
' and either calls the shared stock search (Location mode, optionally merged with zero-quantity
' stock) or queries vw_FIFOINV directly (Item mode). It then binds a copy of the result to
' gvStockInfo, where only the Select column can be ticked. Print turns each ticked row into a
' name/value set and sends it to the label printing engine under an operation named for the mode.
' The grid and screen layouts are kept per user and company: saved on closing, restored on load
' and after each Location-mode result.
Imports System.Data.SqlClient
Partial Public Class XtraFrmLabelReprint
  ''' <summary>
  ''' Holds either one typed location code or several codes joined as A','B (see cmdMultiLoc_Click);
  ''' both search paths read it.
  ''' </summary>
  Dim strLocationFilter As String = String.Empty
  ''' <summary>
  ''' Holds either the escaped typed item code or the where clause returned by the item search
  ''' window; only the Location-mode search uses it.
  ''' </summary>
  Dim strItemFilter As String = String.Empty
  Dim strSerialNoFilter As String = String.Empty
  ''' <summary>
  ''' Seeds the combined batch, lot and packing condition that SearchStockInfoForLocation builds in
  ''' a local copy; this field itself only gets cleared.
  ''' </summary>
  Dim strStockFilter As String = String.Empty
  ''' <summary>
  ''' Each of these three holds a ready SQL fragment such as " BatchNo Like '%x'" or is empty, set
  ''' by the matching text box's Validated handler.
  ''' </summary>
  Dim strBatchNoFilter As String = String.Empty
  Dim strLotNoFilter As String = String.Empty
  Dim strPackingFilter As String = String.Empty
  ''' <summary>
  ''' Copy of the current result table; the grid is bound to a view over this copy, so the Select
  ''' ticks live here rather than in the search's own DataSet.
  ''' </summary>
  Dim ds_ExportDataToExcel As New DataSet
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub
  ''' <summary>
  ''' Saves under the same keys that Load and AddFormatToStockInfo restore, so column order, widths
  ''' and panel layout carry over to the next opening.
  ''' </summary>
  Private Sub XtraFrmLabelReprint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    '--------- for SaveLayout ----------------
    SaveLayout(gvStockInfo, "XtraFrmLabelReprint|gvStockInfo", CurrentUser.UserID, CompanyID)
    SaveLayout(lycMain, "XtraFrmLabelReprint|lycMain", CurrentUser.UserID, CompanyID)
  End Sub
  ''' <summary>
  ''' Order matters here: the skin is applied first, then the saved layout is restored, then the
  ''' lookups are filled, and last the check editor is registered for the result grids.
  ''' </summary>
  Private Sub XtraFrmLabelReprint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    '--------------------------------
    '----- apply default skin -----
    '--------------------------------
    Common.ApplyDefaultSkin(Me)
    Common.setActiveBackColor(Me)

    Common.ApplyDefaultSkinGridView(gvStockInfo, gcStockInfo, False, False)
    '---- for restoreLayout------
    restoreLayout(gvStockInfo, "XtraFrmLabelReprint|gvStockInfo", CurrentUser.UserID, CompanyID)
    restoreLayout(lycMain, "XtraFrmLabelReprint|lycMain", CurrentUser.UserID, CompanyID)

    ' Fills the location, serial number and item lookups from the database before the user can
    ' pick values.
    IncludeEmptyStockRow()

    ' Registered under the name "chkHeader" so both grid formatters can fetch it by that name and
    ' attach it to the Select column.
    Dim cb As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    cb.Name = "chkHeader"

    gcStockInfo.RepositoryItems.Add(cb)
  End Sub
  ''' <summary>
  ''' Loads the three lookup editors' lists; nothing here touches stock rows, despite the method's
  ''' name.
  ''' </summary>
  Private Sub IncludeEmptyStockRow()
    '----------------------------------------
    '------- replace lookup ------
    '-------------------------------
    ResourceCommon.PopulateLocationLookup(objDBSetting, glkLocation)
    ResourceCommon.PopulateSerialNoLookup(objDBSetting, CompanyID, Me.glkSerial)
    PopulateItemLookup(objDBSetting, 1, CompanyID, Me.glkItem, ItemType.All)
    '--------------------------------------
  End Sub

  ''' <summary>
  ''' Runs the search for the chosen mode and refreshes the grid, then ticks every row through
  ''' chkcheckall.
  ''' </summary>
  Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

    ' Without a chosen mode neither search nor formatter would know which path to take, so the
    ' search stops here.
    If Common.GetString(rdPrint.EditValue).Trim = String.Empty Then
      DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Please Select Print Option", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Exit Sub
    End If

    ' Any value other than the two modes falls through, and the grid stays as it was.
    Select Case Common.GetString(rdPrint.EditValue).Trim
      Case "Location"
        SearchStockInfoForLocation()
      Case "Item"
        SearchStockInfoForItem()
    End Select
    ' Setting Checked only raises CheckedChanged when the value actually changes; if the box was
    ' already ticked, the new rows keep the Select values the search returned.
    chkcheckall.Checked = True
  End Sub
  ''' <summary>
  ''' Item-mode search: queries vw_FIFOINV with the location filter bound as SQL parameters, then
  ''' shows the rows or empties the grid.
  ''' </summary>
  Private Sub SearchStockInfoForItem()
    Dim ds As New DataSet

    Try
      Dim daOUTResultsList As New SqlDataAdapter
      Dim sadaOUTResultList As New SqlCommand

      objDBSetting.OpenDB()
      sadaOUTResultList.Connection = objDBSetting.DBConnection
      ' The WHERE clause is appended below, so this base text must end ready to take it.
      sadaOUTResultList.CommandText = "SELECT * FROM vw_FIFOINV "
      daOUTResultsList.SelectCommand = sadaOUTResultList

      If strLocationFilter.Trim <> String.Empty Then
        ' The parameter values come from strLocationFilter, the one box this mode leaves open: the
        ' stock at those locations, one parameter per code (the multi-select joins them as A','B).
        ' When that is empty, the query matches only rows whose ItemCode is NULL.
        Dim arrLocation() As String = strLocationFilter.Split(New String() {"','"}, StringSplitOptions.None)
        For i As Integer = 0 To arrLocation.Length - 1
          ' Undoes doubled quotes so the parameter carries the code as typed; for example O''B is
          ' sent as O'B.
          sadaOUTResultList.Parameters.AddWithValue("@ItemCode" & i, arrLocation(i).Replace("''", "'"))
          arrLocation(i) = "@ItemCode" & i
        Next
        ' Worked case: strLocationFilter A','B splits into two codes, adding @ItemCode0 and
        ' @ItemCode1, giving WHERE (Location IN (@ItemCode0, @ItemCode1)).
        sadaOUTResultList.CommandText &= " WHERE (Location IN (" & String.Join(", ", arrLocation) & "))"
      Else
        sadaOUTResultList.CommandText &= " WHERE (ItemCode is NULL)"
      End If

      ' With this adapter the filled result is always Tables(0), which the row check and
      ' PopulateSearchResult rely on.
      daOUTResultsList.Fill(ds)

      If ds.Tables(0).Rows.Count > 0 Then
        '-------------------------------------------
        '---- Populate and Format Grid  ----
        '-----------------------------------------
        PopulateSearchResult(ds)
      Else
        '----- Empty Grid -------
        ClearSearchGrid()
      End If

      ' Exit Sub inside Try still runs Finally, so CloseDB runs on every path. After a
      ' SqlException the grid is cleared and the error message is shown.
      Exit Sub
    Catch ex As SqlException
      ' On a database error the grid is emptied, so an old result is never left showing beside the
      ' error.
      ClearSearchGrid()
      DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    Finally
      objDBSetting.CloseDB()
    End Try
  End Sub
  ''' <summary>
  ''' Location-mode search: builds a SearchOUTParams from the stored filters, calls the shared stock
  ''' search, optionally merges in zero-quantity labels, and then shows or clears the grid.
  ''' </summary>
  Private Sub SearchStockInfoForLocation()
    Dim SearchOUTResult As SearchOUTResult
    Dim DataResultFound As Boolean
    ' Local copies let the stock condition be assembled below without changing the form's fields
    ' between searches.
    Dim sLocationFilter As String = strLocationFilter
    Dim sItemFilter As String = strItemFilter
    Dim sSerialNoFilter As String = strSerialNoFilter
    Dim sStockFilter As String = strStockFilter
    '----------------------------------------
    '----- Search Criteria ------------
    '----------------------------------------
    Dim p As New SearchOUTParams
    '-----------------------
    '---- Add company ID
    '-----------------------
    p.m_CompanyID = CompanyID

    '--- Batch No filter
    If strBatchNoFilter.Trim <> String.Empty Then sStockFilter = strBatchNoFilter
    '--------- Add ( AND ) symbol to the Stock filter . If needed . --------
    If Not sStockFilter.Trim = String.Empty AndAlso _
        Not strLotNoFilter.Trim = String.Empty Then
      ' Worked case: batch "B1", lot "L2", packing empty gives " BatchNo Like '%B1' AND  LotNo
      ' Like '%L2'"; an " AND " is inserted only when both the text so far and the next fragment
      ' are non-empty.
      sStockFilter &= " AND "
    End If
    ' A non-empty batch filter replaces whatever strStockFilter held, because it is assigned
    ' rather than appended.
    If Not strLotNoFilter.Trim = String.Empty Then sStockFilter &= strLotNoFilter
    If Not sStockFilter.Trim = String.Empty AndAlso _
        Not strPackingFilter.Trim = String.Empty Then
      sStockFilter &= " AND "
    End If
    If Not strPackingFilter.Trim = String.Empty Then sStockFilter &= strPackingFilter
    '---------------------------------------------------------------------------------------
    '--- add Location filter
    If Not sLocationFilter.Trim = String.Empty Then
      ' Each filter is set on the params only when non-empty; otherwise SearchOUTParams keeps its
      ' own default for that member.
      p.m_StrLocationFilter = sLocationFilter
    End If
    '---- Item Code -------------
    If Not sItemFilter.Trim = String.Empty Then
      p.m_StrItemCodeFilter = sItemFilter
    End If
    '--- Add SerialNo filter ---------
    If Not sSerialNoFilter.Trim = String.Empty Then
      p.m_SerialNoFilter = sSerialNoFilter
    End If
    '------- Add Stock Filter -----
    If Not sStockFilter.Trim = String.Empty Then
      p.m_StrStockFilter = sStockFilter
    End If

    '--------------------------
    '----- Search all Item ---
    '-----------------------

    p.GetAllStockInfo = ReturnStockResultList.ForLabelReprint
    '---------------------------------------------------
    '----- call Search function ----------
    '---------------------------------------------------
    SearchOUTResult = clsOUT.SearchStockCommon(p, objDBSetting)
    '-------------------------------------------------------
    '--------- Decide what to do with the search result          
    '--------------------------------------------------------
    DataResultFound = False
    ' Status codes -3 and 0 both count as a result to show; -1 and -2 show the search's own
    ' message; any other code leaves DataResultFound False, so the grid is cleared.
    Select Case SearchOUTResult.m_ReturnStatusCode
      Case -3, 0
        DataResultFound = True
        If chkIncludeEmptyStock.Checked = True Then
          ' The same params object is reused, so the second search keeps every filter from the
          ' first and only switches to the empty-stock list with zero quantities included.
          p.GetAllStockInfo = ReturnStockResultList.ForLabelReprintEmptyStock
          p.IncludeZeroQtyStock = True

          ' Only status 0 from this second search merges rows; any other status is ignored, and
          ' the first result is shown on its own.
          Dim emptyStockSearchResult As SearchOUTResult = clsOUT.SearchStockCommon(p, objDBSetting)
          Select Case emptyStockSearchResult.m_ReturnStatusCode
            Case 0
              If emptyStockSearchResult.m_ReturnDataSet.Tables(0).Rows.Count > 0 Then

                For Each rowNoStock As DataRow In emptyStockSearchResult.m_ReturnDataSet.Tables(0).Rows
                  'Check duplicate record for empty stock time and the stock with movement
                  Dim rows() As DataRow = SearchOUTResult.m_ReturnDataSet.Tables(0).Select("LabelCode = '" + rowNoStock("LabelCode").ToString().Replace("'", "''") + "'")
                  If rows.Length = 0 Then
                    ' A zero-stock row is added only when its LabelCode is not already in the
                    ' first result, so a label never appears twice.
                    SearchOUTResult.m_ReturnDataSet.Tables(0).ImportRow(rowNoStock)
                  End If

                Next
              End If

          End Select

        End If
      Case -1
        '---- Invalid filter
        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, SearchOUTResult.m_ReturnStatusMsg, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Case -2
        '---- Invalid filter
        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, SearchOUTResult.m_ReturnStatusMsg, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Select

    ' The grid is bound only after both searches, so the merged rows are shown together.
    If DataResultFound = True Then
      '-------------------------------------------
      '---- Populate and Format Grid  ----
      '-----------------------------------------
      PopulateSearchResult(SearchOUTResult.m_ReturnDataSet)

    Else
      '----- Empty Grid -------
      ClearSearchGrid()

    End If


  End Sub
  ''' <summary>
  ''' Unbinding leaves the grid empty but keeps ds_ExportDataToExcel as it was.
  ''' </summary>
  Protected Sub ClearSearchGrid()
    gcStockInfo.DataSource = Nothing
  End Sub
  ''' <summary>
  ''' Copies the first table of a non-empty result into ds_ExportDataToExcel and formats the grid
  ''' for the current mode.
  ''' </summary>
  Protected Sub PopulateSearchResult(ByVal ds As DataSet)

    ' A null, tableless or empty result returns here without touching the grid or the kept copy.
    If ds Is Nothing Then Exit Sub
    If ds.Tables.Count = 0 Then Exit Sub
    If ds.Tables(0).Rows.Count = 0 Then Exit Sub
    ' Clearing before adding keeps the kept DataSet to exactly one table, which both formatters
    ' read as Tables(0).
    ds_ExportDataToExcel.Tables.Clear()
    ds_ExportDataToExcel.Tables.Add(ds.Tables(0).Copy)
    ds_ExportDataToExcel.AcceptChanges()
    ' Location mode uses AddFormatToStockInfo and Item mode uses AddFormatToLocationInfo; the mode
    ' is read again here, so changing rdPrint between search and display switches the formatter.
    Select Case Common.GetString(rdPrint.EditValue).Trim
      Case "Location"
        '-----------------------------------
        '----- Add Format to Grid ---
        '-----------------------------------
        AddFormatToStockInfo()

      Case "Item"
        '-----------------------------------
        '----- Add Format to Grid ---
        '-----------------------------------
        AddFormatToLocationInfo()

    End Select

  End Sub

  ''' <summary>
  ''' Item-mode grid setup: rebinds the grid to the kept table, puts the Select check box first with
  ''' an auto-filter row, makes only Select editable and sets every caption.
  ''' </summary>
  Protected Sub AddFormatToLocationInfo()
    If ds_ExportDataToExcel Is Nothing = False Then
      Dim dvStockInfo As DataView
      Dim dvmgrStockInfo As DataViewManager
      '-----------------------
      '----- Clear Grid ------
      '-----------------------
      gvStockInfo.Columns.Clear()
      '-----------------------
      '----- Re-Add Grid -----
      '-----------------------
      dvmgrStockInfo = New DataViewManager(ds_ExportDataToExcel)
      ' Clearing the columns first lets the view build a fresh column set from this table when it
      ' is bound.
      dvStockInfo = dvmgrStockInfo.CreateDataView(ds_ExportDataToExcel.Tables(0))
      gcStockInfo.DataSource = dvStockInfo

      ' Needs a Select column in the result and the "chkHeader" editor registered in Load.
      gvStockInfo.Columns.Item("Select").ColumnEdit = gcStockInfo.RepositoryItems("chkHeader")
      gvStockInfo.Columns.Item("Select").VisibleIndex = 0

      gvStockInfo.OptionsView.ShowAutoFilterRow = True


      Dim gc As DevExpress.XtraGrid.Columns.GridColumn
      ' Every column is first made editable and then locked again unless it is Select, so the
      ' check box is the only thing the user can change.
      For Each gc In gvStockInfo.Columns
        gc.OptionsColumn.AllowEdit = True
        If gc.FieldName <> "Select" Then gc.OptionsColumn.AllowEdit = False
        ' Example: a field named Batch_No with no matching string in the resources gets the
        ' caption "Batch No".
        gc.Caption = utp_DescLanguage(gc.FieldName)
      Next
    End If
  End Sub

  ''' <summary>
  ''' Location-mode grid setup: like AddFormatToLocationInfo, but it also applies lookup-setting
  ''' labels, hides extra columns and restores the saved layout.
  ''' </summary>
  Protected Sub AddFormatToStockInfo()
    If ds_ExportDataToExcel Is Nothing = False Then
      Dim dvStockInfo As DataView
      Dim dvmgrStockInfo As DataViewManager
      '-----------------------
      '----- Clear Grid ------
      '-----------------------
      gvStockInfo.Columns.Clear()
      '-----------------------
      '----- Re-Add Grid -----
      '-----------------------
      dvmgrStockInfo = New DataViewManager(ds_ExportDataToExcel)
      dvStockInfo = dvmgrStockInfo.CreateDataView(ds_ExportDataToExcel.Tables(0))
      gcStockInfo.DataSource = dvStockInfo
      ' These labels are overwritten by the caption loop at the end of this method, which sets
      ' every column's caption again.
      Common.ReplaceGridColumnNameWithLookupSettingLabel(objDBSetting, Me.gvStockInfo, CompanyID, Nothing, False, Common.LabelSettingSet.Both)
      ' Hides every column from index 10 on; for a 14-column result, indices 10 to 13 are hidden.
      ' The layout restored below can show them again.
      For i As Integer = 10 To gvStockInfo.Columns.Count - 1
        gvStockInfo.Columns(i).Visible = False
      Next


      ' Restoring after the rebuild reapplies the user's saved order and widths to the new
      ' columns.
      restoreLayout(gvStockInfo, "XtraFrmLabelReprint|gvStockInfo", CurrentUser.UserID, CompanyID)
      ' Set after the restore so the Select check box stays first whatever the saved layout says.
      gvStockInfo.Columns.Item("Select").ColumnEdit = gcStockInfo.RepositoryItems("chkHeader")
      gvStockInfo.Columns.Item("Select").VisibleIndex = 0

      gvStockInfo.OptionsView.ShowAutoFilterRow = True

      Dim gc As DevExpress.XtraGrid.Columns.GridColumn
      For Each gc In gvStockInfo.Columns
        gc.OptionsColumn.AllowEdit = True
        If gc.FieldName <> "Select" Then gc.OptionsColumn.AllowEdit = False
        gc.Caption = utp_DescLanguage(gc.FieldName)
      Next
    End If
  End Sub

  ''' <summary>
  ''' Opens the item search window seeded with the typed item code and, when codes come back,
  ''' replaces the item filter with the returned where clause.
  ''' </summary>
  Private Sub cmdMultiItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultiItem.Click
    '-----------------------------------
    '------ Return item result set ----
    '-----------------------------------
    Dim strSearchText As String = String.Empty


    '-----------------------------------------------
    '----- the text entered in Item Code box  -----
    '-----------------------------------------------
    If glkItem.EditValue Is Nothing = False AndAlso _
        glkItem.EditValue.ToString <> String.Empty Then

      strSearchText = glkItem.EditValue.ToString
    End If


    Dim SearchItemResult As SearchItemResult
    ' Any typed code is passed only as the starting search text; the filter comes solely from what
    ' the window returns.
    SearchItemResult = XtraFrmSearchItem.SearchItemResults(strSearchText, True, ItemType.Inventory)
    If SearchItemResult.bStatus = True AndAlso _
        SearchItemResult.arrItemCode.Count > 0 Then
      ' With EditValue set to Nothing, glkItem_Validated exits early, so it leaves the multi-item
      ' filter set below in place.
      glkItem.EditValue = Nothing
      '-----------------------------------------------------------------
      '----- Pop up the format for returned Item Record after search  ----
      '-----------------------------------------------------------------
      glkItem.Properties.NullText = SearchItemResult.strItemDisplay
      '-------------------------------
      '--- Item filter
      '------------------------------------
      strItemFilter = String.Empty
      ' Cancelling the window or returning no codes leaves the previous item filter untouched.
      strItemFilter = SearchItemResult.strWhereClause

    Else
      '----- Do Nothing -------
    End If

  End Sub

  ''' <summary>
  ''' Lets the user pick several serial numbers from the common search and stores the returned where
  ''' clause as the serial number filter.
  ''' </summary>
  Private Sub cmdMultiSerialNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultiSerialNo.Click
    Dim SearchSelection As SearchRecordResult
    SearchSelection = XtraFrmCommonSearch.SearchRecordResults(LookupSerialNoIN.SearchTable, LookupSerialNoIN.SearchReturnField, True)
    ' A successful return with no codes still replaces the filter with strWhereClause, while the
    ' box text stays as it was.
    If SearchSelection.bStatus = True Then
      If SearchSelection.arrCode.Count = 1 Then

        '----------------------------------------------------------------------------------------------
        '----- If only one serial no , Produce the following  "CP100.00" ---
        '---------------------------------------------------------------------------------------------
        glkSerial.EditValue = Nothing
        glkSerial.Properties.NullText = SearchSelection.arrCode.Item(0).ToString
      ElseIf SearchSelection.arrCode.Count > 1 Then

        '----------------------------------------------------------------------------------------------
        '----- If MORE THAN one serial no , Produce the following  "ADM....." ---
        '---------------------------------------------------------------------------------------------
        glkSerial.EditValue = Nothing
        ' Only the first code is shown, followed by " , ...", to signal that more were picked.
        glkSerial.Properties.NullText = SearchSelection.arrCode.Item(0).ToString + " , ..."
      End If
      '-------------------------------
      '--- Set the Serial No filter
      '-----------------------------------
      strSerialNoFilter = SearchSelection.strWhereClause
    End If
  End Sub

  ''' <summary>
  ''' Turns a typed item code into the item filter. A Nothing value returns early, which keeps a
  ''' filter set by the multi-select button.
  ''' </summary>
  Private Sub glkItem_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkItem.Validated
    If glkItem.EditValue Is Nothing Then Exit Sub
    If glkItem.EditValue.ToString.Trim = String.Empty Then strItemFilter = String.Empty
    If glkItem.EditValue.ToString.Trim <> String.Empty Then
      strItemFilter = String.Empty
      ' The empty strings on either side add nothing, so the filter is exactly the escaped code.
      strItemFilter = "" + EscapeSQL(glkItem.EditValue.ToString) + ""
    End If
  End Sub

  ''' <summary>
  ''' Same pattern as glkItem_Validated, for the location filter that both search modes read.
  ''' </summary>
  Private Sub glkLocation_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkLocation.Validated
    If glkLocation.EditValue Is Nothing Then Exit Sub
    If glkLocation.EditValue.ToString.Trim = String.Empty Then strLocationFilter = String.Empty
    If glkLocation.EditValue.ToString.Trim <> String.Empty Then
      strLocationFilter = String.Empty
      strLocationFilter = "" + EscapeSQL(glkLocation.EditValue.ToString) + ""
    End If
  End Sub

  ''' <summary>
  ''' Same pattern as glkItem_Validated, for the serial number filter.
  ''' </summary>
  Private Sub glkSerial_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkSerial.Validated
    If glkSerial.EditValue Is Nothing Then Exit Sub
    If glkSerial.EditValue.ToString.Trim = String.Empty Then strSerialNoFilter = String.Empty
    If glkSerial.EditValue.ToString.Trim <> String.Empty Then
      strSerialNoFilter = String.Empty
      strSerialNoFilter = "" + EscapeSQL(glkSerial.EditValue.ToString) + ""
    End If
  End Sub

  ''' <summary>
  ''' Opens the location picker and stores the picked codes in the form that SearchStockInfoForItem
  ''' splits on ','.
  ''' </summary>
  Private Sub cmdMultiLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMultiLoc.Click
    '------------------------------------------
    '-----  list of location codes ----
    '------------------------------------------
    Dim frmSearchLocation As New XtraFrmSearchLocation
    frmSearchLocation.MaximumAllowSelect = -1
    frmSearchLocation.StartPosition = FormStartPosition.CenterScreen

    ' Asks the picker for a list, which is what SelectedLocationList is read as below.
    frmSearchLocation.DataReturnType = XtraFrmSearchLocation.ReturnType.ArrayList
    frmSearchLocation.ShowDialog()
    ' On cancel, the previous location filter and box text are kept.
    If frmSearchLocation.Canceled = False Then
      '----------------------------------------------------
      '----- Populate Location Grid with Returned data----
      '----------------------------------------------------
      If frmSearchLocation.SelectedLocationList.Count = 1 Then
        '----------------------------------------------------------------------------------------------
        '----- If only one location , Produce the following  "z-00-b2-01" ---
        '---------------------------------------------------------------------------------------------
        glkLocation.EditValue = Nothing
        glkLocation.Properties.NullText = frmSearchLocation.SelectedLocationList.Item(0).ToString
      ElseIf frmSearchLocation.SelectedLocationList.Count > 1 Then
        '----------------------------------------------------------------------------------------------
        '----- If MORE THAN one location , Produce the following  "z-00-b2-01 , ..." ---
        '---------------------------------------------------------------------------------------------
        glkLocation.EditValue = Nothing
        glkLocation.Properties.NullText = frmSearchLocation.SelectedLocationList.Item(0).ToString + " , ..."
      End If

      '-------------------------------
      '--- Set the Location filter: the codes come quoted ('A','B'); without the outer quotes they
      '--- read as one typed code does (A','B), inside the searches' IN ('...')
      '-----------------------------------
      strLocationFilter = frmSearchLocation.strLocationCode
      ' Worked case: 'A','B' (length 7) becomes Substring(1, 5), which is A','B.
      If strLocationFilter <> String.Empty Then strLocationFilter = strLocationFilter.Substring(1, strLocationFilter.Length - 2)
    End If

  End Sub

  ''' <summary>
  ''' Closing goes through the main form's tab control, so the tab is removed the same way as with
  ''' its close button.
  ''' </summary>
  Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    MainForm.XtraTabControlMain_CloseButtonClick(sender, e)
  End Sub

  ''' <summary>
  ''' Despite its name, the result includes the time, because UserDateTimeFormat appends " HH:mm:ss"
  ''' to the date format.
  ''' </summary>
  Public Function ConvertDateTimeToDateString(ByVal dtdate As System.DateTime) As String
    Dim formattedDateTime As String = dtdate.ToString(UserDateTimeFormat)
    Return formattedDateTime
  End Function

  ''' <summary>
  ''' Builds one print request per ticked row, then sends them one by one, stopping at the first
  ''' failure status.
  ''' </summary>
  Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click


    Dim Printevent As String = String.Empty

    ' The operation name tells the printing engine which label set to use: LOCATIONREPRINT for
    ' Location mode, ITEMREPRINT for Item mode.
    Select Case Common.GetString(rdPrint.EditValue).Trim
      Case "Location"
        Printevent = "LOCATIONREPRINT"
      Case "Item"
        Printevent = "ITEMREPRINT"
      Case Else
        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Please select the required print option", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
    End Select
    Dim arrPrintInfo As ArrayList = New ArrayList
    Dim colValue As Collections.Specialized.NameValueCollection = Nothing
    '----- Loop for every row in Excel Grid, 
    For r As Integer = 0 To gvStockInfo.RowCount - 1

      ' Only rows with Select ticked are printed; row indexes follow the view, so rows hidden by
      ' the auto-filter row are not visited.
      If CType(gvStockInfo.GetRowCellValue(r, "Select"), Boolean) = True Then
        colValue = New Collections.Specialized.NameValueCollection

        '----- Loop for every colun in Excel Grid ,
        For Each colCurrent As DevExpress.XtraGrid.Columns.GridColumn In gvStockInfo.Columns
          '---------------------------------
          '--- determine the date value
          '---------------------------------
          If colCurrent.FieldName = "LabelCode" Then
            ' The label code is passed unchanged under the key LABELCODE.
            colValue.Set("LABELCODE", gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)
          ElseIf colCurrent.FieldName = "Location" Then
            ' Location, item code, batch and lot values that parse as dates are rewritten with
            ' UserDateTimeFormat; all other values pass as their text.
            If IsDate(gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString) = True Then
              colValue.Set("LOCATION", ConvertDateTimeToDateString(CDate(gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)))

            Else
              colValue.Set("LOCATION", gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)

            End If

          ElseIf colCurrent.FieldName = "ItemCode" Then
            If IsDate(gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString) = True Then
              colValue.Set("ITEMCODE", ConvertDateTimeToDateString(CDate(gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)))

            Else
              colValue.Set("ITEMCODE", gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)

            End If
          ElseIf colCurrent.FieldName = "BatchNo" Then
            If IsDate(gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString) = True Then
              colValue.Set("BATCHNO", ConvertDateTimeToDateString(CDate(gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)))

            Else
              colValue.Set("BATCHNO", gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)

            End If
          ElseIf colCurrent.FieldName = "LotNo" Then
            If IsDate(gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString) = True Then
              colValue.Set("LOTNO", ConvertDateTimeToDateString(CDate(gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)))

            Else
              colValue.Set("LOTNO", gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)

            End If
          Else
            ' Every other column, including hidden ones and Select itself, is passed under its
            ' upper-cased field name; for example Qty becomes QTY.
            colValue.Set(colCurrent.FieldName.ToUpper.Trim, gvStockInfo.GetRowCellValue(r, colCurrent.FieldName).ToString)
          End If
        Next  ' colCurrent
        '--------------------------------------
        '----- valid header & line record ----
        '--------------------------------------
        Dim obj_PrintLabel As New clsPrintLabelInfo
        Dim objPrintingEngine As New clsLabelPrintingEngine

        ' Each request carries the company, the operation name and the row's values, and is sent
        ' as a real print rather than a preview.
        obj_PrintLabel.intCompanyID = CompanyID
        obj_PrintLabel.strOperation = Printevent
        obj_PrintLabel.PreviewOnly = False
        obj_PrintLabel.PrintValue = colValue
        arrPrintInfo.Add(obj_PrintLabel)
      End If
    Next r   ' next row record

    '-------------------------------------------
    '----- print the transaction label -----
    '------------------------------------------
    If arrPrintInfo.Count > 0 Then

      ' Requests go to the engine one at a time, with the connection opened and closed around each
      ' one.
      For Each o As Object In arrPrintInfo
        Dim objLabelCount As clsPrintLabelInfo = CType(o, clsPrintLabelInfo)
        Dim objPrintingEngine As New clsLabelPrintingEngine
        objDBSetting.OpenDB()
        Try

        ' Any status not listed here moves on to the next request.
        Select Case objPrintingEngine.PrintLabelByName(objDBSetting, objLabelCount)
          ' Each failure shows its message and ends the whole print run; labels already sent stay
          ' printed, and the Finally block still closes the connection.
          Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
          Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_INVALID_LABEL_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
          Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_INVALID_PRINTER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
          Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
          Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
          Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
          Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
          Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
          Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Select
        Finally
          objDBSetting.CloseDB()
        End Try
      Next
    End If


  End Sub

  ''' <summary>
  ''' True enables the item, serial, batch, lot, packing and empty-stock controls; False disables
  ''' them. The location box is never touched, so it stays usable in both modes.
  ''' </summary>
  Public Sub EnableControl(ByVal Lock As Boolean)
    glkItem.Enabled = Lock
    glkSerial.Enabled = Lock
    txtBatchNo.Enabled = Lock
    txtLotNo.Enabled = Lock
    txtPacking.Enabled = Lock

    chkIncludeEmptyStock.Enabled = Lock
  End Sub
  ''' <summary>
  ''' Builds a suffix match: text "01" gives " BatchNo Like '%01'", which matches batch numbers
  ''' ending in 01. An empty box clears the filter.
  ''' </summary>
  Private Sub txtBatchNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBatchNo.Validated
    If Common.GetString(txtBatchNo.EditValue).Trim <> String.Empty Then
      strBatchNoFilter = " BatchNo Like '%" + EscapeSQL(txtBatchNo.Text) + "'"
    Else
      strBatchNoFilter = String.Empty
    End If
  End Sub

  ''' <summary>
  ''' Same suffix-match rule as the batch filter, for LotNo.
  ''' </summary>
  Private Sub txtLotNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLotNo.Validated
    If Common.GetString(txtLotNo.EditValue).Trim <> String.Empty Then
      strLotNoFilter = " LotNo Like '%" + EscapeSQL(txtLotNo.Text) + "'"
    Else
      strLotNoFilter = String.Empty
    End If
  End Sub

  ''' <summary>
  ''' Same suffix-match rule as the batch filter, for Packing.
  ''' </summary>
  Private Sub txtPacking_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPacking.Validated
    If Common.GetString(txtPacking.EditValue).Trim <> String.Empty Then
      strPackingFilter = " Packing Like '%" + EscapeSQL(txtPacking.Text) + "'"
    Else
      strPackingFilter = String.Empty
    End If
  End Sub

  ''' <summary>
  ''' Item mode disables every filter except location, matching SearchStockInfoForItem, which reads
  ''' only strLocationFilter.
  ''' </summary>
  Private Sub rdPrint_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdPrint.EditValueChanged
    If Common.GetString(rdPrint.EditValue).Trim <> String.Empty Then
      Select Case Common.GetString(rdPrint.EditValue).Trim
        Case "Location"
          EnableControl(True)
        Case "Item"
          EnableControl(False)
      End Select
    End If
  End Sub

  ''' <summary>
  ''' Writes the box's state into every row's Select cell, so ticking or unticking it applies to all
  ''' rows at once.
  ''' </summary>
  Private Sub chkcheckall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcheckall.CheckedChanged
    Dim checkornot As Boolean = False
    If chkcheckall.Checked = True Then
      checkornot = True
    End If
    ' Only rows currently in the view are set; rows filtered out keep their previous value.
    For i As Integer = 0 To gvStockInfo.RowCount - 1
      gvStockInfo.SetRowCellValue(i, "Select", checkornot)
    Next i
  End Sub

  ''' <summary>
  ''' Resets every stored filter and box, and empties the grid; the chosen mode and the
  ''' include-empty-stock box are kept.
  ''' </summary>
  Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
    strBatchNoFilter = String.Empty
    strItemFilter = String.Empty
    strLocationFilter = String.Empty
    strLotNoFilter = String.Empty
    strPackingFilter = String.Empty
    strSerialNoFilter = String.Empty
    strStockFilter = String.Empty

    ' Setting an empty string instead of Nothing lets each Validated handler clear its filter if
    ' it runs later.
    glkItem.EditValue = String.Empty
    glkLocation.EditValue = String.Empty
    glkSerial.EditValue = String.Empty
    txtBatchNo.EditValue = String.Empty
    txtLotNo.EditValue = String.Empty
    txtPacking.EditValue = String.Empty
    ClearSearchGrid()
  End Sub
#Region " Layout, captions and search keys the screen reads "

  ''' <summary>Keeps the layout of the grid or of the screen for the user and company.</summary>
  Private Sub SaveLayout(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
    ' Storage is delegated to UserLayoutFile, keyed by screen and control name, user and company.
    UserLayoutFile.Save(target, key, userID, companyID)
  End Sub

  ''' <summary>Applies the kept layout; True when there was one.</summary>
  Private Function restoreLayout(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal companyID As Integer) As Boolean
    ' Returns UserLayoutFile's answer; the callers here ignore it.
    Return UserLayoutFile.Restore(target, key, userID, companyID)
  End Function

  ''' <summary>
  ''' Caption of a result column: its text among the program's strings (String_&lt;field&gt;_Text),
  ''' else the field name with spaces for underscores.
  ''' </summary>
  Private Function utp_DescLanguage(ByVal fieldName As String) As String
    ' The key is built from the field name; for example LabelCode looks up String_LabelCode_Text
    ' in the current resource culture.
    Dim text As String = My.Resources.ResourceManager.GetString("String_" & fieldName & "_Text", My.Resources.Culture)
    ' A missing resource returns Nothing, so the field name is used with underscores turned into
    ' spaces.
    If String.IsNullOrEmpty(text) Then text = fieldName.Replace("_", " ")
    Return text
  End Function

  ''' <summary>Date and time as the reprint shows them.</summary>
  Private ReadOnly Property UserDateTimeFormat As String
    Get
      ' The time part is always 24-hour, whatever g_DateFormat holds.
      Return g_DateFormat & " HH:mm:ss"
    End Get
  End Property

  ''' <summary>The common search's list of serial numbers, and the title of its window.</summary>
  Private NotInheritable Class LookupSerialNoIN
    ''' <summary>
    ''' Passed to XtraFrmCommonSearch as the table to search and the field whose values come back as
    ''' codes.
    ''' </summary>
    Public Const SearchTable As String = "SERIAL"
    Public Const SearchReturnField As String = "Serial No"
  End Class

#End Region

End Class
