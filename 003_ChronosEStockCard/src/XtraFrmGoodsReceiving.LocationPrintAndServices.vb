' Code behind the goods receiving form for putting stock into locations, advanced purchase search,
' printing, adding services and splitting received rows. Location changes go through
' CallManualSelectLocation, which opens a search dialog and then calls IsLocationCanStored to
' check the chosen code before writing it to the grid row. Service lookups and the multi-select
' dialog add non-inventory rows using a filter expression. InventorySplitQty breaks one received
' row into several rows. It shares m_LastGridRowID so that each new row gets a fresh RowID. The
' advanced search fields and the search criteria object are copied both ways around the dialog
' call.
Imports DevExpress.XtraEditors
Imports eStockCardCustomReport.Lib.Report.ReceivingReport
Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the purchase search criteria between calls to ShowAdvancedSearch. It is filled from
    ''' the search fields before the dialog opens and replaced by the dialog's result.
    ''' </summary>
    Private objclsResultAdvancedSearchP As clsResultAdvancedSearchPurchase
    ''' <summary>
    ''' Last RowID handed to a grid row. InventorySplitQty increments it before stamping each new
    ''' split row.
    ''' </summary>
    Private m_LastGridRowID As Integer

    ''' <summary>
    ''' Returns False for an invalid row handle, or when validation reports any serial number that
    ''' cannot go to LocationCode. In that case it shows one message line per failing serial.
    ''' Otherwise it returns True.
    ''' </summary>
    Protected Function IsLocationCanStored(ByVal RowHandle As Integer, ByVal LocationCode As String) As Boolean
        If Not gv.IsValidRowHandle(RowHandle) Then Return False
        Dim objclsIN As clsIN
        Dim objDataRow As DataRow
        Dim objSearchParams As New SearchParams
        objSearchParams.CompanyID = modGlobal.CompanyID
        objSearchParams.LocationRequired = 1
        objSearchParams.SerialNoRequired = 1
        ' Item code, UOM and quantity come from the given grid row, so the check applies to that
        ' row's stock.
        objSearchParams.ItemCode = Common.GetString(gv.GetRowCellValue(RowHandle, My.Resources.Com_Item_ItemCode))
        objSearchParams.ItemUOM = Common.GetString(gv.GetRowCellValue(RowHandle, My.Resources.Com_Item_ItemUOM))
        objSearchParams.StoreQty = Common.GetDouble(gv.GetRowCellValue(RowHandle, My.Resources.Com_Item_Qty))

        Dim objSearchResult As New SearchResult
        ' Wraps the single candidate location in a one-row table, which is the shape ValidateLoc
        ' reads from the result's dataset.
        Dim m_StockHdr As New DataTable(My.Resources.Com_TabTble_LocationInformation)
        m_StockHdr.Columns.Add(My.Resources.Com_Item_LocationCode)
        objDataRow = m_StockHdr.NewRow
        objDataRow.Item(My.Resources.Com_Item_LocationCode) = LocationCode
        m_StockHdr.Rows.Add(objDataRow)
        objSearchResult.ReturnDataSet = New DataSet
        objSearchResult.ReturnDataSet.Tables.Clear()
        objSearchResult.ReturnDataSet.Tables.Add(m_StockHdr)

        objclsIN = New clsIN
        ' ValidateLoc fills objSearchResult.ReturnDataSet with its result tables, which are read
        ' below.
        objclsIN.ValidateLoc(objSearchResult, modGlobal.TranNo, objSearchParams, True)
        If Not objSearchResult Is Nothing Then
            If objSearchResult.ReturnDataSet.Tables(My.Resources.Com_TabTable_ValidateLocation).Rows.Count > 0 Then
                ' Only rows whose Validate column is '0' count as failures, and each one
                ' contributes a serial number and location to the message.
                Dim objReturnRows() As DataRow = objSearchResult.ReturnDataSet.Tables(My.Resources.Com_TabTableValidate).Select("Validate='0'")
                If objReturnRows.Length > 0 Then
                    Dim SearchResultMsg As String = String.Empty
                    For Each ItemRow As DataRow In objReturnRows
                        If SearchResultMsg.Trim = String.Empty Then
                            SearchResultMsg = SearchResultMsg + ItemRow(My.Resources.Com_Item_SerialNo).ToString + My.Resources.Com_Validate_NoExitLocation + ItemRow(My.Resources.Com_Item_LocationCode).ToString + My.Resources.Msg_Block_()
                        Else
                            ' Chr(13) separates the entries after the first, so the message box
                            ' shows one failing serial per line.
                            SearchResultMsg = SearchResultMsg + Chr(13) + ItemRow(My.Resources.Com_Item_SerialNo).ToString + My.Resources.Com_Validate_NoExitLocation + ItemRow(My.Resources.Com_Item_LocationCode).ToString + My.Resources.Msg_Block_()
                        End If
                        ItemRow = Nothing
                    Next
                    If Not SearchResultMsg.Trim = String.Empty Then
                        XtraMessageBox.Show(Me.LookAndFeel, SearchResultMsg + My.Resources.Msg_IN_SEARCH_AGAIN, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK)
                        ' Resets the cursor before returning False, because the caller exits
                        ' without doing so.
                        Me.Cursor = Cursors.Default
                        Return False
                    End If
                End If
            End If
        End If
        objclsIN = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Lets the user pick one location for the row and writes it only after IsLocationCanStored
    ''' accepts it.
    ''' </summary>
    Protected Sub CallManualSelectLocation(ByVal RowHandle As Integer)
        Dim objReturnLoc As New XtraFrmSearchLocation
        objReturnLoc.StartPosition = FormStartPosition.CenterScreen
        ' MaximumAllowSelect = 1 limits the dialog to a single location, although the loop below
        ' still walks every returned row.
        objReturnLoc.MaximumAllowSelect = 1
        objReturnLoc.Table = My.Resources.Com_TabTable_LocationInformation
        objReturnLoc.DataReturnType = XtraFrmSearchLocation.ReturnType.DataSet
        objReturnLoc.WindowState = FormWindowState.Normal
        objReturnLoc.ShowDialog()
        If objReturnLoc.Canceled Then
            Exit Sub
        Else
            ' Rows that have no location yet are left unchanged, so this dialog only replaces an
            ' existing location.
            If Common.GetString(gv.GetRowCellValue(RowHandle, My.Resources.Vo_Item_LocationCode)) = String.Empty Then Exit Sub
            If Not objReturnLoc.ReturnDataset Is Nothing AndAlso objReturnLoc.ReturnDataset.Tables.Count > 0 AndAlso objReturnLoc.ReturnDataset.Tables(0).Rows.Count > 0 Then
                Dim strTargetLoc As String = String.Empty
                ' Skips deleted rows, and the last remaining row wins. With one selection allowed,
                ' that is the chosen location.
                For Each dr As DataRow In objReturnLoc.ReturnDataset.Tables(0).Rows
                    If dr.RowState <> DataRowState.Deleted Then
                        strTargetLoc = Common.GetString(dr.Item(My.Resources.Com_Item_LocationCode))
                    End If
                Next

                If Trim(strTargetLoc) <> String.Empty Then
                    If Not IsLocationCanStored(RowHandle, strTargetLoc) Then Exit Sub

                    gv.SetRowCellValue(RowHandle, My.Resources.Vo_Item_LocationCode, strTargetLoc)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the prerequisite check for the focused row after a search selection.
    ''' </summary>
    Private Sub UpdateLocationAfterSelectFromSearch(c As Object, e As EventArgs)

        INAddInfo(gv.FocusedRowHandle)

    End Sub

    ''' <summary>
    ''' Only calls IsCheckPrequisitionOK and stops when it returns a negative value. Nothing else
    ''' follows.
    ''' </summary>
    Protected Sub INAddInfo(ByVal RowHandle As Integer)
        If IsCheckPrequisitionOK(RowHandle) < 0 Then Exit Sub
    End Sub


    Private Sub cmdASearch_Click(c As Object, e As EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(c)
    End Sub


    ''' <summary>
    ''' Seeds the criteria from the PO number and supplier fields and shows the advanced dialog.
    ''' Unless it is cancelled, it copies the returned values back and runs PerformSearch with the
    ''' original sender.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        objclsResultAdvancedSearchP.PONO = Common.GetString(txtSearchPoNo.EditValue)
        objclsResultAdvancedSearchP.SupplierCode = Common.GetString(glkSearchSupplier.EditValue)

        objclsResultAdvancedSearchP = XtraFrmAdvancedSearchP.ShowAdvancdSearch(objclsResultAdvancedSearchP)
        If Not objclsResultAdvancedSearchP.Canceled Then
            txtSearchPoNo.EditValue = objclsResultAdvancedSearchP.PONO
            glkSearchSupplier.EditValue = objclsResultAdvancedSearchP.SupplierCode

            PerformSearch(Sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Prints the open note's revision (CurrentRevNo, as Void and Confirm read it); -1 means there is no revision to print.
    ''' </summary>
    Private Sub cmdPrint_Click(c As Object, e As EventArgs) Handles cmdPrint.Click
        If CurrentRevNo = -1 Then Exit Sub
        Dim objReturnPrintOptions As New ClsPrintingOptionsInfo
        objReturnPrintOptions.RevNo = CurrentRevNo.ToString
        objReturnPrintOptions.Type = reportType.GOODS_RECEIVING_NOTE.ToString
        objReturnPrintOptions.CompanyID = modGlobal.CompanyID
        ' The print options dialog takes the filled options and returns them with PrintStatus. A
        ' negative status ends the handler, and nothing else runs afterward.
        objReturnPrintOptions = XtraFrmSPPrintOptions.CalledPrinting(objReturnPrintOptions)
        If objReturnPrintOptions.PrintStatus < 0 Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds an empty dataset with one services table of nine columns. Columns.Add with only a
    ''' name creates String columns, so prices and quantities are stored as text.
    ''' </summary>
    Private Function CreateServicesDataSet() As DataSet
        Dim objDS As New DataSet
        objDS.Tables.Add(My.Resources.Com_TabTable_Services)
        objDS.Tables(0).Columns.Add(My.Resources.Com_Item_ServiceCode)
        objDS.Tables(0).Columns.Add(My.Resources.Com_Item_ServicesDesc)
        objDS.Tables(0).Columns.Add(My.Resources.Com_Item_ItemDesc2)
        objDS.Tables(0).Columns.Add(My.Resources.Com_Item_ItemUOM)
        objDS.Tables(0).Columns.Add(My.Resources.Com_Item_UnitRate)
        objDS.Tables(0).Columns.Add(My.Resources.Com_Item_ItemQty)
        objDS.Tables(0).Columns.Add(My.Resources.Com_Item_TotalPrice)
        objDS.Tables(0).Columns.Add(My.Resources.Com_Item_GSTPercent)
        objDS.Tables(0).Columns.Add(My.Resources.Com_Item_GST)


        Return objDS
    End Function
    Private Sub glkServices_EditValueChanged(c As Object, e As EventArgs) Handles glkServices.EditValueChanged
        'Don't do anything if the select value is null or empty
        If glkServices.EditValue Is Nothing Then Exit Sub
        If glkServices.EditValue.ToString.Trim = String.Empty Then Exit Sub

        If glkServices.EditValue IsNot Nothing Then
            ' The service code is passed through EscapeQuote before it is embedded in a quoted
            ' filter expression, so a quote inside a code does not break the filter.
            AddRecordIntoGridByNonInventoryItem(My.Resources.Vo_Item_ServiceCode & " = '" & modGlobal.EscapeQuote(glkServices.EditValue.ToString) & "'")
        End If

        If glkServices.EditValue IsNot Nothing Then
            AddUOMIntoHashTbl(glkServices.EditValue.ToString)
        End If
        ' Clearing the value lets the same service be picked again. The clear raises this event
        ' once more, and the Nothing check at the top ends that call.
        glkServices.EditValue = Nothing
    End Sub

    Private Sub cmdMultipleServices_Click(c As Object, e As EventArgs) Handles cmdMultipleServices.Click
        Dim objReturnDialog As SearchItemResult
        Dim strOriginalSelected As String = String.Empty
        If Not glkServices.EditValue Is Nothing Then
            strOriginalSelected = glkServices.EditValue.ToString
        End If

        ' The current selection is passed as the preselected item, and True with ItemType.Services
        ' allows several services to be chosen.
        objReturnDialog = XtraFrmSearchItem.SearchItemResults(strOriginalSelected, True, ItemType.Services)
        If objReturnDialog.bStatus = True Then
            AddRecordIntoGridByNonInventoryItem(objReturnDialog.strWhereClause)
            glkServices.EditValue = Nothing
            ' The first chosen code is shown as the lookup's null text. When more than one was
            ' added, a suffix is appended.
            If objReturnDialog.arrItemCode.Count = 1 Then
                glkServices.Properties.NullText = objReturnDialog.arrItemCode(0).ToString
            ElseIf objReturnDialog.arrItemCode.Count > 1 Then
                glkServices.Properties.NullText = objReturnDialog.arrItemCode(0).ToString + My.Resources.Com_Message_ItemAdded
            End If
        End If
    End Sub

    Private Sub RepDeleteNonInventory_Click(c As Object, e As EventArgs) Handles RepDeleteNonInventory.Click
        RemoveRecordFromListByRowHandleForNonInventory()
    End Sub

    Private Sub RepSplitButton_ButtonClick(c As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepSplitButton.ButtonClick
        InventorySplitQty(c, gv.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Splits a row's received quantity into several rows, either by a fixed amount per row (value)
    ''' or into a given number of parts (partition).
    ''' </summary>
    Private Sub InventorySplitQty(ByVal Sender As Object, ByVal RowHandle As Integer)
        Dim iReply As DialogResult
        Dim strSplit_Qty As String
        Dim objSplitQtyResult As clsSplitResult
        Dim TotalOut As Double = Common.GetDouble(gv.GetRowCellValue(RowHandle, My.Resources.Com_Item_ItemQty))
        Dim TotalSplit As Int32

        ' A zero quantity stops here, which also prevents division by zero in both split modes.
        If TotalOut = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_QtyZeroNoSplit, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        iReply = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_QuestionPartialIn, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If iReply = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            objSplitQtyResult = XtraFrmSplitQuestionBox.ShowSplitQuestionBox()
            If objSplitQtyResult.Canceled Then Exit Sub
            Dim i As Integer
            strSplit_Qty = objSplitQtyResult.SplitQty.ToString

            If objSplitQtyResult.SplitType = SplitType.Value Then
                If strSplit_Qty.Trim = String.Empty Then
                    Exit Sub
                ElseIf Common.GetDouble(strSplit_Qty) > 0 And Common.GetDouble(strSplit_Qty) > TotalOut Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GreatherThanOut, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf TotalOut = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Com_Msg_QtyZeroNoSplit, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                'Selected by Partition
                strSplit_Qty = (TotalOut / objSplitQtyResult.SplitQty).ToString
            End If
            TotalSplit = 0
            ' Partition example: quantity 10 into 4 parts gives a per-row amount of 2.5. Since 10
            ' Mod 2.5 = 0, TotalSplit = 4. Non-even results round up by one extra row.
            If objSplitQtyResult.SplitType = SplitType.Partition Then
                If TotalOut Mod CDbl(strSplit_Qty) = 0 Then
                    TotalSplit = CInt(TotalOut / CDbl(strSplit_Qty))
                Else
                    TotalSplit = CInt(Math.Floor((TotalOut / CDbl(strSplit_Qty)))) + 1
                End If

                If TotalSplit = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Com_Validate_CannotSplitStoreQty, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                ' In value mode, strSplit_Qty is the per-row amount and the row count is the
                ' ceiling of the received quantity divided by that amount.
                TotalSplit = CInt(Math.Ceiling(TotalOut / CDbl(strSplit_Qty)))
            End If

            'update current row receiving qty.
            i = 0
            Dim tempQtyToSplit As Double = TotalOut

            ' The original row keeps the first share. UpdateCurrentRow posts that edit to the
            ' DataRow before it is copied, so each copy starts with the per-row amount.
            gv.SetRowCellValue(RowHandle, My.Resources.Com_Item_ItemQty, strSplit_Qty)
            gv.UpdateCurrentRow()
            tempQtyToSplit = tempQtyToSplit - Common.GetDouble(strSplit_Qty)

            ' Copies are taken from the focused row, which is the same row as RowHandle when
            ' called from the split button.
            Dim objDr As DataRow = gv.GetDataRow(gv.FocusedRowHandle)
            ' Adds TotalSplit - 1 rows because the original row is the first share. Value example:
            ' 10 split by 3 gives 4 rows, with quantities 3, 3, 3 and 1.
            While (i < TotalSplit - 1)

                ' Assumes the grid is bound to a DataView, and the new row is added to its
                ' underlying table.
                Dim objNewSplitRow As DataRow = CType(gv.DataSource, DataView).Table.NewRow
                objNewSplitRow.ItemArray = objDr.ItemArray
                ' Only the last share can be smaller than the per-row amount, so only then is the
                ' copied quantity overwritten with the remainder.
                If tempQtyToSplit < Common.GetDouble(strSplit_Qty) Then
                    objNewSplitRow.Item(My.Resources.Com_Item_ItemQty) = tempQtyToSplit
                End If

                m_LastGridRowID = m_LastGridRowID + 1
                objNewSplitRow.Item(My.Resources.Com_Tab_RowID) = m_LastGridRowID

                CType(gv.DataSource, DataView).Table.Rows.Add(objNewSplitRow)

                'loop again
                i = i + 1
                tempQtyToSplit = tempQtyToSplit - Common.GetDouble(strSplit_Qty)
            End While

            ' AcceptChanges marks the original and new rows as Unchanged before the grid is
            ' refreshed.
            CType(gv.DataSource, DataView).Table.AcceptChanges()
            gv.RefreshData()
        End If

    End Sub

    Private Sub RepMoreDesc_Click(c As Object, e As EventArgs) Handles RepMoreDesc.Click
        If gv.IsValidRowHandle(gv.FocusedRowHandle) = False Then Exit Sub
        Dim objResultAddMoreDesc As New clsResultAddMoreDesc
        ' The current description is shown as context, and the extra text is stored in the
        ' separate ItemDesc2 column.
        objResultAddMoreDesc.strPreviousDesc = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, My.Resources.Com_Item_ItemDesc))
        objResultAddMoreDesc = clsAddMoreDesc.AddMoreDesc(objResultAddMoreDesc)
        If Not objResultAddMoreDesc.Canceled Then
            gv.SetRowCellValue(gv.FocusedRowHandle, My.Resources.Com_Item_ItemDesc2, objResultAddMoreDesc.strMoreDesc)
        End If
    End Sub

    Private Sub RepNonMoreDesc_Click(c As Object, e As EventArgs) Handles RepNonMoreDesc.Click
        If gvNonInventory.IsValidRowHandle(gvNonInventory.FocusedRowHandle) = False Then Exit Sub
        Dim objResultAddMoreDesc As New clsResultAddMoreDesc
        ' Same flow for the non-inventory grid, using the services description as the previous
        ' text.
        objResultAddMoreDesc.strPreviousDesc = Common.GetString(gvNonInventory.GetRowCellValue(gvNonInventory.FocusedRowHandle, My.Resources.Com_Item_ServicesDesc))
        objResultAddMoreDesc = clsAddMoreDesc.AddMoreDesc(objResultAddMoreDesc)
        If Not objResultAddMoreDesc.Canceled Then
            gvNonInventory.SetRowCellValue(gvNonInventory.FocusedRowHandle, My.Resources.Com_Item_ItemDesc2, objResultAddMoreDesc.strMoreDesc)
        End If
    End Sub

    Private Sub DockManager1_Load(c As Object, e As EventArgs) Handles DockManager1.Load
        ' Sets the search dock panel's title from the form name, the session user and the company.
        modGlobal.GetWindowsTitle(DockPanelSearch, Me.Name, modGlobal.SessionInfo.UserID, modGlobal.CompanyID)
    End Sub
End Class
