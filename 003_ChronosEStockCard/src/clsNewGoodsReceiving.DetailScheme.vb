' Builds the in-memory layout for goods receiving detail rows, checks a received quantity against
' purchase order lines, and prepares a detail row for insertion. FillGoodsReceivingDetailScheme
' creates a main detail table and a leaner temp table, both named and keyed by the shared field
' constants. IsPurchaseOrderOverReceived spreads a received quantity across the latest revision's
' order lines and reports whether any of it is left over.
' ReturnCorrectRowForInsertIntoGoodsReceivingDetail resets a target row to blanks and then copies
' only a few linking and sync fields from a proposed row.
Imports System.Data.SqlClient

Partial Public Class clsNewGoodsReceiving

    ''' <summary>
    ''' Because ds is ByRef, the caller's variable ends up pointing to a brand-new DataSet, and any
    ''' DataSet it held before is dropped rather than cleared. Columns added without a type default
    ''' to String in ADO.NET, so ReceivedQty, OrderQty and the id or code columns hold text, while
    ''' the quantity, date and flag columns are typed.
    ''' </summary>
    Public Shared Sub FillGoodsReceivingDetailScheme(ByRef ds As DataSet)

        ' Other references to the old DataSet keep its old tables, because only this variable is
        ' reassigned.
        ds = Nothing
        ds = New DataSet

        ' This main detail table has an Integer Id and also carries remarks, scheduling flags,
        ' expiry and audit columns that the temp table does not have.
        ds.Tables.Add(conconst_tb_GoodsReceivingDetail)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_Id, GetType(Integer))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_GrnNo)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_DocHdrNo)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_PoDtlId)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conConst_fld_PoDeliveryScheduleId)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_ItemCode)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_lDescription)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_Uom)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_UomConfigure)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_ScheduledQty, GetType(Double))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_DeliveredQty, GetType(Double))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_ScheduledDeliveryDate, GetType(DateTime))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_ReceivedQty)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_OrderQty)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_BatchNo)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_SerialNo)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_Location)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_Remarks)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_DeliveryDateScheduled, GetType(DateTime))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_ReceivedDeliveryDate, GetType(DateTime))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_bChangeDeliveryDate, GetType(Boolean))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_bChangeQty, GetType(Boolean))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_XPDate, GetType(DateTime))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_DateModified, GetType(DateTime))
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_CreatedBy)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_ModifiedBy)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_DeviceId)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_UserId)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_Status)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_Reference)

        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_rowguid)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_LastModifiedTime)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_CompanyId)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_RevisionNo)
        ds.Tables(conconst_tb_GoodsReceivingDetail).Columns.Add(conconst_fld_QtyPerBaseUOM, GetType(Double))

        ' The temp table is keyed by TempId instead of Id and repeats the detail columns only
        ' through Location, then the sync columns and QtyPerBaseUOM, so code that copies between
        ' the two tables must skip the columns the temp table lacks.
        ds.Tables.Add(conconst_tb_GoodsReceivingDetailTemp)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_TempId, GetType(Integer))
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_GrnNo)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_DocHdrNo)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_PoDtlId)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conConst_fld_PoDeliveryScheduleId)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_ItemCode)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_lDescription)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_Uom)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_UomConfigure)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_ScheduledQty, GetType(Double))
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_DeliveredQty, GetType(Double))
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_ScheduledDeliveryDate, GetType(DateTime))
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_ReceivedQty)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_OrderQty)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_BatchNo)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_SerialNo)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_Location)

        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_rowguid)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_LastModifiedTime)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_CompanyId)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_RevisionNo)
        ds.Tables(conconst_tb_GoodsReceivingDetailTemp).Columns.Add(conconst_fld_QtyPerBaseUOM, GetType(Double))

    End Sub

    ''' <summary>
    ''' Walks the order lines and lets each one absorb part of ReceivedQty, which is given in the
    ''' UOM passed in, up to its remaining scheduled quantity. It returns True when some quantity is
    ''' still unassigned after the last line, and also when a SqlException occurs. The connection is
    ''' closed in Finally on every path.
    ''' </summary>
    Public Shared Function IsPurchaseOrderOverReceived(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal PurchaseOrderNo As String, ByVal ReceivedQty As Double, ByVal ItemCode As String, ByVal UOM As String) As Boolean
        Try
            dbconn.OpenDB()
            Dim mDataset As New DataSet
            Dim mDataAdapter As New SqlDataAdapter
            mDataAdapter.SelectCommand = New SqlCommand
            mDataAdapter.SelectCommand.Connection = dbconn.DBConnection
            mDataAdapter.SelectCommand.CommandType = CommandType.Text
            Dim poRevision As Integer = 0
            ' Only lines of the newest revision of this order are read, so quantities recorded
            ' against earlier revisions are not considered here.
            poRevision = clsNewPurchaseOrder.GetLatestRevisioNo(dbconn, PurchaseOrderNo, company_id)
            ' The filter uses company and revision only, with both values concatenated into the
            ' SQL text.
            mDataAdapter.SelectCommand.CommandText = "Select ItemCode, LineNum, OrderedQty, RevisionNo,UomConfigure from PurchaseOrderDtl Where CompanyId=" _
                                & company_id.ToString & " and RevisionNo=" & poRevision.ToString & ""
            mDataAdapter.Fill(mDataset)

            ' This running value is the quantity not yet assigned to any line, kept in the
            ' caller's UOM.
            Dim totalReceivedQty As Double = ReceivedQty

            If mDataset.Tables.Count > 0 Then
                If mDataset.Tables(0).Rows.Count > 0 Then
                    For Each row As DataRow In mDataset.Tables(0).Rows
                        Dim deliveredQty As Double = 0
                        ' Deleted rows are skipped, and once nothing remains the later rows are
                        ' passed over.
                        If row.RowState <> DataRowState.Deleted AndAlso totalReceivedQty > 0 Then
                            Dim receivedQtyPerBaseUOM As Double = 1

                            ' The comparison is ordinal and case-sensitive, so the same UOM
                            ' written in different letter case still triggers the conversion
                            ' lookup. The factor stays 1 when the UOMs match.
                            If Not row.Item("UomConfigure").ToString.Equals(UOM) Then
                                Dim SQLstring As String = "select di.QtyPerBaseUOM from Items i,DataConfiguration d,UomConfigureDtl di where di.UOMNtUCC = d.Code " _
                                    & "AND i.CompanyId = d.CompanyId AND i.CompanyId=di.CompanyId AND di.CompanyId=@DtlCompanyId" _
                                    & " AND i.CompanyId=" & company_id.ToString & " AND i.ObjId = d.ObjId AND i.ObjId=di.ObjId " & _
                                    " AND i.ItemCode = @ItemCode " _
                                    & "AND di.UOM = @UOM"

                                Dim qtyCmd As New SqlCommand
                                dbconn.OpenDB()
                                qtyCmd.Connection = dbconn.DBConnection
                                qtyCmd.CommandText = SQLstring
                                qtyCmd.Parameters.AddWithValue("@DtlCompanyId", row.Item("CompanyId"))
                                ' A Nothing item code or UOM is sent as an empty string.
                                qtyCmd.Parameters.AddWithValue("@ItemCode", If(ItemCode, String.Empty))
                                qtyCmd.Parameters.AddWithValue("@UOM", If(UOM, String.Empty))

                                Dim qtyScalar As Object = qtyCmd.ExecuteScalar

                                ' If the query finds no row or returns NULL, the factor stays 1
                                ' and the quantity is used unconverted.
                                If Not qtyScalar Is Nothing AndAlso Not Convert.IsDBNull(qtyScalar) Then
                                    receivedQtyPerBaseUOM = CDbl(qtyScalar)
                                End If
                            End If

                            ' Despite its name, this holds the amount the current line absorbs.
                            Dim overreceivedQty As Double = 0
                            'over receive case - new behavior (no partial receiving qty but no lost of qty in base UOM)
                            If Math.Round(GetDouble(row.Item(conconst_fld_DeliveredQty)) + CDbl(totalReceivedQty / receivedQtyPerBaseUOM), gc_NumOfDecimalPlaces) > Math.Round(GetDouble(row.Item(conConst_fld_ScheduledQty)), gc_NumOfDecimalPlaces) Then
                                overreceivedQty = GetDouble(row.Item(conconst_fld_ScheduledQty)) - GetDouble(row.Item(conconst_fld_DeliveredQty))
                                totalReceivedQty = totalReceivedQty - overreceivedQty
                            ElseIf GetDouble(row.Item(conconst_fld_DeliveredQty)) + CDbl(totalReceivedQty / receivedQtyPerBaseUOM) = GetDouble(row.Item(conconst_fld_ScheduledQty)) Then
                                overreceivedQty = GetDouble(row.Item(conconst_fld_ScheduledQty)) - GetDouble(row.Item(conconst_fld_DeliveredQty))
                                totalReceivedQty = 0
                            ElseIf Math.Round(GetDouble(row.Item(conconst_fld_DeliveredQty)), gc_NumOfDecimalPlaces) + Math.Round(CDbl(totalReceivedQty / receivedQtyPerBaseUOM), gc_NumOfDecimalPlaces) < Math.Round(GetDouble(row.Item(conconst_fld_ScheduledQty)), gc_NumOfDecimalPlaces) Then
                                overreceivedQty = CDbl(totalReceivedQty / receivedQtyPerBaseUOM)
                                totalReceivedQty = totalReceivedQty - overreceivedQty * receivedQtyPerBaseUOM
                            End If
                        End If
                    Next
                End If
            End If

            mDataAdapter.Dispose()
            mDataset.Dispose()

            ' Any positive leftover, even a tiny floating-point residue, counts as over-received.
            If totalReceivedQty > 0 Then
                Return True
            Else
                Return False
            End If
        Catch sqlEx As SqlException
            ' Only SqlException is caught, and it is reported as over-received. Other exceptions
            ' propagate after Finally runs.
            Return True '' over received
        Finally
            dbconn.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Builds a row with mostly blank values so that the data carried forward is the order line id,
    ''' the scheduled delivery date (stored as the received date), and the sync and revision fields.
    ''' </summary>
    Public Shared Sub ReturnCorrectRowForInsertIntoGoodsReceivingDetail(ByVal _RowToInsert As DataRow, ByVal _ProposedRow As DataRow)

        ' This helper runs first so that each explicit assignment below overrides whatever it has
        ' set.
        AddDBNullValueIntoDataRow(_RowToInsert)
        _RowToInsert.Item(conconst_fld_PoDtlId) = _ProposedRow.Item(conconst_fld_PoDtlId)
        ' Text columns are blanked with String.Empty, while typed Double and DateTime columns get
        ' DBNull, since an empty string cannot be stored in them.
        _RowToInsert.Item(conConst_fld_PoDeliveryScheduleId) = String.Empty
        _RowToInsert.Item(conconst_fld_DocHdrNo) = DBNull.Value
        _RowToInsert.Item(conconst_fld_ItemCode) = String.Empty
        _RowToInsert.Item(conconst_fld_lDescription) = String.Empty

        _RowToInsert.Item(conconst_fld_Uom) = String.Empty
        _RowToInsert.Item(conconst_fld_ScheduledQty) = DBNull.Value
        _RowToInsert.Item(conconst_fld_DeliveredQty) = DBNull.Value
        _RowToInsert.Item(conconst_fld_ScheduledDeliveryDate) = DBNull.Value

        ' ReceivedQty is an untyped (String) column in the detail layout, so it can take an empty
        ' string.
        _RowToInsert.Item(conconst_fld_ReceivedQty) = String.Empty

        _RowToInsert.Item(conconst_fld_DeliveryDateScheduled) = DBNull.Value
        ' Fields are crossed here: the proposed row's scheduled date becomes this row's received
        ' delivery date, and the scheduled date field is left null.
        _RowToInsert.Item(conconst_fld_ReceivedDeliveryDate) = _ProposedRow.Item(conconst_fld_DeliveryDateScheduled)

        ' rowguid is blanked rather than copied, so the new row does not reuse the proposed row's
        ' sync identity.
        _RowToInsert.Item(conconst_fld_rowguid) = String.Empty
        ' Last-modified time, company and revision are copied as they are, which keeps the new row
        ' tied to the same company and order revision as the proposed row.
        _RowToInsert.Item(conconst_fld_LastModifiedTime) = _ProposedRow.Item(conconst_fld_LastModifiedTime)
        _RowToInsert.Item(conconst_fld_CompanyId) = _ProposedRow.Item(conconst_fld_CompanyId)
        _RowToInsert.Item(conconst_fld_RevisionNo) = _ProposedRow.Item(conconst_fld_RevisionNo)

    End Sub

End Class
