' Saves a sales picking document from the form's fields and grid, then reflects the result in the
' left-hand lists. IsSavedSalesPicking validates input and fills a clsNewSalesPicking with a
' master row, one revision record and one detail record per grid row. It then calls Save and
' copies the transaction number, revision number and attachments back into form fields, which the
' next save and UpdateBackTOLHSList read. UpdateBackTOLHSList updates, adds or removes the
' matching row in the picking lookup and the transaction list, then passes the list to SalesComm
' with the sales order number. The two helper functions total picking quantities across grid rows
' and look up values in the grid's source table by ID.
#Region "Imports"

Imports System.Data.SqlClient
Imports Chronos.Common
Imports eStockCard3.Common
Imports eStockCard3.CommonVariable
Imports Chronos.ESC

#End Region

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"

    Dim m_dsSalesPicking As DataSet
    Dim m_dsSalesPickingList As DataSet

    ''' <summary>
    ''' Revision transaction number returned by the last successful save; it is reused on the next
    ''' save while the revision text is unchanged.
    ''' </summary>
    Dim mlRevTxnNo As Integer
    Dim msTxnNo As String
    Dim msRevisionNo As String
    ''' <summary>
    ''' Attachments are handed to the saver as a copy and replaced by the saver's copy after a
    ''' successful save.
    ''' </summary>
    Dim mdtAttachment As New DataTable
    Dim mFromConvertToInfo As SalesModuleConvertToInfo

#End Region

