' Builds and submits one stock-edit transaction from the form: a header audit record taken from
' the form's text, spin and date editors, plus one record per row of the two grid tables in
' dsStockEdit. The method treats the transaction as new when txtStatus is empty, and as existing
' otherwise. It takes the transaction number from GetSeqByName for a new transaction, or from
' txtTxnNO for an existing one. It stages every record through oStockEdit's Add methods, and a
' single SaveTxn call then writes them. For a new transaction each grid row is paired with the row
' at the same index in dsStockEditOriginal, so both the before and after values are staged. Rows
' the grid reports as Modified get a persistent "1" in hidden_reserve_col16, and AcceptChanges
' runs only after SaveTxn succeeds.
#Region "Imports"

Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports Chronos


#End Region

Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Returns True only when execution reaches the end. Every early Exit Function, a failed
    ''' SaveTxn and any exception leave the default False, so callers can read False as a save that
    ''' did not complete. The method depends on state shared with the rest of the form: oStockEdit
    ''' as the staging object, dsStockEdit as the grid's current data, dsStockEditOriginal as the
    ''' snapshot it is paired with, and txtStatus/txtTxnNO as the switch between a new and an
    ''' existing transaction.
    ''' </summary>
    Private Function SaveStockEdit() As Boolean
        ' Row index shared by both loops; each For statement restarts it at 0.
        Dim Line As Integer
        ' Transaction number stamped on the header and on every staged row. It comes from the
        ' sequence for a new transaction, or from txtTxnNO for an existing one.
        Dim RecCnt As Integer
        ' Header record describing the transaction as a whole; exactly one is built and staged per
        ' call that gets past the number checks.
        Dim drEdit As clsStockEdit.EditAuditTable

        ' Any exception from parsing, row lookup, staging or SaveTxn is caught below, so the
        ' method never throws to its caller.
        Try

            ' Commits the value still open in the active grid cell into dsStockEdit. Without this,
            ' a cell the user is typing in when Save is pressed would be missed by the loops
            ' below, and its row might not show as Modified.
            gvStockEdit.PostEditor()

            ' Runs before any Add call, so whatever it clears cannot include records built in this
            ' pass; the same oStockEdit object is reused from one save to the next.
            Call oStockEdit.ClearAllRow()

            ' A fresh header object per call, so fields set only in one branch (creator or update
            ' time) start unset in the other.
            drEdit = New clsStockEdit.EditAuditTable
            ' An empty status means the transaction has never been saved. After a successful first
            ' save the status becomes Active, so the next call takes the Else branch and updates
            ' the same number.
            If txtStatus.Text = "" Then
                ' Requests the next value of the stock_edit sequence for the user's company over
                ' the client connection; the result becomes the new transaction number. The last
                ' argument is passed as Nothing.
                RecCnt = GetSeqByName(oAppUser.oClientCon, "stock_edit", oAppUser.CompanyID, Nothing)

                ' A result below 1 is treated as no usable number: the method returns False before
                ' anything is staged, and shows no message itself.
                If RecCnt < 1 Then
                    Exit Function
                Else
                    ' Only a new transaction sets the creator and TxnDatetime; the update branch
                    ' leaves both unassigned on this record.
                    drEdit.CreatorUserID = oAppUser.oUser.UserID
                    ' The timestamp is the literal text getdate(), assigned as-is rather than a
                    ' date computed on the client.
                    drEdit.TxnDatetime = "getdate()"
                    drEdit.UpdateUserID = oAppUser.oUser.UserID
                End If
            Else
                ' An existing transaction needs its number on screen. If it is missing, the user
                ' gets the empty-number alert and the method returns False with nothing staged
                ' except the cleared state.
                If txtTxnNO.Text = "" Then
                    ' The alert uses the form's LookAndFeel so it matches the DevExpress skin of
                    ' the form.
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_TXN_NO_IS_EMPTY, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Exit Function
                Else
                    ' The text is trimmed before conversion, so " 42 " gives 42. Text that is not
                    ' a whole number makes CType throw, which the Catch reports as an error, and
                    ' the method returns False.
                    RecCnt = CType(txtTxnNO.Text.Trim(), Integer)
                    drEdit.UpdateUserID = oAppUser.oUser.UserID
                    ' Only the update path sets UpdateDatetime, again as the literal text
                    ' getdate().
                    drEdit.UpdateDatetime = "getdate()"
                End If
            End If
            ' Both branches meet here: the header carries the chosen number, and status 1 is
            ' written on every save, new or update.
            drEdit.TxnNo = RecCnt
            drEdit.StatusID = 1
            ' Unlike the reserve text fields below, the remark is stored without trimming.
            drEdit.Remark = txtRemark.Text
            drEdit.CompanyID = oAppUser.CompanyID
            ' Eight free-text reserve editors map to header reserve columns 1 through 8, each
            ' trimmed.
            drEdit.ReserveCol1 = TextEdit1.Text.Trim
            drEdit.ReserveCol2 = TextEdit2.Text.Trim
            drEdit.ReserveCol3 = TextEdit3.Text.Trim
            drEdit.ReserveCol4 = TextEdit4.Text.Trim
            drEdit.ReserveCol5 = TextEdit5.Text.Trim
            drEdit.ReserveCol6 = TextEdit6.Text.Trim
            drEdit.ReserveCol7 = TextEdit7.Text.Trim
            drEdit.ReserveCol8 = TextEdit8.Text.Trim

            ' A spin editor whose text is blank stores 0 instead of its Value; otherwise the Value
            ' is converted to Double. For example, blank text gives 0, and text showing 3.5 gives
            ' 3.5.
            If SpinEdit1.Text.Trim() <> String.Empty Then
                drEdit.ReserveCol9 = Convert.ToDouble(SpinEdit1.Value)
            Else
                drEdit.ReserveCol9 = 0
            End If

            If SpinEdit2.Text.Trim() <> String.Empty Then
                drEdit.ReserveCol10 = Convert.ToDouble(SpinEdit2.Value)
            Else
                drEdit.ReserveCol10 = 0
            End If

            If SpinEdit3.Text.Trim() <> String.Empty Then
                drEdit.ReserveCol11 = Convert.ToDouble(SpinEdit3.Value)
            Else
                drEdit.ReserveCol11 = 0
            End If

            If SpinEdit4.Text.Trim() <> String.Empty Then
                drEdit.ReserveCol12 = Convert.ToDouble(SpinEdit4.Value)
            Else
                drEdit.ReserveCol12 = 0
            End If

            ' The date is parsed from the editor text, formatted with the user's sEnUsDateFormat
            ' and parsed back, so the stored value holds only what that format string keeps.
            If DateEdit1.Text.Trim() <> String.Empty Then
                drEdit.ReserveCol13 = CDate(Format(CDate(DateEdit1.Text), oAppUser.sEnUsDateFormat))
            Else
                ' Blank text stores Nothing rather than any date, and the same rule applies to the
                ' second date editor.
                drEdit.ReserveCol13 = Nothing
            End If

            If DateEdit2.Text.Trim() <> String.Empty Then
                drEdit.ReserveCol14 = CDate(Format(CDate(DateEdit2.Text), oAppUser.sEnUsDateFormat))
            Else
                drEdit.ReserveCol14 = Nothing
            End If

            ' The memo editor's trimmed text fills the fifteenth reserve column, after the eight
            ' text, four numeric and two date columns.
            drEdit.ReserveCol15 = MemoEdit1.Text.Trim

            ' The header is staged before any row, and only once per call.
            Call oStockEdit.AddEidtAuditRow(drEdit)


            '---- insert all line------'
            For Line = 0 To dsStockEdit.Tables(0).Rows.Count - 1

                ' A new record per iteration means a nullable field skipped for a DBNull cell
                ' cannot inherit the previous row's value.
                Dim drEditse As clsStockEdit.EditStockTable
                drEditse = New clsStockEdit.EditStockTable

                ' For a new transaction, the pre-edit copy of this row is staged first, taken from
                ' dsStockEditOriginal at the same index; an update call stages only current rows.
                ' The two tables are matched by position alone, so the original table needs a row
                ' at every index the grid table has. Otherwise the lookup throws and the Catch
                ' ends the save with False.
                If txtStatus.Text = "" Then

                    ' The original copy carries the same number and type as the current row, so
                    ' the pair can only be told apart by its field values and position.
                    drEditse.TxnNo = RecCnt
                    drEditse.TxnType = "stock"
                    ' Text fields go through ToString, so a DBNull cell becomes an empty string
                    ' rather than being skipped.
                    drEditse.SerialNo = dsStockEditOriginal.Tables(0).Rows(Line)("serial_No").ToString()
                    drEditse.BatchNo = dsStockEditOriginal.Tables(0).Rows(Line)("batch_no").ToString()
                    drEditse.LotNo = dsStockEditOriginal.Tables(0).Rows(Line)("lot_no").ToString()
                    drEditse.OrderNo = dsStockEditOriginal.Tables(0).Rows(Line)("order_no").ToString()

                    ' Nullable fields are set only when the cell holds a value. For DBNull, the
                    ' property keeps whatever a new EditStockTable starts with.
                    If dsStockEditOriginal.Tables(0).Rows(Line)("produce_date") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("produce_date")) = False Then
                        ' The stored value is read as text, parsed, formatted with sEnUsDateFormat
                        ' and parsed again, normalising it to that format.
                        drEditse.ProduceDate = CDate(Format(CDate(dsStockEditOriginal.Tables(0).Rows(Line)("produce_date").ToString()), oAppUser.sEnUsDateFormat))
                    End If
                    If dsStockEditOriginal.Tables(0).Rows(Line)("expiry_date") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("expiry_date")) = False Then
                        drEditse.ExpiryDate = CDate(Format(CDate(dsStockEditOriginal.Tables(0).Rows(Line)("expiry_date").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(0).Rows(Line)("unit_price") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("unit_price")) = False Then
                        ' Prices are parsed from their text form and rounded to
                        ' iPriceDecimalPlace; with 2 places, 12.3456 becomes 12.35.
                        drEditse.UnitPrice = Math.Round(Double.Parse(dsStockEditOriginal.Tables(0).Rows(Line)("unit_price").ToString()), oAppUser.iPriceDecimalPlace)
                    End If

                    ' Currency fields are plain text and have no DBNull check, because ToString
                    ' already turns DBNull into an empty string.
                    drEditse.UnitCurrency = dsStockEditOriginal.Tables(0).Rows(Line)("unit_currency").ToString()

                    If dsStockEditOriginal.Tables(0).Rows(Line)("selling_price") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("selling_price")) = False Then
                        drEditse.SellingPrice = Math.Round(Double.Parse(dsStockEditOriginal.Tables(0).Rows(Line)("selling_price").ToString()), oAppUser.iPriceDecimalPlace)
                    End If

                    drEditse.SellingCurrency = dsStockEditOriginal.Tables(0).Rows(Line)("selling_currency").ToString()
                    drEditse.Remark = dsStockEditOriginal.Tables(0).Rows(Line)("remark").ToString()

                    drEditse.OurDONo = dsStockEditOriginal.Tables(0).Rows(Line)("our_do_no").ToString()
                    drEditse.VDONo = dsStockEditOriginal.Tables(0).Rows(Line)("v_do_no").ToString()
                    drEditse.OurPONo = dsStockEditOriginal.Tables(0).Rows(Line)("our_po_no").ToString()
                    drEditse.CustPONo = dsStockEditOriginal.Tables(0).Rows(Line)("cust_po_no").ToString()
                    drEditse.OurInvoiceNo = dsStockEditOriginal.Tables(0).Rows(Line)("our_invoice_no").ToString()
                    drEditse.VInvoiceNo = dsStockEditOriginal.Tables(0).Rows(Line)("v_invoice_no").ToString()
                    drEditse.WONo = dsStockEditOriginal.Tables(0).Rows(Line)("wo_no").ToString()
                    drEditse.Packing = dsStockEditOriginal.Tables(0).Rows(Line)("packing").ToString()
                    drEditse.SuppName = dsStockEditOriginal.Tables(0).Rows(Line)("supp_name").ToString()
                    drEditse.CustName = dsStockEditOriginal.Tables(0).Rows(Line)("cust_name").ToString()
                    drEditse.RefNo = dsStockEditOriginal.Tables(0).Rows(Line)("ref_no").ToString()
                    drEditse.CustInvoiceNo = dsStockEditOriginal.Tables(0).Rows(Line)("cust_invoice_no").ToString()
                    drEditse.ProdStage = dsStockEditOriginal.Tables(0).Rows(Line)("prod_stage").ToString()

                    If dsStockEditOriginal.Tables(0).Rows(Line)("warranty_start") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("warranty_start")) = False Then
                        drEditse.WarrantyStart = CDate(Format(CDate(dsStockEditOriginal.Tables(0).Rows(Line)("warranty_start").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(0).Rows(Line)("warranty_end") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("warranty_end")) = False Then
                        drEditse.WarrantyEnd = CDate(Format(CDate(dsStockEditOriginal.Tables(0).Rows(Line)("warranty_end").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    ' The update user and time come from the row itself, not from the current
                    ' user. update_datetime is converted with sDateTimeFormat instead of the
                    ' sEnUsDateFormat used for the other dates, and it has no DBNull test before
                    ' CDate.
                    drEditse.UpdateUserID = dsStockEditOriginal.Tables(0).Rows(Line)("update_user_id").ToString()
                    drEditse.UpdateDatetime = CDate(Format(CDate(dsStockEditOriginal.Tables(0).Rows(Line)("update_datetime").ToString()), oAppUser.sDateTimeFormat))

                    drEditse.ReserveCol1 = dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col1").ToString()
                    drEditse.ReserveCol2 = dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col2").ToString()
                    drEditse.ReserveCol3 = dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col3").ToString()
                    drEditse.ReserveCol4 = dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col4").ToString()
                    drEditse.ReserveCol5 = dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col5").ToString()
                    drEditse.ReserveCol6 = dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col6").ToString()

                    ' Reserve columns 1 to 6 are text, 7 and 8 are dates, and 9 and 10 are
                    ' booleans; the same split repeats for the out_reserve columns.
                    If dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col7") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col7")) = False Then
                        drEditse.ReserveCol7 = CDate(Format(CDate(dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col7").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col8") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col8")) = False Then
                        drEditse.ReserveCol8 = CDate(Format(CDate(dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col8").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    ' CBool converts the cell value directly without going through text, so
                    ' numeric 0 maps to False and any other number to True.
                    If dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col9") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col9")) = False Then
                        drEditse.ReserveCol9 = CBool(dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col9"))
                    End If

                    If dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col10") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col10")) = False Then
                        drEditse.ReserveCol10 = CBool(dsStockEditOriginal.Tables(0).Rows(Line)("reserve_col10"))
                    End If

                    ' The out_reserve columns mirror the reserve columns one for one, with the
                    ' same text, date and boolean handling.
                    drEditse.OutReserveCol1 = dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col1").ToString()
                    drEditse.OutReserveCol2 = dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col2").ToString()
                    drEditse.OutReserveCol3 = dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col3").ToString()
                    drEditse.OutReserveCol4 = dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col4").ToString()
                    drEditse.OutReserveCol5 = dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col5").ToString()
                    drEditse.OutReserveCol6 = dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col6").ToString()

                    If dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col7") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col7")) = False Then
                        drEditse.OutReserveCol7 = CDate(Format(CDate(dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col7").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col8") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col8")) = False Then
                        drEditse.OutReserveCol8 = CDate(Format(CDate(dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col8").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col9") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col9")) = False Then
                        drEditse.OutReserveCol9 = CBool(dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col9"))
                    End If

                    If dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col10") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col10")) = False Then
                        drEditse.OutReserveCol10 = CBool(dsStockEditOriginal.Tables(0).Rows(Line)("out_reserve_col10"))
                    End If

                    ' ItemDesc is filled from item_code and itemSpec from item_desc; GetString and
                    ' GetDouble read the remaining item, task and quantity cells.
                    drEditse.ItemDesc = GetString(dsStockEditOriginal.Tables(0).Rows(Line)("item_code"))
                    drEditse.qty = GetDouble(dsStockEditOriginal.Tables(0).Rows(Line)("qty"))
                    drEditse.reserve_qty = GetDouble(dsStockEditOriginal.Tables(0).Rows(Line)("reserve_qty"))
                    drEditse.itemSpec = GetString(dsStockEditOriginal.Tables(0).Rows(Line)("item_desc"))
                    drEditse.item_group = GetString(dsStockEditOriginal.Tables(0).Rows(Line)("item_group"))
                    drEditse.item_category = GetString(dsStockEditOriginal.Tables(0).Rows(Line)("item_category"))
                    drEditse.item_epc = GetString(dsStockEditOriginal.Tables(0).Rows(Line)("item_epc"))
                    drEditse.item_dimension = GetString(dsStockEditOriginal.Tables(0).Rows(Line)("item_dimension"))
                    drEditse.item_manufacturer = GetString(dsStockEditOriginal.Tables(0).Rows(Line)("item_manufacturer"))
                    drEditse.txntask = GetString(dsStockEditOriginal.Tables(0).Rows(Line)("txntask"))
                    drEditse.txn_task_code = GetString(dsStockEditOriginal.Tables(0).Rows(Line)("txn_task_code"))

                    ' Staged immediately before the current version of the same row, so for a new
                    ' transaction the stock rows arrive as original/current pairs.
                    Call oStockEdit.AddEditStockRow(drEditse)

                End If

                ' Reuses the variable for a new record holding the current grid values; this
                ' record is staged on every save, new or update.
                drEditse = New clsStockEdit.EditStockTable
                drEditse.TxnNo = RecCnt
                drEditse.TxnType = "stock"

                ' RowState is read before this method writes to the row. Only Modified rows are
                ' flagged here; Added or Unchanged rows are not.
                If dsStockEdit.Tables(0).Rows(Line).RowState = DataRowState.Modified Then
                    drEditse.RowState = "Modified"
                    ' The flag column is added to the grid table on first need. A DataColumn added
                    ' by name alone has the String type, which is why the flag is the text "1".
                    If Not dsStockEdit.Tables(0).Columns.Contains("hidden_reserve_col16") Then
                        dsStockEdit.Tables(0).Columns.Add("hidden_reserve_col16")
                    End If
                    ' The flag is written into the data row itself, so it survives AcceptChanges
                    ' at the end of a successful save, while RowState does not.
                    dsStockEdit.Tables(0).Rows(Line)("hidden_reserve_col16") = "1"
                End If

                ' From here the current row is read exactly as the original was above, field for
                ' field, from dsStockEdit instead of the snapshot.
                drEditse.SerialNo = dsStockEdit.Tables(0).Rows(Line)("serial_No").ToString()
                drEditse.BatchNo = dsStockEdit.Tables(0).Rows(Line)("batch_no").ToString()
                drEditse.LotNo = dsStockEdit.Tables(0).Rows(Line)("lot_no").ToString()
                drEditse.OrderNo = dsStockEdit.Tables(0).Rows(Line)("order_no").ToString()

                ' Same null guard as for the original row: a DBNull date leaves the property at
                ' its initial value.
                If dsStockEdit.Tables(0).Rows(Line)("produce_date") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("produce_date")) = False Then
                    drEditse.ProduceDate = CDate(Format(CDate(dsStockEdit.Tables(0).Rows(Line)("produce_date").ToString()), oAppUser.sEnUsDateFormat))
                End If
                If dsStockEdit.Tables(0).Rows(Line)("expiry_date") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("expiry_date")) = False Then
                    drEditse.ExpiryDate = CDate(Format(CDate(dsStockEdit.Tables(0).Rows(Line)("expiry_date").ToString()), oAppUser.sEnUsDateFormat))
                End If

                ' Same rounding as the original row, so an edited price of 7.005 and its original
                ' are compared at the same number of places.
                If dsStockEdit.Tables(0).Rows(Line)("unit_price") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("unit_price")) = False Then
                    drEditse.UnitPrice = Math.Round(Double.Parse(dsStockEdit.Tables(0).Rows(Line)("unit_price").ToString()), oAppUser.iPriceDecimalPlace)
                End If

                drEditse.UnitCurrency = dsStockEdit.Tables(0).Rows(Line)("unit_currency").ToString()

                If dsStockEdit.Tables(0).Rows(Line)("selling_price") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("selling_price")) = False Then
                    drEditse.SellingPrice = Math.Round(Double.Parse(dsStockEdit.Tables(0).Rows(Line)("selling_price").ToString()), oAppUser.iPriceDecimalPlace)
                End If

                drEditse.SellingCurrency = dsStockEdit.Tables(0).Rows(Line)("selling_currency").ToString()
                drEditse.Remark = dsStockEdit.Tables(0).Rows(Line)("remark").ToString()

                drEditse.OurDONo = dsStockEdit.Tables(0).Rows(Line)("our_do_no").ToString()
                drEditse.VDONo = dsStockEdit.Tables(0).Rows(Line)("v_do_no").ToString()
                drEditse.OurPONo = dsStockEdit.Tables(0).Rows(Line)("our_po_no").ToString()
                drEditse.CustPONo = dsStockEdit.Tables(0).Rows(Line)("cust_po_no").ToString()
                drEditse.OurInvoiceNo = dsStockEdit.Tables(0).Rows(Line)("our_invoice_no").ToString()
                drEditse.VInvoiceNo = dsStockEdit.Tables(0).Rows(Line)("v_invoice_no").ToString()
                drEditse.WONo = dsStockEdit.Tables(0).Rows(Line)("wo_no").ToString()
                drEditse.Packing = dsStockEdit.Tables(0).Rows(Line)("packing").ToString()
                drEditse.SuppName = dsStockEdit.Tables(0).Rows(Line)("supp_name").ToString()
                drEditse.CustName = dsStockEdit.Tables(0).Rows(Line)("cust_name").ToString()
                drEditse.RefNo = dsStockEdit.Tables(0).Rows(Line)("ref_no").ToString()
                drEditse.CustInvoiceNo = dsStockEdit.Tables(0).Rows(Line)("cust_invoice_no").ToString()
                drEditse.ProdStage = dsStockEdit.Tables(0).Rows(Line)("prod_stage").ToString()

                If dsStockEdit.Tables(0).Rows(Line)("warranty_start") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("warranty_start")) = False Then
                    drEditse.WarrantyStart = CDate(Format(CDate(dsStockEdit.Tables(0).Rows(Line)("warranty_start").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(0).Rows(Line)("warranty_end") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("warranty_end")) = False Then
                    drEditse.WarrantyEnd = CDate(Format(CDate(dsStockEdit.Tables(0).Rows(Line)("warranty_end").ToString()), oAppUser.sEnUsDateFormat))
                End If

                ' Copied from the grid row as loaded, not stamped with the current user.
                drEditse.UpdateUserID = dsStockEdit.Tables(0).Rows(Line)("update_user_id").ToString()
                ' Same sDateTimeFormat round trip as for the original row.
                drEditse.UpdateDatetime = CDate(Format(CDate(dsStockEdit.Tables(0).Rows(Line)("update_datetime").ToString()), oAppUser.sDateTimeFormat))

                drEditse.ReserveCol1 = dsStockEdit.Tables(0).Rows(Line)("reserve_col1").ToString()
                drEditse.ReserveCol2 = dsStockEdit.Tables(0).Rows(Line)("reserve_col2").ToString()
                drEditse.ReserveCol3 = dsStockEdit.Tables(0).Rows(Line)("reserve_col3").ToString()
                drEditse.ReserveCol4 = dsStockEdit.Tables(0).Rows(Line)("reserve_col4").ToString()
                drEditse.ReserveCol5 = dsStockEdit.Tables(0).Rows(Line)("reserve_col5").ToString()
                drEditse.ReserveCol6 = dsStockEdit.Tables(0).Rows(Line)("reserve_col6").ToString()

                If dsStockEdit.Tables(0).Rows(Line)("reserve_col7") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("reserve_col7")) = False Then
                    drEditse.ReserveCol7 = CDate(Format(CDate(dsStockEdit.Tables(0).Rows(Line)("reserve_col7").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(0).Rows(Line)("reserve_col8") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("reserve_col8")) = False Then
                    drEditse.ReserveCol8 = CDate(Format(CDate(dsStockEdit.Tables(0).Rows(Line)("reserve_col8").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(0).Rows(Line)("reserve_col9") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("reserve_col9")) = False Then
                    drEditse.ReserveCol9 = CBool(dsStockEdit.Tables(0).Rows(Line)("reserve_col9"))
                End If

                If dsStockEdit.Tables(0).Rows(Line)("reserve_col10") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("reserve_col10")) = False Then
                    drEditse.ReserveCol10 = CBool(dsStockEdit.Tables(0).Rows(Line)("reserve_col10"))
                End If

                drEditse.OutReserveCol1 = dsStockEdit.Tables(0).Rows(Line)("out_reserve_col1").ToString()
                drEditse.OutReserveCol2 = dsStockEdit.Tables(0).Rows(Line)("out_reserve_col2").ToString()
                drEditse.OutReserveCol3 = dsStockEdit.Tables(0).Rows(Line)("out_reserve_col3").ToString()
                drEditse.OutReserveCol4 = dsStockEdit.Tables(0).Rows(Line)("out_reserve_col4").ToString()
                drEditse.OutReserveCol5 = dsStockEdit.Tables(0).Rows(Line)("out_reserve_col5").ToString()
                drEditse.OutReserveCol6 = dsStockEdit.Tables(0).Rows(Line)("out_reserve_col6").ToString()

                If dsStockEdit.Tables(0).Rows(Line)("out_reserve_col7") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("out_reserve_col7")) = False Then
                    drEditse.OutReserveCol7 = CDate(Format(CDate(dsStockEdit.Tables(0).Rows(Line)("out_reserve_col7").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(0).Rows(Line)("out_reserve_col8") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("out_reserve_col8")) = False Then
                    drEditse.OutReserveCol8 = CDate(Format(CDate(dsStockEdit.Tables(0).Rows(Line)("out_reserve_col8").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(0).Rows(Line)("out_reserve_col9") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("out_reserve_col9")) = False Then
                    drEditse.OutReserveCol9 = CBool(dsStockEdit.Tables(0).Rows(Line)("out_reserve_col9"))
                End If

                If dsStockEdit.Tables(0).Rows(Line)("out_reserve_col10") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(0).Rows(Line)("out_reserve_col10")) = False Then
                    drEditse.OutReserveCol10 = CBool(dsStockEdit.Tables(0).Rows(Line)("out_reserve_col10"))
                End If

                ' Same item field mapping as the original copy, so each pair lines up field for
                ' field.
                drEditse.ItemDesc = GetString(dsStockEdit.Tables(0).Rows(Line)("item_code"))
                drEditse.qty = GetDouble(dsStockEdit.Tables(0).Rows(Line)("qty"))
                drEditse.reserve_qty = GetDouble(dsStockEdit.Tables(0).Rows(Line)("reserve_qty"))
                drEditse.itemSpec = GetString(dsStockEdit.Tables(0).Rows(Line)("item_desc"))
                drEditse.item_group = GetString(dsStockEdit.Tables(0).Rows(Line)("item_group"))
                drEditse.item_category = GetString(dsStockEdit.Tables(0).Rows(Line)("item_category"))
                drEditse.item_epc = GetString(dsStockEdit.Tables(0).Rows(Line)("item_epc"))
                drEditse.item_dimension = GetString(dsStockEdit.Tables(0).Rows(Line)("item_dimension"))
                drEditse.item_manufacturer = GetString(dsStockEdit.Tables(0).Rows(Line)("item_manufacturer"))
                drEditse.txntask = GetString(dsStockEdit.Tables(0).Rows(Line)("txntask"))
                drEditse.txn_task_code = GetString(dsStockEdit.Tables(0).Rows(Line)("txn_task_code"))

                ' A row is marked Modified either because the grid says so now, or because an
                ' earlier save left "1" in the flag column. After AcceptChanges resets RowState,
                ' the flag alone keeps a previously edited row marked. For example, a row that is
                ' edited, saved, then saved again untouched is still sent as Modified.
                If dsStockEdit.Tables(0).Columns.Contains("hidden_reserve_col16") AndAlso dsStockEdit.Tables(0).Rows(Line)("hidden_reserve_col16") IsNot Nothing AndAlso dsStockEdit.Tables(0).Rows(Line)("hidden_reserve_col16").ToString().Trim() = "1" Then
                    drEditse.RowState = "Modified"
                End If

                ' Staged whether or not anything changed, so every grid row is sent with each
                ' save.
                Call oStockEdit.AddEditStockRow(drEditse)

            Next

            ' Second pass, over the movement table Tables(1), with the same field handling as the
            ' stock loop. Here the current row is staged before its original.
            For Line = 0 To dsStockEdit.Tables(1).Rows.Count - 1

                ' A new record per row, for the same reason as in the stock loop: nullable fields
                ' left unset must not carry the previous row's values.
                Dim drEditsrm As clsStockEdit.EditSRMovementTable
                drEditsrm = New clsStockEdit.EditSRMovementTable

                ' Movement rows share RecCnt with the header and stock rows; their TxnType text is
                ' sr_movement instead of stock.
                drEditsrm.TxnNo = RecCnt
                drEditsrm.TxnType = "sr_movement"

                ' Same Modified flagging as for stock rows, applied to Tables(1) and its own
                ' hidden_reserve_col16 column.
                If dsStockEdit.Tables(1).Rows(Line).RowState = DataRowState.Modified Then
                    drEditsrm.RowState = "Modified"
                    If Not dsStockEdit.Tables(1).Columns.Contains("hidden_reserve_col16") Then
                        dsStockEdit.Tables(1).Columns.Add("hidden_reserve_col16")
                    End If
                    dsStockEdit.Tables(1).Rows(Line)("hidden_reserve_col16") = "1"
                End If

                ' txn_no_sr and seq_no are copied as text, like the other non-nullable fields, so
                ' DBNull becomes an empty string.
                drEditsrm.TxnNoSR = dsStockEdit.Tables(1).Rows(Line)("txn_no_sr").ToString()
                ' The row is located only by its position in the table; txn_no_sr and seq_no are
                ' copied but never used for matching in this method.
                drEditsrm.SeqNo = dsStockEdit.Tables(1).Rows(Line)("seq_no").ToString()
                drEditsrm.SerialNo = dsStockEdit.Tables(1).Rows(Line)("serial_No").ToString()
                drEditsrm.BatchNo = dsStockEdit.Tables(1).Rows(Line)("batch_no").ToString()
                drEditsrm.LotNo = dsStockEdit.Tables(1).Rows(Line)("lot_no").ToString()
                drEditsrm.OrderNo = dsStockEdit.Tables(1).Rows(Line)("order_no").ToString()

                If dsStockEdit.Tables(1).Rows(Line)("produce_date") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("produce_date")) = False Then
                    drEditsrm.ProduceDate = CDate(Format(CDate(dsStockEdit.Tables(1).Rows(Line)("produce_date").ToString()), oAppUser.sEnUsDateFormat))
                End If
                If dsStockEdit.Tables(1).Rows(Line)("expiry_date") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("expiry_date")) = False Then
                    drEditsrm.ExpiryDate = CDate(Format(CDate(dsStockEdit.Tables(1).Rows(Line)("expiry_date").ToString()), oAppUser.sEnUsDateFormat))
                End If

                drEditsrm.Remark = dsStockEdit.Tables(1).Rows(Line)("remark").ToString()
                drEditsrm.SuppName = dsStockEdit.Tables(1).Rows(Line)("supp_name").ToString()
                drEditsrm.CustName = dsStockEdit.Tables(1).Rows(Line)("cust_name").ToString()
                drEditsrm.Packing = dsStockEdit.Tables(1).Rows(Line)("packing").ToString()
                drEditsrm.RefNo = dsStockEdit.Tables(1).Rows(Line)("ref_no").ToString()
                drEditsrm.OurPONo = dsStockEdit.Tables(1).Rows(Line)("our_po_no").ToString()
                drEditsrm.CustPONo = dsStockEdit.Tables(1).Rows(Line)("cust_po_no").ToString()
                drEditsrm.OurDONo = dsStockEdit.Tables(1).Rows(Line)("our_do_no").ToString()
                drEditsrm.VDONo = dsStockEdit.Tables(1).Rows(Line)("v_do_no").ToString()
                drEditsrm.OurInvoiceNo = dsStockEdit.Tables(1).Rows(Line)("our_invoice_no").ToString()
                drEditsrm.VInvoiceNo = dsStockEdit.Tables(1).Rows(Line)("v_invoice_no").ToString()

                ' Prices use the same rounding to iPriceDecimalPlace as the stock rows.
                If dsStockEdit.Tables(1).Rows(Line)("unit_price") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("unit_price")) = False Then
                    drEditsrm.UnitPrice = Math.Round(Double.Parse(dsStockEdit.Tables(1).Rows(Line)("unit_price").ToString()), oAppUser.iPriceDecimalPlace)
                End If

                drEditsrm.UnitCurrency = dsStockEdit.Tables(1).Rows(Line)("unit_currency").ToString()

                If dsStockEdit.Tables(1).Rows(Line)("selling_price") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("selling_price")) = False Then
                    drEditsrm.SellingPrice = Math.Round(Double.Parse(dsStockEdit.Tables(1).Rows(Line)("selling_price").ToString()), oAppUser.iPriceDecimalPlace)
                End If

                drEditsrm.SellingCurrency = dsStockEdit.Tables(1).Rows(Line)("selling_currency").ToString()
                drEditsrm.WONo = dsStockEdit.Tables(1).Rows(Line)("wo_no").ToString()
                drEditsrm.CustInvoiceNo = dsStockEdit.Tables(1).Rows(Line)("cust_invoice_no").ToString()
                drEditsrm.ProdStage = dsStockEdit.Tables(1).Rows(Line)("prod_stage").ToString()

                If dsStockEdit.Tables(1).Rows(Line)("warranty_start") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("warranty_start")) = False Then
                    drEditsrm.WarrantyStart = CDate(Format(CDate(dsStockEdit.Tables(1).Rows(Line)("warranty_start").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(1).Rows(Line)("warranty_end") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("warranty_end")) = False Then
                    drEditsrm.WarrantyEnd = CDate(Format(CDate(dsStockEdit.Tables(1).Rows(Line)("warranty_end").ToString()), oAppUser.sEnUsDateFormat))
                End If

                drEditsrm.ReserveCol1 = dsStockEdit.Tables(1).Rows(Line)("reserve_col1").ToString()
                drEditsrm.ReserveCol2 = dsStockEdit.Tables(1).Rows(Line)("reserve_col2").ToString()
                drEditsrm.ReserveCol3 = dsStockEdit.Tables(1).Rows(Line)("reserve_col3").ToString()
                drEditsrm.ReserveCol4 = dsStockEdit.Tables(1).Rows(Line)("reserve_col4").ToString()
                drEditsrm.ReserveCol5 = dsStockEdit.Tables(1).Rows(Line)("reserve_col5").ToString()
                drEditsrm.ReserveCol6 = dsStockEdit.Tables(1).Rows(Line)("reserve_col6").ToString()

                If dsStockEdit.Tables(1).Rows(Line)("reserve_col7") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("reserve_col7")) = False Then
                    drEditsrm.ReserveCol7 = CDate(Format(CDate(dsStockEdit.Tables(1).Rows(Line)("reserve_col7").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(1).Rows(Line)("reserve_col8") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("reserve_col8")) = False Then
                    drEditsrm.ReserveCol8 = CDate(Format(CDate(dsStockEdit.Tables(1).Rows(Line)("reserve_col8").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(1).Rows(Line)("reserve_col9") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("reserve_col9")) = False Then
                    drEditsrm.ReserveCol9 = CBool(dsStockEdit.Tables(1).Rows(Line)("reserve_col9"))
                End If

                If dsStockEdit.Tables(1).Rows(Line)("reserve_col10") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("reserve_col10")) = False Then
                    drEditsrm.ReserveCol10 = CBool(dsStockEdit.Tables(1).Rows(Line)("reserve_col10"))
                End If

                drEditsrm.OutReserveCol1 = dsStockEdit.Tables(1).Rows(Line)("out_reserve_col1").ToString()
                drEditsrm.OutReserveCol2 = dsStockEdit.Tables(1).Rows(Line)("out_reserve_col2").ToString()
                drEditsrm.OutReserveCol3 = dsStockEdit.Tables(1).Rows(Line)("out_reserve_col3").ToString()
                drEditsrm.OutReserveCol4 = dsStockEdit.Tables(1).Rows(Line)("out_reserve_col4").ToString()
                drEditsrm.OutReserveCol5 = dsStockEdit.Tables(1).Rows(Line)("out_reserve_col5").ToString()
                drEditsrm.OutReserveCol6 = dsStockEdit.Tables(1).Rows(Line)("out_reserve_col6").ToString()

                If dsStockEdit.Tables(1).Rows(Line)("out_reserve_col7") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("out_reserve_col7")) = False Then
                    drEditsrm.OutReserveCol7 = CDate(Format(CDate(dsStockEdit.Tables(1).Rows(Line)("out_reserve_col7").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(1).Rows(Line)("out_reserve_col8") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("out_reserve_col8")) = False Then
                    drEditsrm.OutReserveCol8 = CDate(Format(CDate(dsStockEdit.Tables(1).Rows(Line)("out_reserve_col8").ToString()), oAppUser.sEnUsDateFormat))
                End If

                If dsStockEdit.Tables(1).Rows(Line)("out_reserve_col9") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("out_reserve_col9")) = False Then
                    drEditsrm.OutReserveCol9 = CBool(dsStockEdit.Tables(1).Rows(Line)("out_reserve_col9"))
                End If

                If dsStockEdit.Tables(1).Rows(Line)("out_reserve_col10") IsNot Nothing AndAlso IsDBNull(dsStockEdit.Tables(1).Rows(Line)("out_reserve_col10")) = False Then
                    drEditsrm.OutReserveCol10 = CBool(dsStockEdit.Tables(1).Rows(Line)("out_reserve_col10"))
                End If

                ' Same persistent-flag test as for stock rows: a "1" left by any earlier save
                ' still marks the row Modified after its RowState has been reset.
                If dsStockEdit.Tables(1).Columns.Contains("hidden_reserve_col16") AndAlso dsStockEdit.Tables(1).Rows(Line)("hidden_reserve_col16") IsNot Nothing AndAlso dsStockEdit.Tables(1).Rows(Line)("hidden_reserve_col16").ToString().Trim() = "1" Then
                    drEditsrm.RowState = "Modified"
                End If

                ' The movement record's task field is named TxnTask, unlike txntask on stock
                ' records, but it is read from the same txntask column.
                drEditsrm.TxnTask = GetString(dsStockEdit.Tables(1).Rows(Line)("txntask"))
                drEditsrm.ItemDesc = GetString(dsStockEdit.Tables(1).Rows(Line)("item_code"))
                drEditsrm.itemSpec = GetString(dsStockEdit.Tables(1).Rows(Line)("item_desc"))
                drEditsrm.item_group = GetString(dsStockEdit.Tables(1).Rows(Line)("item_group"))
                drEditsrm.item_category = GetString(dsStockEdit.Tables(1).Rows(Line)("item_category"))
                ' Movement rows also carry in_qty, out_qty, stk_bal and inv_bal, each read through
                ' GetDouble.
                drEditsrm.in_qty = GetDouble(dsStockEdit.Tables(1).Rows(Line)("in_qty"))
                drEditsrm.out_qty = GetDouble(dsStockEdit.Tables(1).Rows(Line)("out_qty"))
                drEditsrm.stk_bal = GetDouble(dsStockEdit.Tables(1).Rows(Line)("stk_bal"))
                drEditsrm.inv_bal = GetDouble(dsStockEdit.Tables(1).Rows(Line)("inv_bal"))
                drEditsrm.item_epc = GetString(dsStockEdit.Tables(1).Rows(Line)("item_epc"))
                drEditsrm.item_dimension = GetString(dsStockEdit.Tables(1).Rows(Line)("item_dimension"))
                drEditsrm.item_manufacturer = GetString(dsStockEdit.Tables(1).Rows(Line)("item_manufacturer"))
                drEditsrm.txn_task_code = GetString(dsStockEdit.Tables(1).Rows(Line)("txn_task_code"))

                ' The current movement row is staged first; for a new transaction its original
                ' follows.
                Call oStockEdit.AddEditSRMovementRow(drEditsrm)

                ' Original movement rows are staged only on the first save, as in the stock loop;
                ' an update call sends current rows only.
                If txtStatus.Text = "" Then

                    drEditsrm = New clsStockEdit.EditSRMovementTable
                    drEditsrm.TxnNo = RecCnt
                    drEditsrm.TxnType = "sr_movement"
                    ' Looked up by position in dsStockEditOriginal.Tables(1), so that table needs
                    ' a row at every index of the movement grid table.
                    drEditsrm.TxnNoSR = dsStockEditOriginal.Tables(1).Rows(Line)("txn_no_sr").ToString()
                    drEditsrm.SeqNo = dsStockEditOriginal.Tables(1).Rows(Line)("seq_no").ToString()
                    drEditsrm.SerialNo = dsStockEditOriginal.Tables(1).Rows(Line)("serial_No").ToString()
                    drEditsrm.BatchNo = dsStockEditOriginal.Tables(1).Rows(Line)("batch_no").ToString()
                    drEditsrm.LotNo = dsStockEditOriginal.Tables(1).Rows(Line)("lot_no").ToString()
                    drEditsrm.OrderNo = dsStockEditOriginal.Tables(1).Rows(Line)("order_no").ToString()

                    If dsStockEditOriginal.Tables(1).Rows(Line)("produce_date") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("produce_date")) = False Then
                        drEditsrm.ProduceDate = CDate(Format(CDate(dsStockEditOriginal.Tables(1).Rows(Line)("produce_date").ToString()), oAppUser.sEnUsDateFormat))
                    End If
                    If dsStockEditOriginal.Tables(1).Rows(Line)("expiry_date") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("expiry_date")) = False Then
                        drEditsrm.ExpiryDate = CDate(Format(CDate(dsStockEditOriginal.Tables(1).Rows(Line)("expiry_date").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(1).Rows(Line)("unit_price") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("unit_price")) = False Then
                        drEditsrm.UnitPrice = Math.Round(Double.Parse(dsStockEditOriginal.Tables(1).Rows(Line)("unit_price").ToString()), oAppUser.iPriceDecimalPlace)
                    End If

                    drEditsrm.UnitCurrency = dsStockEditOriginal.Tables(1).Rows(Line)("unit_currency").ToString()

                    If dsStockEditOriginal.Tables(1).Rows(Line)("selling_price") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("selling_price")) = False Then
                        drEditsrm.SellingPrice = Math.Round(Double.Parse(dsStockEditOriginal.Tables(1).Rows(Line)("selling_price").ToString()), oAppUser.iPriceDecimalPlace)
                    End If

                    drEditsrm.SellingCurrency = dsStockEditOriginal.Tables(1).Rows(Line)("selling_currency").ToString()
                    drEditsrm.Remark = dsStockEditOriginal.Tables(1).Rows(Line)("remark").ToString()

                    drEditsrm.OurDONo = dsStockEditOriginal.Tables(1).Rows(Line)("our_do_no").ToString()
                    drEditsrm.VDONo = dsStockEditOriginal.Tables(1).Rows(Line)("v_do_no").ToString()
                    drEditsrm.OurPONo = dsStockEditOriginal.Tables(1).Rows(Line)("our_po_no").ToString()
                    drEditsrm.CustPONo = dsStockEditOriginal.Tables(1).Rows(Line)("cust_po_no").ToString()
                    drEditsrm.OurInvoiceNo = dsStockEditOriginal.Tables(1).Rows(Line)("our_invoice_no").ToString()
                    drEditsrm.VInvoiceNo = dsStockEditOriginal.Tables(1).Rows(Line)("v_invoice_no").ToString()
                    drEditsrm.WONo = dsStockEditOriginal.Tables(1).Rows(Line)("wo_no").ToString()
                    drEditsrm.Packing = dsStockEditOriginal.Tables(1).Rows(Line)("packing").ToString()
                    drEditsrm.SuppName = dsStockEditOriginal.Tables(1).Rows(Line)("supp_name").ToString()
                    drEditsrm.CustName = dsStockEditOriginal.Tables(1).Rows(Line)("cust_name").ToString()
                    drEditsrm.RefNo = dsStockEditOriginal.Tables(1).Rows(Line)("ref_no").ToString()
                    drEditsrm.CustInvoiceNo = dsStockEditOriginal.Tables(1).Rows(Line)("cust_invoice_no").ToString()
                    drEditsrm.ProdStage = dsStockEditOriginal.Tables(1).Rows(Line)("prod_stage").ToString()

                    If dsStockEditOriginal.Tables(1).Rows(Line)("warranty_start") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("warranty_start")) = False Then
                        drEditsrm.WarrantyStart = CDate(Format(CDate(dsStockEditOriginal.Tables(1).Rows(Line)("warranty_start").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(1).Rows(Line)("warranty_end") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("warranty_end")) = False Then
                        drEditsrm.WarrantyEnd = CDate(Format(CDate(dsStockEditOriginal.Tables(1).Rows(Line)("warranty_end").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    drEditsrm.ReserveCol1 = dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col1").ToString()
                    drEditsrm.ReserveCol2 = dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col2").ToString()
                    drEditsrm.ReserveCol3 = dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col3").ToString()
                    drEditsrm.ReserveCol4 = dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col4").ToString()
                    drEditsrm.ReserveCol5 = dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col5").ToString()
                    drEditsrm.ReserveCol6 = dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col6").ToString()

                    If dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col7") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col7")) = False Then
                        drEditsrm.ReserveCol7 = CDate(Format(CDate(dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col7").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col8") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col8")) = False Then
                        drEditsrm.ReserveCol8 = CDate(Format(CDate(dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col8").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col9") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col9")) = False Then
                        drEditsrm.ReserveCol9 = CBool(dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col9"))
                    End If

                    If dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col10") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col10")) = False Then
                        drEditsrm.ReserveCol10 = CBool(dsStockEditOriginal.Tables(1).Rows(Line)("reserve_col10"))
                    End If

                    drEditsrm.OutReserveCol1 = dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col1").ToString()
                    drEditsrm.OutReserveCol2 = dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col2").ToString()
                    drEditsrm.OutReserveCol3 = dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col3").ToString()
                    drEditsrm.OutReserveCol4 = dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col4").ToString()
                    drEditsrm.OutReserveCol5 = dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col5").ToString()
                    drEditsrm.OutReserveCol6 = dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col6").ToString()

                    If dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col7") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col7")) = False Then
                        drEditsrm.OutReserveCol7 = CDate(Format(CDate(dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col7").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col8") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col8")) = False Then
                        drEditsrm.OutReserveCol8 = CDate(Format(CDate(dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col8").ToString()), oAppUser.sEnUsDateFormat))
                    End If

                    If dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col9") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col9")) = False Then
                        drEditsrm.OutReserveCol9 = CBool(dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col9"))
                    End If

                    If dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col10") IsNot Nothing AndAlso IsDBNull(dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col10")) = False Then
                        drEditsrm.OutReserveCol10 = CBool(dsStockEditOriginal.Tables(1).Rows(Line)("out_reserve_col10"))
                    End If

                    drEditsrm.TxnTask = GetString(dsStockEditOriginal.Tables(1).Rows(Line)("txntask"))
                    drEditsrm.ItemDesc = GetString(dsStockEditOriginal.Tables(1).Rows(Line)("item_code"))
                    drEditsrm.itemSpec = GetString(dsStockEditOriginal.Tables(1).Rows(Line)("item_desc"))
                    drEditsrm.item_group = GetString(dsStockEditOriginal.Tables(1).Rows(Line)("item_group"))
                    drEditsrm.item_category = GetString(dsStockEditOriginal.Tables(1).Rows(Line)("item_category"))
                    ' Original quantities and balances are staged next to the current ones, giving
                    ' both values for each movement row on the first save.
                    drEditsrm.in_qty = GetDouble(dsStockEditOriginal.Tables(1).Rows(Line)("in_qty"))
                    drEditsrm.out_qty = GetDouble(dsStockEditOriginal.Tables(1).Rows(Line)("out_qty"))
                    drEditsrm.stk_bal = GetDouble(dsStockEditOriginal.Tables(1).Rows(Line)("stk_bal"))
                    drEditsrm.inv_bal = GetDouble(dsStockEditOriginal.Tables(1).Rows(Line)("inv_bal"))
                    drEditsrm.item_epc = GetString(dsStockEditOriginal.Tables(1).Rows(Line)("item_epc"))
                    drEditsrm.item_dimension = GetString(dsStockEditOriginal.Tables(1).Rows(Line)("item_dimension"))
                    drEditsrm.item_manufacturer = GetString(dsStockEditOriginal.Tables(1).Rows(Line)("item_manufacturer"))
                    drEditsrm.txn_task_code = GetString(dsStockEditOriginal.Tables(1).Rows(Line)("txn_task_code"))

                    ' Completes the current/original pair for this movement row.
                    Call oStockEdit.AddEditSRMovementRow(drEditsrm)

                End If

            Next

            ' Posts the active editor again just before saving. The records above were already
            ' built from the values committed at the start.
            gvStockEdit.PostEditor()

            ' The status is still empty here on a first save, so this check chooses insert mode
            ' for SaveTxn.
            If txtStatus.Text = "" Then
                ' SaveTxn receives True for a new transaction and False for an update. If the
                ' insert fails, the method returns False and the status stays empty, so a retry
                ' runs the new-transaction path again and requests another sequence number.
                If oStockEdit.SaveTxn(oAppUser.oClientCon, True) Then
                    ' Only after a successful insert does the form show the number and switch to
                    ' Active, which turns later saves into updates of this number.
                    txtTxnNO.Text = RecCnt
                    txtStatus.Text = "Active"
                Else : Exit Function
                End If

                ' Reloads the grid after the insert, before AcceptChanges runs on dsStockEdit.
                Call RefreshStockEdit()
                ' Confirm and Void are enabled here, once the insert has succeeded.
                cmdConfirm.Enabled = True
                cmdVoid.Enabled = True

            Else
                ' On a successful update nothing on screen changes; on failure the method returns
                ' False.
                If oStockEdit.SaveTxn(oAppUser.oClientCon, False) Then
                Else : Exit Function
                End If
            End If

            ' Row states are reset only after SaveTxn succeeds, so a failed save keeps its
            ' Modified rows for a retry. The hidden flag stays in place either way.
            If Not dsStockEdit Is Nothing AndAlso dsStockEdit.Tables.Count > 1 Then
                ' AcceptChanges turns Modified rows back to Unchanged, so the RowState check in
                ' the next save sees only edits made after this one.
                dsStockEdit.Tables(0).AcceptChanges()
                dsStockEdit.Tables(1).AcceptChanges()
            End If

        Catch ex As Exception
            ' Resets the cursor to the default, then shows the exception's message as an error.
            Me.Cursor = Cursors.Default
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Any error during staging or saving ends here, with the return value still False.
            Exit Function
        End Try

        ' Reached only when no Exit Function ran and no exception was caught.
        SaveStockEdit = True
    End Function

End Class
