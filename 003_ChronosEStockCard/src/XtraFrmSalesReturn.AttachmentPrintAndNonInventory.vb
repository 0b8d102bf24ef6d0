' Manages part of the sales return form: attachments, revision checks, search, printing, building
' the header row from the form's controls, the non-inventory detail grid, and automatic location
' proposals for returned stock. The location proposal path works in order. AutoIN gathers grid
' rows that have no LineID and runs one location search per row. It then collects the results in a
' local DataSet, removes obsolete receive rows from m_dsSalesReturnDetail, and fills in the
' proposed locations. UpdateLocalGridList is a separate step that copies LineIDs from a returned
' DataSet back into grid rows. Non-inventory rows are fetched by item code, numbered with
' m_intMasterID, and imported into the SalesReturn_Detail table of m_dsSalesReturnDetail.
Imports TABS.ClsAutoIncrementV1
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports TABS.clsSerialNumber
Imports TABS.SharedClass

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Var"

    ''' <summary>
    ''' Master number passed to GiveNumberToEachMasterRow when non-inventory rows are added.
    ''' </summary>
    Private m_intMasterID As Integer


#End Region

#Region " Methods "

    ''' <summary>
    ''' Copies LineIDs from the first table of dsToUpdate into grid rows. A grid row is considered
    ''' only if it already has a LineID. It is matched on ItemCode, LocIN, BarCode and SerialNo. A
    ''' null DataSet, no tables, no rows or an empty grid each return without changes.
    ''' </summary>
    Protected Sub UpdateLocalGridList(ByVal dsToUpdate As DataSet)

        If dsToUpdate Is Nothing Then Exit Sub

        If dsToUpdate.Tables.Count = 0 Then Exit Sub

        If dsToUpdate.Tables(0).Rows.Count = 0 Then Exit Sub

        If gv.RowCount = 0 Then Exit Sub

        ' Records whether any cell was written, so AcceptChanges runs only when something changed.
        Dim blnFlagForUpdate As Boolean = False

        Dim id As Integer = 0

        Dim intGridRowNo As Integer

        For intGridRowNo = id To gv.RowCount - 1

            If Not Common.GetString(gv.GetRowCellValue(intGridRowNo, ColumnLineID)) = String.Empty Then

                Dim intItemCode As String = Common.GetString(gv.GetRowCellValue(intGridRowNo, ColumnItemCode))

                Dim intLocIN As String = Common.GetString(gv.GetRowCellValue(intGridRowNo, ColumnLocIN))

                ' SerialNo is converted to Integer so it can be compared unquoted in the filter
                ' below.
                Dim intSerialNo As Integer = CType(gv.GetRowCellValue(intGridRowNo, ColumnSerialNo).ToString, Integer)

                Dim intBarCode As String = Common.GetString(gv.GetRowCellValue(intGridRowNo, ColumnBarCode))

                ' Example: ItemCode A1, LocIN L2, BarCode B9 and SerialNo 5 give "ItemCode = 'A1'
                ' and LocIN = 'L2' and BarCode = 'B9' and SerialNo = 5". The string values go
                ' through Common.Parse before they are quoted.
                Dim drResult() As DataRow = dsToUpdate.Tables(0).Select("ItemCode = '" & Common.Parse(intItemCode) & "'" & " and LocIN = '" & Common.Parse(intLocIN) & "'" & " and BarCode = '" & Common.Parse(intBarCode) & "'" & " and SerialNo = " & intSerialNo)

                If drResult.Length > 0 Then

                    For Each drToUpdate As DataRow In drResult

                        ' The value is read from the column named by LinkLocInIDColumnEnum.LineID
                        ' and stored as a string.
                        gv.SetRowCellValue(intGridRowNo, ColumnLineID, drToUpdate(LinkLocInIDColumnEnum.LineID.ToString()).ToString())

                        blnFlagForUpdate = True

                        ' Only the first matching row is used, even if the filter returns several.
                        Exit For

                    Next

                End If

            End If

        Next

        If blnFlagForUpdate = True Then

            ' Commits every pending change in m_dsSalesReturnDetail, so its rows go back to the
            ' Unchanged state.
            m_dsSalesReturnDetail.AcceptChanges()

        End If

    End Sub

    Private Sub txtrevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrevision.Validated
        ' A blank revision is skipped. Otherwise the revision is checked against the current
        ' transaction number, with intRevTxnNo fixed at -1.
        If Not txtrevision.Text.Trim = String.Empty Then

            Dim objCheckRevision As New CheckRevisionInfo()
            objCheckRevision.intCompanyID = TABS.Application.CompanyID
            objCheckRevision.intRevTxnNo = -1
            objCheckRevision.strTxnNo = m_strTxnNo
            objCheckRevision.strRevisionNo = txtrevision.Text.Trim
            objCheckRevision.strType = TxnForRev.ES_SALESRETURN
            GetRevision(objCheckRevision)
        End If
    End Sub

    Private Sub HyperLinkEditAttachment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        ' The dialog receives a copy of m_dtAttach, so the form's table is replaced only by what
        ' the dialog returns.
        Dim objFrmAttach As New CheckAttachmentInfo
        objFrmAttach.intCompanyID = TABS.Application.CompanyID
        objFrmAttach.intRevTxnNo = m_intTxnIDForUpd
        objFrmAttach.strRevisionNo = txtrevision.Text.Trim
        objFrmAttach.strType = ATTACH_TYPE_SALESRETURN
        objFrmAttach.strTxnNo = m_strTxnNo
        objFrmAttach.TxnStatus = txtStatus.Text.Trim
        objFrmAttach.dtAttachment = m_dtAttach.Copy

        objFrmAttach = XtraFrmAddAttachment.AddAttachment(objFrmAttach)
        ' A null table returned from the dialog leaves m_dtAttach unchanged. The hyperlink is
        ' rebuilt either way.
        If objFrmAttach.dtAttachment IsNot Nothing Then
            m_dtAttach = objFrmAttach.dtAttachment.Copy()
        End If

        GenerateHyperLinkForAttachmentFiles(Me.HyperLinkEditAttachment, m_dtAttach.Copy)
    End Sub

    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        ' A null or blank selection leaves the status list as it is.
        If cmbSearchBy.EditValue Is Nothing Then
            Exit Sub
        End If
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then
            Exit Sub
        End If
        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
    End Sub

    Private Sub cmdASearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' -1 means no saved transaction is loaded, so there is nothing to print.
        If m_intTxnIDForUpd = -1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        'CPM-8072: At first viewing, defaut to Preview the Document
        Dim clsPreview As clsPreviewSetting = New clsPreviewSetting()
        ' A False result means no report data was found. The cursor is reset on both paths before
        ' returning.
        If Not clsPreview.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesReturn, m_intTxnIDForUpd.ToString, MyBase.LookAndFeel) Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(MyBase.LookAndFeel, "Information not found.", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Builds a one-table schema named SalesReturn. Columns added by name only are String columns.
    ''' FillSalesReturnDataSet writes them through SalesReturnTable names, so the two column lists
    ''' must match.
    ''' </summary>
    Private Function CreateSalesReturnDataSet() As DataSet

        Dim dsTab As New DataSet

        dsTab.Tables.Add("SalesReturn")

        With dsTab.Tables(0).Columns

            .Add("InCharge")
            .Add("Currency")
            .Add("TxnNo")
            .Add("CustPO")
            .Add("CustomerID")
            .Add("BillTo")
            .Add("COD")
            .Add("FAX")
            .Add("AttentionTo")
            .Add("Remark")
            .Add("DefCustSWBill")
            .Add("BillToSWBill")
            .Add("CODSWBill")
            .Add("FaxSWBill")
            .Add("PtID")

        End With

        Return dsTab

    End Function

    ''' <summary>
    ''' Expects a DataSet from CreateSalesReturnDataSet. Any existing rows are cleared and one row
    ''' is built from the form, so the table always ends up with exactly one row. The same instance
    ''' is both updated ByRef and returned.
    ''' </summary>
    Private Function FillSalesReturnDataSet(ByRef dsTab As DataSet) As DataSet

        dsTab.Tables(0).Rows.Clear()

        Dim drTab As DataRow
        Dim tblSalesReturn As DataTable = dsTab.Tables(0)

        drTab = tblSalesReturn.NewRow()

        drTab(SalesReturnTable.InCharge.ToString) = glkSalesInCharge.EditValue.ToString()
        drTab(SalesReturnTable.Currency.ToString) = glkCurrency.EditValue.ToString()
        drTab(SalesReturnTable.TxnNo.ToString) = txtTxnNo.Text.Trim()
        drTab(SalesReturnTable.CustPO.ToString) = txtCustPo.Text.Trim()
        drTab(SalesReturnTable.CustomerID.ToString) = glkCustomer.EditValue.ToString()
        drTab(SalesReturnTable.BillTo.ToString) = MemoBillTo.Text.Trim()
        drTab(SalesReturnTable.COD.ToString) = txtCustTelNo.Text.Trim()
        drTab(SalesReturnTable.FAX.ToString) = txtFaxNo.Text.Trim()

        drTab(SalesReturnTable.AttentionTo.ToString) = cboAttentionTo.Text.Trim()

        drTab(SalesReturnTable.Remark.ToString) = MemoRemark.Text.Trim()
        drTab(SalesReturnTable.PtID.ToString) = glkPaymentTerm.EditValue.ToString()

        ' The SWBill columns copy the billing customer, address, telephone and fax only when the
        ' box is checked. Otherwise they stay DBNull.
        If ChkShipSameBill.Checked Then

            drTab(SalesReturnTable.DefCustSWBill.ToString) = glkCustomer.EditValue.ToString()
            drTab(SalesReturnTable.BillToSWBill.ToString) = MemoBillTo.Text.Trim()
            drTab(SalesReturnTable.CODSWBill.ToString) = txtCustTelNo.Text.Trim()
            drTab(SalesReturnTable.FaxSWBill.ToString) = txtFaxNo.Text.Trim()

        End If

        tblSalesReturn.Rows.Add(drTab)

        Return dsTab

    End Function

#End Region

#Region " Methods "


#Region " Non Inventory Item "

    Private Sub RepDeleteNonInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepDeleteNonInventory.Click
        RemoveRecordFromListByRowHandleForNonInventory()
    End Sub

    ''' <summary>
    ''' A negative handle, such as when no data row is focused, deletes nothing. DataRow.Delete
    ''' marks the row Deleted, or removes it outright if it was newly added.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandleForNonInventory()

        Dim intRowHandle As Integer = -1

        intRowHandle = gvNonInventory.FocusedRowHandle

        If intRowHandle >= 0 Then
            gvNonInventory.GetDataRow(intRowHandle).Delete()
        End If

    End Sub

    ''' <summary>
    ''' Imports each non-deleted row of the first table into SalesReturn_Detail. ImportRow keeps
    ''' each row's values and row state. A null DataSet, no tables or no rows adds nothing.
    ''' </summary>
    Protected Sub PopulateRowIntoSalesReturnDetailNonInventory(ByVal Ds As DataSet)

        If Not Ds Is Nothing Then

            If Ds.Tables.Count > 0 Then

                If Ds.Tables(0).Rows.Count > 0 Then


                    For Each dr As DataRow In Ds.Tables(0).Rows

                        If Not dr.RowState = DataRowState.Deleted Then

                            m_dsSalesReturnDetail.Tables("SalesReturn_Detail").ImportRow(dr)

                        End If

                    Next

                End If

            End If

        End If

    End Sub


    ''' <summary>
    ''' Loads the details for item code ValueToMap, numbers them with m_intMasterID, and imports
    ''' them into the detail table.
    ''' </summary>
    Protected Sub AddRecordIntoGridByNonInventoryItem(ByVal ValueToMap As String)

        Dim CLS As New clsNewSalesReturn(TABS.Application.DatabaseName)

        Dim strCustomerID As String = String.Empty

        If Not glkCustomer.EditValue Is Nothing Then
            If Not glkCustomer.EditValue.ToString.Trim() = String.Empty Then
                strCustomerID = glkCustomer.EditValue.ToString
            End If
        End If

        Dim DsForRecord As DataSet = CLS.GetSalesReturnDetailsByItemCode(TABS.Application.CompanyID, ValueToMap)

        If Not DsForRecord Is Nothing Then

            If DsForRecord.Tables.Count > 0 Then

                If DsForRecord.Tables(0).Rows.Count > 0 Then

                    ' Rows are numbered before the import, so the imported copies carry the
                    ' numbers.
                    GiveNumberToEachMasterRow(DsForRecord, m_intMasterID)

                    PopulateRowIntoSalesReturnDetailNonInventory(DsForRecord)

                End If

            End If

        End If

        CLS = Nothing

        ' The non-inventory tab is selected even when the lookup returned no rows.
        XtraTabInventory.SelectedTabPage = XtraTabPgNonInventory

    End Sub

    Private Sub gvNonInventory_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvNonInventory.CustomRowCellEdit

        If Not e.Column Is Nothing Then

            Dim FieldName As String = e.Column.FieldName

            ' Cells of the MoreDesc column in valid rows use the RepNonMoreDesc editor instead of
            ' the column default.
            If FieldName = "MoreDesc" Then

                If gvNonInventory.IsValidRowHandle(e.RowHandle) Then

                    e.RepositoryItem = RepNonMoreDesc

                End If

            End If

        End If

    End Sub


    Private Sub gvNonInventory_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gvNonInventory.ValidatingEditor

        If Not gvNonInventory.FocusedColumn Is Nothing Then


            ' Only the unit price column is checked here. For example, -3 fails with the
            ' must-be-positive message. Blank or non-numeric values pass this handler unchanged,
            ' and zero is accepted.
            If gvNonInventory.FocusedColumn.FieldName = "DGV_UnitPrice" Then

                If Not e.Value Is Nothing Then

                    If Not e.Value.ToString.Trim = String.Empty Then

                        If IsNumeric(e.Value) Then

                            If GetDouble(e.Value) < 0 Then

                                e.ErrorText = My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC

                                e.Valid = False

                            End If

                        End If

                    End If

                End If

            End If

        End If

    End Sub

#End Region


#End Region

#Region " Methods "

    Private Sub cmdAutoIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoIN.Click
        AutoIN()
    End Sub

    ''' <summary>
    ''' Proposes stock-in locations for grid rows that have no LineID yet. Nothing runs if
    ''' VerifyInput returns a negative value.
    ''' </summary>
    Protected Sub AutoIN()
        If VerifyInput() < 0 Then Exit Sub
        ' Commits the value in the active grid editor, so the cell reads below see what the user
        ' last typed.
        gv.PostEditor()

        Dim clsNewIN As clsIN

        '---datatable having source location details for one item. i.e. multiple locaiton details in case item serial number is required.
        Dim dtSource As New DataTable
        dtSource.Columns.Add(SearchParams.CompanyIDPropertyName, GetType(String))
        dtSource.Columns.Add(SearchParams.ItemCodePropertyName, GetType(String))
        dtSource.Columns.Add(SearchParams.ItemUOMPropertyName, GetType(String))
        dtSource.Columns.Add(SearchParams.StoreQtyPropertyName, GetType(Double))
        dtSource.Columns.Add(SearchParams.LocationRequiredPropertyName, GetType(Integer))
        dtSource.Columns.Add(SearchParams.SerialNoRequiredPropertyName, GetType(Integer))
        dtSource.Columns.Add(SearchParams.BalanceQtyOfDO, GetType(Integer))
        dtSource.Columns.Add(SearchParams.PreGenSerialNoPropertyName)
        dtSource.Columns.Add(ColumnLineID.FieldName, GetType(String))

        Dim idx As Integer = 0
        For idx = 0 To gv.RowCount - 1
            ' Rows that already have a LineID are skipped. Each remaining row becomes one search
            ' request.
            If gv.GetRowCellValue(idx, ColumnLineID).ToString = String.Empty Then

                Dim sourceRow As DataRow = dtSource.NewRow()
                sourceRow.Item(SearchParams.CompanyIDPropertyName) = gv.GetRowCellValue(idx, ColumnCompanyID).ToString
                sourceRow.Item(SearchParams.ItemCodePropertyName) = gv.GetRowCellValue(idx, ColumnItemCode).ToString
                sourceRow.Item(SearchParams.ItemUOMPropertyName) = gv.GetRowCellValue(idx, ColumnItemUOM).ToString
                sourceRow.Item(SearchParams.StoreQtyPropertyName) = gv.GetRowCellValue(idx, ColumnStoreQty).ToString
                ' Every request asks for both a location and a serial number.
                sourceRow.Item(SearchParams.LocationRequiredPropertyName) = 1
                sourceRow.Item(SearchParams.SerialNoRequiredPropertyName) = 1
                sourceRow.Item(SearchParams.BalanceQtyOfDO) = TABS.Application.CompanyID
                sourceRow.Item(SearchParams.PreGenSerialNoPropertyName) = Common.GetString(gv.GetRowCellValue(idx, ColumnSerialNo).ToString)
                sourceRow.Item(ColumnLineID.FieldName) = Common.GetString(gv.GetRowCellValue(idx, ColumnLineID))
                dtSource.Rows.Add(sourceRow)
            End If
        Next

        Dim myResult As SearchResult = Nothing

        Dim dsModified As New DataSet
        Dim mySearchParam As SearchParams = Nothing
        clsNewIN = New clsIN
        Dim objAlReadyStore As DataSet = Nothing
        ' objAlReadyStore is given its schema once and shared by every search and merge in the
        ' loop below.
        clsIN.ClsAlreadyStoredTable.FillTempStoreScheme(objAlReadyStore)
        ' Ensures only the first failed search shows a message, however many rows fail.
        Dim blnStopDisplay As Boolean = False

        For Each sourcerow As DataRow In dtSource.Rows
            If Not sourcerow.RowState = DataRowState.Deleted Then
                mySearchParam = New SearchParams
                myResult = New SearchResult
                mySearchParam.CompanyID = Integer.Parse(sourcerow(SearchParams.CompanyIDPropertyName).ToString)
                mySearchParam.ItemCode = sourcerow(SearchParams.ItemCodePropertyName).ToString
                mySearchParam.ItemUOM = sourcerow(SearchParams.ItemUOMPropertyName).ToString
                mySearchParam.LocationRequired = Integer.Parse(sourcerow(SearchParams.LocationRequiredPropertyName).ToString)
                mySearchParam.SerialNoRequired = Integer.Parse(sourcerow(SearchParams.SerialNoRequiredPropertyName).ToString)
                mySearchParam.StoreQty = GetDouble(sourcerow(SearchParams.StoreQtyPropertyName))
                ' A pre-generated serial number is passed on only when it is not blank.
                If GetString(sourcerow(SearchParams.PreGenSerialNoPropertyName)).Trim <> String.Empty Then
                    mySearchParam.PreGenSerialNo = sourcerow(SearchParams.PreGenSerialNoPropertyName).ToString
                End If

                clsNewIN.SearchLocation(mySearchParam, myResult, Nothing, TABS.Application.DatabaseName, objAlReadyStore)
                If Not myResult Is Nothing Then
                    ' A positive status code means the search found locations. Its DataSet is
                    ' merged into dsModified under the row's LineID.
                    If myResult.ReturnStatusCode > 0 Then
                        AddSearchLocIntoPopulateDs(CType(GetDouble(sourcerow(ColumnLineID.FieldName)), Integer), mySearchParam, myResult.ReturnDataSet, dsModified, objAlReadyStore)
                    Else
                        If Not blnStopDisplay Then
                            XtraMessageBox.Show(MyBase.LookAndFeel, myResult.ReturnStatusMsg, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            blnStopDisplay = True
                        End If

                    End If
                End If
                mySearchParam = Nothing
                myResult = Nothing
            End If

        Next
        ' Stops only when dsModified has a table with no rows. If it has no tables at all,
        ' execution continues.
        If dsModified.Tables.Count > 0 Then
            If dsModified.Tables(0).Rows.Count = 0 Then

                XtraMessageBox.Show(MyBase.LookAndFeel, "Propose location(s) for item serial no(s) not found.", My.Resources.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End If
        End If

        ' Obsolete receive rows are removed before the proposed locations are added to the detail
        ' DataSet.
        RemoveObsoleteReceiveRow(m_dsSalesReturnDetail)

        PopulateProposedLocIntoDateSet(dsModified)
    End Sub
#End Region
End Class