#Region "Function"

    Protected Function IsSavedSalesPicking() As Boolean
        Dim bHasTransaction As Boolean = True
        Dim oSalesPickingRow As clsNewSalesPicking.SalesPickingRevRelDetailTable
        Dim obj As clsNewSalesPicking
        If VerifyInput() < 0 Then
            Return False
        End If


        If IsDeliveryAdressValid() = False Then
            Return False
        End If

        obj = New clsNewSalesPicking(SQLConnString)
        Dim aMasterRev As clsNewSalesPicking.SalesPickingRevRelTable

        Dim oNewSalesPicking As New clsNewSalesPicking.SalesPickingMasterTable
        oNewSalesPicking.intCompanyID = CurrentCompanyID

        ' Blank revision text, or text equal to the stored revision ignoring case, reuses
        ' mlRevTxnNo. For example, with stored "R1", typing "r1" reuses it, while "R2" sends -1
        ' instead.
        If txtRevision.Text.Trim = String.Empty Then
            oNewSalesPicking.intRevTxnNo = mlRevTxnNo
        ElseIf txtRevision.Text.Trim.ToUpper.Equals(msRevisionNo.ToUpper) Then
            oNewSalesPicking.intRevTxnNo = mlRevTxnNo
        Else
            oNewSalesPicking.intRevTxnNo = -1
        End If
        oNewSalesPicking.strTxnNo = msTxnNo
        obj.MasterRow = oNewSalesPicking

        aMasterRev = New clsNewSalesPicking.SalesPickingRevRelTable
        ConstructValueForMasterRev(aMasterRev)
        obj.ClearMasterRev()
        obj.AddMasterRev(aMasterRev)

        ' With no currency selected, or a lookup result of 0, the rate falls back to 1 before it
        ' is passed to each detail row.
        Dim currRate As Double = 0
        If glkCurrency.EditValue Is Nothing = False AndAlso _
        glkCurrency.EditValue.ToString.Trim <> String.Empty Then
            currRate = getTodayCurrencyRate(SQLConnString, glkCurrency.EditValue.ToString, en, CurrentCompanyID)
        End If

        If currRate = 0 Then
            currRate = 1
        End If


        oSalesPickingRow = Nothing

        ' Details are rebuilt from every grid row by index, 0 to RowCount - 1, after clearing any
        ' existing entries.
        obj.ClearRevDetail()
        For i As Integer = 0 To gv.RowCount - 1
            oSalesPickingRow = New clsNewSalesPicking.SalesPickingRevRelDetailTable
            ContructValueForRevDetail(oSalesPickingRow, i, currRate)
            obj.AddRevDetail(oSalesPickingRow)
        Next

        obj.AttachmentTable = mdtAttachment.Copy()
        obj.FromConvertToInfo = mFromConvertToInfo

        If obj.Save Then
            ' Only a document still carrying the draft number changes its displayed status to the
            ' new status on its first save.
            If msTxnNo = CONST_DRAFT Then
                txtStatus.Text = CONST_NEW
            End If
            mFromConvertToInfo = obj.FromConvertToInfo
            mdtAttachment = obj.AttachmentTable.Copy
            ' These values feed the revision choice above on the next save, and the list update
            ' below.
            msTxnNo = obj.MasterRow.strTxnNo
            mlRevTxnNo = obj.MasterRow.intRevTxnNo
            msRevisionNo = aMasterRev.strRevisionNo
            If txtRevision.Text.Trim = String.Empty Then
                txtRevision.Text = aMasterRev.strRevisionNo
            End If
            txtTxnNo.Text = obj.MasterRow.strTxnNo
            obj = Nothing
            EnableControl(txtStatus.Text)
            ' Marks both datasets unchanged only after a successful save, so a failed save leaves
            ' their pending changes in place.
            m_dsSalesPicking.AcceptChanges()
            m_dsSalesPickingDetail.AcceptChanges()

            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            bHasTransaction = False
        End If
        ' Runs even when the save fails. The return value is False when input checks or the save fail.
        UpdateBackTOLHSList()
        Return bHasTransaction
    End Function

    ''' <summary>
    ''' Returns early for a draft that has no revision number, so unsaved drafts never reach the
    ''' lists.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()

        'If this is saved a draft doc then simply just return nothing.
        If (msTxnNo.Trim = CONST_DRAFT) AndAlso (mlRevTxnNo = -1) Then Exit Sub

        Dim objSalesComm As SalesComm


        Dim rowIndex As Integer = -1
        Dim drNew As DataRow = Nothing

        ' Finds the saved transaction in the picking lookup's view and refreshes its revision
        ' number and status in place.
        rowIndex = glkPickingList.Properties.View.LocateByValue(0, glkPickingList.Properties.View.Columns(strTxnNo), msTxnNo)
        If glkPickingList.Properties.View.IsValidRowHandle(rowIndex) Then
            glkPickingList.Properties.View.SetRowCellValue(rowIndex, strRevTxnNo, mlRevTxnNo)
            glkPickingList.Properties.View.SetRowCellValue(rowIndex, strStatus, txtStatus.Text)
            glkPickingList.Properties.View.RefreshRow(rowIndex)
        End If


        ' The transaction list is filtered by status. If the filter is blank or matches the new
        ' status, the row is updated, or added when missing. Otherwise the row no longer belongs
        ' in the list and is deleted.
        If cboStatus.Text.Trim = String.Empty Or txtStatus.Text.Equals(cboStatus.Text) Then
            rowIndex = Me.GridViewTxnList.LocateByValue(0, Me.gcTxnNo, msTxnNo)

            If Me.GridViewTxnList.IsValidRowHandle(rowIndex) Then
                GridViewTxnList.SetRowCellValue(rowIndex, strRevTxnNo, mlRevTxnNo)
                GridViewTxnList.SetRowCellValue(rowIndex, strStatus, txtStatus.Text)
                GridViewTxnList.RefreshRow(rowIndex)
            Else
                Dim sSearchBy As String = Common.GetString(Me.cmbSearchBy.EditValue).Trim.ToUpper
                ' A missing row is added only when searching by sales order number, with today's
                ' date as the transaction date.
                If sSearchBy = strSONo Then
                    drNew = m_dsSalesPickingList.Tables(0).NewRow
                    drNew.Item(strSONo) = txtSoNo.Text.Trim
                    drNew.Item(strTxnNo) = msTxnNo
                    drNew.Item(strStatus) = txtStatus.Text
                    drNew.Item(strTxnDate) = System.DateTime.Today
                    drNew.Item(strRevTxnNo) = mlRevTxnNo
                    m_dsSalesPickingList.Tables(0).Rows.Add(drNew)


                End If

            End If
        Else
            rowIndex = Me.GridViewTxnList.LocateByValue(0, Me.gcTxnNo, msTxnNo)

            If GridViewTxnList.IsValidRowHandle(rowIndex) Then
                GridViewTxnList.DeleteRow(rowIndex)
                GridViewTxnList.PostEditor()
            End If
        End If

        ' Builds the list's table style only when the grid has no data source yet.
        If gcTxnList.DataSource Is Nothing Then
            CreateLHSGridTableStyle()
        End If


        ' Passes the updated list and the sales order number to SalesComm, which removes that
        ' order from the list if it is fully picked.
        objSalesComm = New SalesComm
        objSalesComm.RemoveSalesOrderIfFullyPicked(SQLConnString, m_dsSalesPickingList, txtSoNo.Text, CurrentCompanyID)
        objSalesComm = Nothing

    End Sub


    ''' <summary>
    ''' Acts only when row i has no docItemID. It adds up the quantity for row i's product and
    ''' warehouse across all non-deleted rows of the grid's table, dividing each order quantity by
    ''' its conversion factor, or by 1 when the factor is 0. It writes the total back to row i, or
    ''' DBNull when it is 0, and returns it. Example: quantities 12 and 6 with factors 6 and 0 give
    ''' 12/6 + 6/1 = 8. A row with a docItemID gets the Double default, 0.
    ''' </summary>
    Protected Function GetPickingQtyForRowWhereSerialIsEmpty(ByVal i As Integer) As Double

        ' When row i has a serial number, only rows that also carry a serial number are counted.
        If gv.GetRowCellValue(i, colSerialNo).ToString.Trim <> String.Empty Then
            If gv.GetRowCellValue(i, docItemID).ToString.Trim = String.Empty Then

                Dim eachRow As DataRow
                Dim lPickingQty As Double = 0

                For Each eachRow In TryCast(gv.DataSource, DataView).Table.Rows
                    If eachRow.RowState <> DataRowState.Deleted AndAlso _
                    GetString(eachRow(strProductID)) = gv.GetRowCellValue(i, colProductID).ToString AndAlso _
                    GetString(eachRow(intWarehouseID)) = gv.GetRowCellValue(i, colWarehouse).ToString AndAlso _
                    GetString(eachRow(strSerialNo)).Trim <> String.Empty Then
                        If GetDouble(eachRow(strPickingForCBUOM)) <> 0 Then
                            lPickingQty = lPickingQty + GetDouble(eachRow(strPickingOrderQty)) / GetDouble(eachRow(strPickingForCBUOM))
                        Else
                            lPickingQty = lPickingQty + GetDouble(eachRow(strPickingOrderQty)) / 1
                        End If

                    End If
                Next

                If lPickingQty = 0 Then
                    gv.SetRowCellValue(i, colPickingQty, DBNull.Value)
                Else
                    gv.SetRowCellValue(i, colPickingQty, lPickingQty)
                End If

                Return lPickingQty
            End If
        ElseIf gv.GetRowCellValue(i, docItemID).ToString.Trim = String.Empty Then

            Dim eachRow As DataRow
            Dim lPickingQty As Double = 0

            For Each eachRow In TryCast(gv.DataSource, DataView).Table.Rows
                If eachRow.RowState <> DataRowState.Deleted AndAlso _
                GetString(eachRow(strProductID)) = gv.GetRowCellValue(i, colProductID).ToString AndAlso _
                GetString(eachRow(intWarehouseID)) = gv.GetRowCellValue(i, colWarehouse).ToString Then
                    If GetDouble(eachRow(strPickingForCBUOM)) <> 0 Then
                        lPickingQty = lPickingQty + GetDouble(eachRow(strPickingOrderQty)) / GetDouble(eachRow(strPickingForCBUOM))
                    Else
                        lPickingQty = lPickingQty + GetDouble(eachRow(strPickingOrderQty)) / 1
                    End If

                End If
            Next

            If lPickingQty = 0 Then
                gv.SetRowCellValue(i, colPickingQty, DBNull.Value)
            Else
                gv.SetRowCellValue(i, colPickingQty, lPickingQty)
            End If

            Return lPickingQty
        End If

    End Function

    ''' <summary>
    ''' Reads the row's docItemID and returns column sCol from the first source row whose ID
    ''' matches. When the ID is -1 or no row matches, it returns a new plain Object, not Nothing.
    ''' </summary>
    Private Function GetValueFromLinkSerial(ByVal rowHandle As Integer, ByVal sCol As String) As Object
        Dim oResult As New Object
        Dim ID As Integer
        ID = GetInteger(gv.GetRowCellValue(rowHandle, docItemID))

        If ID <> -1 Then

            ' Builds a filter such as "ID =5" over the grid's underlying table.
            Dim results As DataRow() = TryCast(gc.DataSource, DataView).Table.[Select]("ID =" & ID.ToString & "")
            If results.Length > 0 Then
                oResult = results(0).Item(sCol)
            End If

        End If

        Return oResult

    End Function

#End Region


End Class
