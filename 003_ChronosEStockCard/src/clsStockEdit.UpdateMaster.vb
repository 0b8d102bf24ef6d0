' Saves one stock edit. UpdateMaster builds UPDATE statements for cpEditAudit, cpStock and
' cpSRMovement in strEditAudit from the pending lists lsEditAuditTable, lsEditStockTable and
' lsEditSRMovementTable, then sends them as one batch that begins with "BEGIN TRANSACTION". It
' commits or rolls back depending on the number of rows affected. The lists must be filled before
' the call, and only the first audit entry is used. Most text values are quoted through SqlString,
' with empty text written as Null, and dates are formatted with _DATETIME_FORMAT. A modified row
' without its key ends the method with False before anything is sent.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Text
Imports System.Xml.Serialization
Imports Chronos.Common
Imports Chronos.eStockCard.clsStockEdit.EditSRMovementTable
Imports Chronos.eStockCard.clsStockEdit.EditStockTable
Imports Chronos.eStockCard.clsStockEdit.EditAuditTable

Partial Public Class clsStockEdit
    ' SQL text of the edit-audit rows that UpdateMaster builds and runs in one batch.
    Dim strEditAudit As StringBuilder

    ''' <summary>
    ''' Returns True only after the batch affected at least one row and was committed. It returns
    ''' False when there is no audit entry, when a modified row lacks its key, when no row was
    ''' affected (rolled back), or after an exception, which is shown with MsgBox.
    ''' </summary>
    Public Function UpdateMaster(ByRef dbconn As DBsetting) As Boolean
        Try
            ' Setting the function's name sets the value that Return UpdateMaster and every Exit
            ' Function below hand back, so each early exit reports False.
            UpdateMaster = False
            ' With no audit entry nothing is built or sent, and the caller gets False even though
            ' no error occurred.
            If lsEditAuditTable.Count = 0 Then
                Return UpdateMaster
            Else
                ' A new builder for each call, so statements from an earlier save never reach this
                ' batch.
                strEditAudit = New StringBuilder
                Dim CustObj As EditAuditTable
                ' Only the first audit entry is written; any further entries in lsEditAuditTable
                ' are ignored.
                CustObj = lsEditAuditTable(0)
                ' The audit statement always opens the batch. It stamps the current user and the
                ' server's GetDate() and yields text such as "UPDATE cpEditAudit SET
                ' LastModifiedUserID = 'u1', LastModifiedDate = GetDate(), Remark = Null,
                ' ReserveCol1 = ...".
                strEditAudit.Append("UPDATE cpEditAudit SET LastModifiedUserID = '")
                strEditAudit.Append(SqlString(CurrentUser.UserID))
                strEditAudit.Append("', LastModifiedDate = GetDate()")

                ' Remark and ReserveCol1 to 8 of the audit row are trimmed, and a value that is
                ' Nothing or only spaces becomes Null: Remark "  ok " is written as Remark = 'ok',
                ' and "   " as Remark = Null.
                If CustObj.Remark Is Nothing OrElse CustObj.Remark.ToString.Trim = String.Empty Then
                    strEditAudit.Append(", Remark = Null")
                Else
                    strEditAudit.Append(", Remark = '")
                    strEditAudit.Append(SqlString(CustObj.Remark.Trim))
                    strEditAudit.Append("'")
                End If

                ' From here on, each column name is appended first and its value after it, either
                ' Null or a quoted string.
                strEditAudit.Append(", ReserveCol1 = ")
                If CustObj.ReserveCol1 Is Nothing OrElse CustObj.ReserveCol1.ToString.Trim = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(CustObj.ReserveCol1.Trim))
                    strEditAudit.Append("'")
                End If

                strEditAudit.Append(", ReserveCol2 = ")
                If CustObj.ReserveCol2 Is Nothing OrElse CustObj.ReserveCol2.ToString.Trim = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(CustObj.ReserveCol2.Trim))
                    strEditAudit.Append("'")
                End If

                strEditAudit.Append(", ReserveCol3 = ")
                If CustObj.ReserveCol3 Is Nothing OrElse CustObj.ReserveCol3.ToString.Trim = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(CustObj.ReserveCol3.Trim))
                    strEditAudit.Append("'")
                End If

                strEditAudit.Append(", ReserveCol4 = ")
                If CustObj.ReserveCol4 Is Nothing OrElse CustObj.ReserveCol4.ToString.Trim = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(CustObj.ReserveCol4.Trim))
                    strEditAudit.Append("'")
                End If

                strEditAudit.Append(", ReserveCol5 = ")
                If CustObj.ReserveCol5 Is Nothing OrElse CustObj.ReserveCol5.ToString.Trim = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(CustObj.ReserveCol5.Trim))
                    strEditAudit.Append("'")
                End If

                strEditAudit.Append(", ReserveCol6 = ")
                If CustObj.ReserveCol6 Is Nothing OrElse CustObj.ReserveCol6.ToString.Trim = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(CustObj.ReserveCol6.Trim))
                    strEditAudit.Append("'")
                End If

                strEditAudit.Append(", ReserveCol7 = ")
                If CustObj.ReserveCol7 Is Nothing OrElse CustObj.ReserveCol7.ToString.Trim = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(CustObj.ReserveCol7.Trim))
                    strEditAudit.Append("'")
                End If

                strEditAudit.Append(", ReserveCol8 = ")
                If CustObj.ReserveCol8 Is Nothing OrElse CustObj.ReserveCol8.ToString.Trim = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(CustObj.ReserveCol8.Trim))
                    strEditAudit.Append("'")
                End If

                ' ReserveCol9 to 12 are Doubles and are appended as plain numbers without quotes,
                ' for example ReserveCol9 = 2.5.
                strEditAudit.Append(", ReserveCol9 = ")
                If CustObj.ReserveCol9.ToString = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append(CustObj.ReserveCol9)
                End If

                strEditAudit.Append(", ReserveCol10 = ")
                If CustObj.ReserveCol10.ToString = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append(CustObj.ReserveCol10)
                End If

                strEditAudit.Append(", ReserveCol11 = ")
                If CustObj.ReserveCol11.ToString = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append(CustObj.ReserveCol11)
                End If

                strEditAudit.Append(", ReserveCol12 = ")
                If CustObj.ReserveCol12.ToString = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append(CustObj.ReserveCol12)
                End If

                strEditAudit.Append(", ReserveCol13 = ")
                ' ReserveCol13 and 14 are Dates. Comparing with Nothing tests for the unset Date
                ' value (1 January of year 1), which is written as Null; any other date is
                ' formatted with _DATETIME_FORMAT, passed through SqlString and quoted.
                If CustObj.ReserveCol13 = Nothing OrElse CustObj.ReserveCol13.ToString = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(Format(CustObj.ReserveCol13, _DATETIME_FORMAT)))
                    strEditAudit.Append("'")
                End If

                strEditAudit.Append(", ReserveCol14 = ")
                If CustObj.ReserveCol14 = Nothing OrElse CustObj.ReserveCol14.ToString = String.Empty Then
                    strEditAudit.Append("Null")
                Else
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(Format(CustObj.ReserveCol14, _DATETIME_FORMAT)))
                    strEditAudit.Append("'")
                End If

                strEditAudit.Append(", ReserveCol15 = ")
                ' ReserveCol15 is not trimmed, unlike the other audit text columns: "  x" keeps
                ' its spaces, and only Nothing or "" gives Null.
                If CustObj.ReserveCol15 IsNot Nothing AndAlso CustObj.ReserveCol15.ToString <> String.Empty Then
                    strEditAudit.Append("'")
                    strEditAudit.Append(SqlString(CustObj.ReserveCol15))
                    strEditAudit.Append("'")
                Else
                    strEditAudit.Append("Null")
                End If

                '--Criteria
                strEditAudit.Append(" WHERE TxnNo = '")
                strEditAudit.Append(SqlString(CustObj.TxnNo.ToString.Trim))
                strEditAudit.Append("' AND CompanyID = " & CustObj.CompanyID)
            End If
            ' Every pending stock row is visited, but only rows with TxnType "SM" and RowState
            ' "MODIFIED" add a statement. TxnType must not be Nothing, because Trim on it would
            ' throw and the Catch would return False.
            For idx As Integer = 0 To lsEditStockTable.Count - 1
                Dim Cust As EditStockTable
                ' EditStockTable is a Structure, so Cust is a copy of the list element and reading
                ' it leaves the list untouched.
                Cust = lsEditStockTable(idx)
                ' The state must equal "MODIFIED" exactly, in upper case and without surrounding
                ' spaces; a row marked "Modified" is skipped.
                If Cust.TxnType.Trim = "SM" Then
                    If Cust.RowState = "MODIFIED" Then
                        ' SerialNo is the only key of the cpStock update. A modified row without
                        ' it stops the whole save: Exit Function returns False, and the statements
                        ' built so far are never sent.
                        If Cust.SerialNo IsNot Nothing AndAlso Cust.SerialNo.ToString <> String.Empty Then
                            ' Each cpStock statement is added to the same text right after the
                            ' previous one, so it runs in the same batch; like the audit row, it
                            ' stamps the current user and GetDate().
                            strEditAudit.Append("UPDATE cpStock SET LastModifiedUserID = '")
                            strEditAudit.Append(SqlString(CurrentUser.UserID))
                            strEditAudit.Append("', LastModifiedDate = GetDate()")
                            ' Every column listed in this statement is overwritten, so a field
                            ' left Nothing or "" in the structure clears the stored value to Null
                            ' instead of keeping it. Stock text is not trimmed: " A" is stored
                            ' with its space.
                            If Cust.BatchNo Is Nothing OrElse Cust.BatchNo.ToString = String.Empty Then
                                strEditAudit.Append(", BatchNo = Null")
                            Else
                                strEditAudit.Append(", BatchNo = '")
                                strEditAudit.Append(SqlString(Cust.BatchNo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.LotNo Is Nothing OrElse Cust.LotNo.ToString = String.Empty Then
                                strEditAudit.Append(", LotNo = Null")
                            Else
                                strEditAudit.Append(", LotNo = '")
                                strEditAudit.Append(SqlString(Cust.LotNo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OrderNo Is Nothing OrElse Cust.OrderNo.ToString = String.Empty Then
                                strEditAudit.Append(", OrderNo = Null")
                            Else
                                strEditAudit.Append(", OrderNo = '")
                                strEditAudit.Append(SqlString(Cust.OrderNo))
                                strEditAudit.Append("'")
                            End If

                            ' Each date column is either Null or the Date formatted with
                            ' _DATETIME_FORMAT, passed through SqlString and placed in quotes.
                            If Cust.ProduceDate = Format(DBNull.Value, "NULL") OrElse Cust.ProduceDate.ToString = String.Empty Then
                                strEditAudit.Append(", ProduceDate = Null")
                            Else
                                strEditAudit.Append(", ProduceDate = '")
                                strEditAudit.Append(SqlString(Format(Cust.ProduceDate, _DATETIME_FORMAT)))
                                strEditAudit.Append("'")
                            End If

                            If Cust.ExpiryDate = Format(DBNull.Value, "NULL") OrElse Cust.ExpiryDate.ToString = String.Empty Then
                                strEditAudit.Append(", ExpiryDate = Null")
                            Else
                                strEditAudit.Append(", ExpiryDate = '")
                                strEditAudit.Append(SqlString(Format(Cust.ExpiryDate, _DATETIME_FORMAT)))
                                strEditAudit.Append("'")
                            End If

                            ' UnitPrice and SellingPrice are appended without quotes as the
                            ' Double's text, so 12.5 gives "UnitPrice = 12.5".
                            If Cust.UnitPrice.ToString = String.Empty Then
                                strEditAudit.Append(", UnitPrice = Null")
                            Else
                                strEditAudit.Append(", UnitPrice = ")
                                strEditAudit.Append(Cust.UnitPrice)
                            End If

                            ' A currency left empty is written as Null, which clears the stored
                            ' currency while the price itself is still written.
                            If Cust.UnitCurrency Is Nothing OrElse Cust.UnitCurrency.ToString = String.Empty Then
                                strEditAudit.Append(", UnitCurrency = Null")
                            Else
                                strEditAudit.Append(", UnitCurrency = '")
                                strEditAudit.Append(SqlString(Cust.UnitCurrency))
                                strEditAudit.Append("'")
                            End If

                            If Cust.SellingPrice.ToString = String.Empty Then
                                strEditAudit.Append(", SellingPrice = Null")
                            Else
                                strEditAudit.Append(", SellingPrice = ")
                                strEditAudit.Append(Cust.SellingPrice)
                            End If

                            If Cust.SellingCurrency Is Nothing OrElse Cust.SellingCurrency.ToString = String.Empty Then
                                strEditAudit.Append(", SellingCurrency = Null")
                            Else
                                strEditAudit.Append(", SellingCurrency = '")
                                strEditAudit.Append(SqlString(Cust.SellingCurrency))
                                strEditAudit.Append("'")
                            End If

                            ' Unlike the audit row's Remark, this Remark is written as given,
                            ' without trimming.
                            If Cust.Remark Is Nothing OrElse Cust.Remark.ToString = String.Empty Then
                                strEditAudit.Append(", Remark = Null")
                            Else
                                strEditAudit.Append(", Remark = '")
                                strEditAudit.Append(SqlString(Cust.Remark))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OurDONo Is Nothing OrElse Cust.OurDONo.ToString = String.Empty Then
                                strEditAudit.Append(", OurDONo = Null")
                            Else
                                strEditAudit.Append(", OurDONo = '")
                                strEditAudit.Append(SqlString(Cust.OurDONo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.VDONo Is Nothing OrElse Cust.VDONo.ToString = String.Empty Then
                                strEditAudit.Append(", VDONo = Null")
                            Else
                                strEditAudit.Append(", VDONo = '")
                                strEditAudit.Append(SqlString(Cust.VDONo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OurPONo Is Nothing OrElse Cust.OurPONo.ToString = String.Empty Then
                                strEditAudit.Append(", OurPONo = Null")
                            Else
                                strEditAudit.Append(", OurPONo = '")
                                strEditAudit.Append(SqlString(Cust.OurPONo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.CustPONo Is Nothing OrElse Cust.CustPONo.ToString = String.Empty Then
                                strEditAudit.Append(", CustPONo = Null")
                            Else
                                strEditAudit.Append(", CustPONo = '")
                                strEditAudit.Append(SqlString(Cust.CustPONo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OurInvoiceNo Is Nothing OrElse Cust.OurInvoiceNo.ToString = String.Empty Then
                                strEditAudit.Append(", OurInvoiceNo = Null")
                            Else
                                strEditAudit.Append(", OurInvoiceNo = '")
                                strEditAudit.Append(SqlString(Cust.OurInvoiceNo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.VInvoiceNo Is Nothing OrElse Cust.VInvoiceNo.ToString = String.Empty Then
                                strEditAudit.Append(", VInvoiceNo = Null")
                            Else
                                strEditAudit.Append(", VInvoiceNo = '")
                                strEditAudit.Append(SqlString(Cust.VInvoiceNo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.WONo Is Nothing OrElse Cust.WONo.ToString = String.Empty Then
                                strEditAudit.Append(", WONo = Null")
                            Else
                                strEditAudit.Append(", WONo = '")
                                strEditAudit.Append(SqlString(Cust.WONo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.Packing Is Nothing OrElse Cust.Packing.ToString = String.Empty Then
                                strEditAudit.Append(", Packing = Null")
                            Else
                                strEditAudit.Append(", Packing = '")
                                strEditAudit.Append(SqlString(Cust.Packing))
                                strEditAudit.Append("'")
                            End If

                            If Cust.SuppName Is Nothing OrElse Cust.SuppName.ToString = String.Empty Then
                                strEditAudit.Append(", SuppName = Null")
                            Else
                                strEditAudit.Append(", SuppName = '")
                                strEditAudit.Append(SqlString(Cust.SuppName))
                                strEditAudit.Append("'")
                            End If

                            If Cust.CustName Is Nothing OrElse Cust.CustName.ToString = String.Empty Then
                                strEditAudit.Append(", CustName = Null")
                            Else
                                strEditAudit.Append(", CustName = '")
                                strEditAudit.Append(SqlString(Cust.CustName))
                                strEditAudit.Append("'")
                            End If

                            If Cust.RefNo Is Nothing OrElse Cust.RefNo.ToString = String.Empty Then
                                strEditAudit.Append(", RefNo = Null")
                            Else
                                strEditAudit.Append(", RefNo = '")
                                strEditAudit.Append(SqlString(Cust.RefNo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.CustInvoiceNo Is Nothing OrElse Cust.CustInvoiceNo.ToString = String.Empty Then
                                strEditAudit.Append(", CustInvoiceNo = Null")
                            Else
                                strEditAudit.Append(", CustInvoiceNo = '")
                                strEditAudit.Append(SqlString(Cust.CustInvoiceNo))
                                strEditAudit.Append("'")
                            End If

                            If Cust.ProdStage Is Nothing OrElse Cust.ProdStage.ToString = String.Empty Then
                                strEditAudit.Append(", ProdStage = Null")
                            Else
                                strEditAudit.Append(", ProdStage = '")
                                strEditAudit.Append(SqlString(Cust.ProdStage))
                                strEditAudit.Append("'")
                            End If

                            If Cust.WarrantyStart = Format(DBNull.Value, "NULL") OrElse Cust.WarrantyStart.ToString = String.Empty Then
                                strEditAudit.Append(", WarrantyStart = Null")
                            Else
                                strEditAudit.Append(", WarrantyStart = '")
                                strEditAudit.Append(SqlString(Format(Cust.WarrantyStart, _DATETIME_FORMAT)))
                                strEditAudit.Append("'")
                            End If

                            If Cust.WarrantyEnd = Format(DBNull.Value, "NULL") OrElse Cust.WarrantyEnd.ToString = String.Empty Then
                                strEditAudit.Append(", WarrantyEnd = Null")
                            Else
                                strEditAudit.Append(", WarrantyEnd = '")
                                strEditAudit.Append(SqlString(Format(Cust.WarrantyEnd, _DATETIME_FORMAT)))
                                strEditAudit.Append("'")
                            End If

                            ' ReserveCol1 to 6 are text, 7 and 8 are dates and 9 and 10 are flags;
                            ' the OutReserveCol columns below repeat this pattern.
                            If Cust.ReserveCol1 Is Nothing OrElse Cust.ReserveCol1.ToString = String.Empty Then
                                strEditAudit.Append(", ReserveCol1 = Null")
                            Else
                                strEditAudit.Append(", ReserveCol1 = '")
                                strEditAudit.Append(SqlString(Cust.ReserveCol1))
                                strEditAudit.Append("'")
                            End If

                            If Cust.ReserveCol2 Is Nothing OrElse Cust.ReserveCol2.ToString = String.Empty Then
                                strEditAudit.Append(", ReserveCol2 = Null")
                            Else
                                strEditAudit.Append(", ReserveCol2 = '")
                                strEditAudit.Append(SqlString(Cust.ReserveCol2))
                                strEditAudit.Append("'")
                            End If

                            If Cust.ReserveCol3 Is Nothing OrElse Cust.ReserveCol3.ToString = String.Empty Then
                                strEditAudit.Append(", ReserveCol3 = Null")
                            Else
                                strEditAudit.Append(", ReserveCol3 = '")
                                strEditAudit.Append(SqlString(Cust.ReserveCol3))
                                strEditAudit.Append("'")
                            End If

                            If Cust.ReserveCol4 Is Nothing OrElse Cust.ReserveCol4.ToString = String.Empty Then
                                strEditAudit.Append(", ReserveCol4 = Null")
                            Else
                                strEditAudit.Append(", ReserveCol4 = '")
                                strEditAudit.Append(SqlString(Cust.ReserveCol4))
                                strEditAudit.Append("'")
                            End If

                            If Cust.ReserveCol5 Is Nothing OrElse Cust.ReserveCol5.ToString = String.Empty Then
                                strEditAudit.Append(", ReserveCol5 = Null")
                            Else
                                strEditAudit.Append(", ReserveCol5 = '")
                                strEditAudit.Append(SqlString(Cust.ReserveCol5))
                                strEditAudit.Append("'")
                            End If

                            If Cust.ReserveCol6 Is Nothing OrElse Cust.ReserveCol6.ToString = String.Empty Then
                                strEditAudit.Append(", ReserveCol6 = Null")
                            Else
                                strEditAudit.Append(", ReserveCol6 = '")
                                strEditAudit.Append(SqlString(Cust.ReserveCol6))
                                strEditAudit.Append("'")
                            End If

                            If Cust.ReserveCol7 = Format(DBNull.Value, "NULL") OrElse Cust.ReserveCol7.ToString = String.Empty Then
                                strEditAudit.Append(", ReserveCol7 = Null")
                            Else
                                strEditAudit.Append(", ReserveCol7 = '")
                                strEditAudit.Append(SqlString(Format(Cust.ReserveCol7, _DATETIME_FORMAT)))
                                strEditAudit.Append("'")
                            End If

                            If Cust.ReserveCol8 = Format(DBNull.Value, "NULL") OrElse Cust.ReserveCol8.ToString = String.Empty Then
                                strEditAudit.Append(", ReserveCol8 = Null")
                            Else
                                strEditAudit.Append(", ReserveCol8 = '")
                                strEditAudit.Append(SqlString(Format(Cust.ReserveCol8, _DATETIME_FORMAT)))
                                strEditAudit.Append("'")
                            End If


                            ' Flags are never written as Null: True gives 1, and False, which is
                            ' also the value of a flag never set, gives 0.
                            If Cust.ReserveCol9 = True Then
                                strEditAudit.Append(", ReserveCol9 = 1")
                            Else
                                strEditAudit.Append(", ReserveCol9 = 0")
                            End If


                            If Cust.ReserveCol10 = True Then
                                strEditAudit.Append(", ReserveCol10 = 1")
                            Else
                                strEditAudit.Append(", ReserveCol10 = 0")
                            End If


                            ' The OutReserveCol text columns follow the same Nothing-or-"" gives
                            ' Null rule as ReserveCol1 to 6.
                            If Cust.OutReserveCol1 Is Nothing OrElse Cust.OutReserveCol1.ToString = String.Empty Then
                                strEditAudit.Append(", OutReserveCol1 = Null")
                            Else
                                strEditAudit.Append(", OutReserveCol1 = '")
                                strEditAudit.Append(SqlString(Cust.OutReserveCol1))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OutReserveCol2 Is Nothing OrElse Cust.OutReserveCol2.ToString = String.Empty Then
                                strEditAudit.Append(", OutReserveCol2 = Null")
                            Else
                                strEditAudit.Append(", OutReserveCol2 = '")
                                strEditAudit.Append(SqlString(Cust.OutReserveCol2))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OutReserveCol3 Is Nothing OrElse Cust.OutReserveCol3.ToString = String.Empty Then
                                strEditAudit.Append(", OutReserveCol3 = Null")
                            Else
                                strEditAudit.Append(", OutReserveCol3 = '")
                                strEditAudit.Append(SqlString(Cust.OutReserveCol3))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OutReserveCol4 Is Nothing OrElse Cust.OutReserveCol4.ToString = String.Empty Then
                                strEditAudit.Append(", OutReserveCol4 = Null")
                            Else
                                strEditAudit.Append(", OutReserveCol4 = '")
                                strEditAudit.Append(SqlString(Cust.OutReserveCol4))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OutReserveCol5 Is Nothing OrElse Cust.OutReserveCol5.ToString = String.Empty Then
                                strEditAudit.Append(", OutReserveCol5 = Null")
                            Else
                                strEditAudit.Append(", OutReserveCol5 = '")
                                strEditAudit.Append(SqlString(Cust.OutReserveCol5))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OutReserveCol6 Is Nothing OrElse Cust.OutReserveCol6.ToString = String.Empty Then
                                strEditAudit.Append(", OutReserveCol6 = Null")
                            Else
                                strEditAudit.Append(", OutReserveCol6 = '")
                                strEditAudit.Append(SqlString(Cust.OutReserveCol6))
                                strEditAudit.Append("'")
                            End If

                            ' OutReserveCol7 and 8 are dates and are written in the same way as
                            ' ReserveCol7 and 8.
                            If Cust.OutReserveCol7 = Format(DBNull.Value, "NULL") OrElse Cust.OutReserveCol7.ToString = String.Empty Then
                                strEditAudit.Append(", OutReserveCol7 = Null")
                            Else
                                strEditAudit.Append(", OutReserveCol7 = '")
                                strEditAudit.Append(SqlString(Format(Cust.OutReserveCol7, _DATETIME_FORMAT)))
                                strEditAudit.Append("'")
                            End If

                            If Cust.OutReserveCol8 = Format(DBNull.Value, "NULL") OrElse Cust.OutReserveCol8.ToString = String.Empty Then
                                strEditAudit.Append(", OutReserveCol8 = Null")
                            Else
                                strEditAudit.Append(", OutReserveCol8 = '")
                                strEditAudit.Append(SqlString(Format(Cust.OutReserveCol8, _DATETIME_FORMAT)))
                                strEditAudit.Append("'")
                            End If


                            If Cust.OutReserveCol9 = True Then
                                strEditAudit.Append(", OutReserveCol9 = 1")
                            Else
                                strEditAudit.Append(", OutReserveCol9 = 0")
                            End If


                            If Cust.OutReserveCol10 = True Then
                                strEditAudit.Append(", OutReserveCol10 = 1")
                            Else
                                strEditAudit.Append(", OutReserveCol10 = 0")
                            End If

                            ' From ItemDesc on, the columns are never written as Null. Text passes
                            ' through Common.GetString and is always quoted, and quantities pass
                            ' through Common.GetDouble and are appended as numbers, for example
                            ' "ItemDesc = 'Bolt', qty = 4, reserve_qty = 0".
                            strEditAudit.Append(", ItemDesc = '")
                            strEditAudit.Append(SqlString(Common.GetString(Cust.ItemDesc)))
                            strEditAudit.Append("', qty = ")
                            strEditAudit.Append(Common.GetDouble(Cust.qty))
                            strEditAudit.Append(", reserve_qty = ")
                            strEditAudit.Append(Common.GetDouble(Cust.reserve_qty))
                            ' The item and task columns are stored on the stock row itself from
                            ' the structure's values; nothing is looked up from items here.
                            strEditAudit.Append(", itemSpec = '")
                            strEditAudit.Append(SqlString(Common.GetString(Cust.itemSpec)))
                            strEditAudit.Append("', item_group = '")
                            strEditAudit.Append(SqlString(Common.GetString(Cust.item_group)))
                            strEditAudit.Append("', item_category = '")
                            strEditAudit.Append(SqlString(Common.GetString(Cust.item_category)))
                            strEditAudit.Append("', item_epc = '")
                            strEditAudit.Append(SqlString(Common.GetString(Cust.item_epc)))
                            strEditAudit.Append("', item_dimension = '")
                            strEditAudit.Append(SqlString(Common.GetString(Cust.item_dimension)))
                            strEditAudit.Append("', item_manufacturer = '")
                            strEditAudit.Append(SqlString(Common.GetString(Cust.item_manufacturer)))
                            strEditAudit.Append("', txntask = '")
                            strEditAudit.Append(SqlString(Common.GetString(Cust.txntask)))
                            strEditAudit.Append("', txn_task_code = '")
                            strEditAudit.Append(SqlString(Common.GetString(Cust.txn_task_code)))
                            strEditAudit.Append("'")

                            '--Criteria
                            strEditAudit.Append(" WHERE SerialNo= '")
                            strEditAudit.Append(SqlString(Cust.SerialNo))
                            strEditAudit.Append("'")
                            strEditAudit.Append("")
                        Else
                            Exit Function
                        End If
                    End If

                End If
            Next
            ' Movement rows follow the same pattern, with TxnType "SR"; their statements come
            ' after all stock statements in the batch.
            For idx As Integer = 0 To lsEditSRMovementTable.Count - 1
                Dim Cust As EditSRMovementTable
                ' EditSRMovementTable is also a Structure, so Cust is a copy of the list element.
                Cust = lsEditSRMovementTable(idx)
                If Cust.TxnType.Trim = "SR" Then
                    If Cust.RowState = "MODIFIED" Then
                        ' A modified movement row needs SerialNo, TxnNoSR and SeqNo. TxnNoSR and
                        ' SeqNo are Integers, so their text always has digits (0 when unset) and
                        ' the two tests below pass; in practice a missing SerialNo is what ends
                        ' the save here.
                        If Cust.SerialNo IsNot Nothing AndAlso Cust.SerialNo.ToString <> String.Empty Then
                            If Cust.TxnNoSR.ToString <> String.Empty Then
                                If Cust.SeqNo.ToString <> String.Empty Then
                                    ' The cpSRMovement statement stamps only LastModifiedDate; no
                                    ' user column is written for movements.
                                    strEditAudit.Append("UPDATE cpSRMovement SET LastModifiedDate = GetDate()")
                                    If Cust.BatchNo Is Nothing OrElse Cust.BatchNo.ToString = String.Empty Then
                                        strEditAudit.Append(", BatchNo = Null")
                                    Else
                                        strEditAudit.Append(", BatchNo = '")
                                        strEditAudit.Append(SqlString(Cust.BatchNo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.LotNo Is Nothing OrElse Cust.LotNo.ToString = String.Empty Then
                                        strEditAudit.Append(", LotNo = Null")
                                    Else
                                        strEditAudit.Append(", LotNo = '")
                                        strEditAudit.Append(SqlString(Cust.LotNo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OrderNo Is Nothing OrElse Cust.OrderNo.ToString = String.Empty Then
                                        strEditAudit.Append(", OrderNo = Null")
                                    Else
                                        strEditAudit.Append(", OrderNo = '")
                                        strEditAudit.Append(SqlString(Cust.OrderNo))
                                        strEditAudit.Append("'")
                                    End If

                                    ' Movement dates use the same Null-or-formatted rule as the
                                    ' stock dates above.
                                    If Cust.ProduceDate = Format(DBNull.Value, "NULL") OrElse Cust.ProduceDate.ToString = String.Empty Then
                                        strEditAudit.Append(", ProduceDate = Null")
                                    Else
                                        strEditAudit.Append(", ProduceDate = '")
                                        strEditAudit.Append(SqlString(Format(Cust.ProduceDate, _DATETIME_FORMAT)))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.ExpiryDate = Format(DBNull.Value, "NULL") OrElse Cust.ExpiryDate.ToString = String.Empty Then
                                        strEditAudit.Append(", ExpiryDate = Null")
                                    Else
                                        strEditAudit.Append(", ExpiryDate = '")
                                        strEditAudit.Append(SqlString(Format(Cust.ExpiryDate, _DATETIME_FORMAT)))
                                        strEditAudit.Append("'")
                                    End If

                                    ' Movement prices are appended unquoted, as in the stock
                                    ' statement.
                                    If Cust.UnitPrice.ToString = String.Empty Then
                                        strEditAudit.Append(", UnitPrice = Null")
                                    Else
                                        strEditAudit.Append(", UnitPrice = ")
                                        strEditAudit.Append(Cust.UnitPrice)
                                    End If

                                    If Cust.UnitCurrency Is Nothing OrElse Cust.UnitCurrency.ToString = String.Empty Then
                                        strEditAudit.Append(", UnitCurrency = Null")
                                    Else
                                        strEditAudit.Append(", UnitCurrency = '")
                                        strEditAudit.Append(SqlString(Cust.UnitCurrency))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.SellingPrice.ToString = String.Empty Then
                                        strEditAudit.Append(", SellingPrice = Null")
                                    Else
                                        strEditAudit.Append(", SellingPrice = ")
                                        strEditAudit.Append(Cust.SellingPrice)
                                    End If

                                    If Cust.SellingCurrency Is Nothing OrElse Cust.SellingCurrency.ToString = String.Empty Then
                                        strEditAudit.Append(", SellingCurrency = Null")
                                    Else
                                        strEditAudit.Append(", SellingCurrency = '")
                                        strEditAudit.Append(SqlString(Cust.SellingCurrency))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.Remark Is Nothing OrElse Cust.Remark.ToString = String.Empty Then
                                        strEditAudit.Append(", Remark = Null")
                                    Else
                                        strEditAudit.Append(", Remark = '")
                                        strEditAudit.Append(SqlString(Cust.Remark))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OurDONo Is Nothing OrElse Cust.OurDONo.ToString = String.Empty Then
                                        strEditAudit.Append(", OurDONo = Null")
                                    Else
                                        strEditAudit.Append(", OurDONo = '")
                                        strEditAudit.Append(SqlString(Cust.OurDONo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.VDONo Is Nothing OrElse Cust.VDONo.ToString = String.Empty Then
                                        strEditAudit.Append(", VDONo = Null")
                                    Else
                                        strEditAudit.Append(", VDONo = '")
                                        strEditAudit.Append(SqlString(Cust.VDONo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OurPONo Is Nothing OrElse Cust.OurPONo.ToString = String.Empty Then
                                        strEditAudit.Append(", OurPONo = Null")
                                    Else
                                        strEditAudit.Append(", OurPONo = '")
                                        strEditAudit.Append(SqlString(Cust.OurPONo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.CustPONo Is Nothing OrElse Cust.CustPONo.ToString = String.Empty Then
                                        strEditAudit.Append(", CustPONo = Null")
                                    Else
                                        strEditAudit.Append(", CustPONo = '")
                                        strEditAudit.Append(SqlString(Cust.CustPONo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OurInvoiceNo Is Nothing OrElse Cust.OurInvoiceNo.ToString = String.Empty Then
                                        strEditAudit.Append(", OurInvoiceNo = Null")
                                    Else
                                        strEditAudit.Append(", OurInvoiceNo = '")
                                        strEditAudit.Append(SqlString(Cust.OurInvoiceNo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.VInvoiceNo Is Nothing OrElse Cust.VInvoiceNo.ToString = String.Empty Then
                                        strEditAudit.Append(", VInvoiceNo = Null")
                                    Else
                                        strEditAudit.Append(", VInvoiceNo = '")
                                        strEditAudit.Append(SqlString(Cust.VInvoiceNo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.WONo Is Nothing OrElse Cust.WONo.ToString = String.Empty Then
                                        strEditAudit.Append(", WONo = Null")
                                    Else
                                        strEditAudit.Append(", WONo = '")
                                        strEditAudit.Append(SqlString(Cust.WONo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.Packing Is Nothing OrElse Cust.Packing.ToString = String.Empty Then
                                        strEditAudit.Append(", Packing = Null")
                                    Else
                                        strEditAudit.Append(", Packing = '")
                                        strEditAudit.Append(SqlString(Cust.Packing))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.SuppName Is Nothing OrElse Cust.SuppName.ToString = String.Empty Then
                                        strEditAudit.Append(", SuppName = Null")
                                    Else
                                        strEditAudit.Append(", SuppName = '")
                                        strEditAudit.Append(SqlString(Cust.SuppName))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.CustName Is Nothing OrElse Cust.CustName.ToString = String.Empty Then
                                        strEditAudit.Append(", CustName = Null")
                                    Else
                                        strEditAudit.Append(", CustName = '")
                                        strEditAudit.Append(SqlString(Cust.CustName))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.RefNo Is Nothing OrElse Cust.RefNo.ToString = String.Empty Then
                                        strEditAudit.Append(", RefNo = Null")
                                    Else
                                        strEditAudit.Append(", RefNo = '")
                                        strEditAudit.Append(SqlString(Cust.RefNo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.CustInvoiceNo Is Nothing OrElse Cust.CustInvoiceNo.ToString = String.Empty Then
                                        strEditAudit.Append(", CustInvoiceNo = Null")
                                    Else
                                        strEditAudit.Append(", CustInvoiceNo = '")
                                        strEditAudit.Append(SqlString(Cust.CustInvoiceNo))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.ProdStage Is Nothing OrElse Cust.ProdStage.ToString = String.Empty Then
                                        strEditAudit.Append(", ProdStage = Null")
                                    Else
                                        strEditAudit.Append(", ProdStage = '")
                                        strEditAudit.Append(SqlString(Cust.ProdStage))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.WarrantyStart = Format(DBNull.Value, "NULL") OrElse Cust.WarrantyStart.ToString = String.Empty Then
                                        strEditAudit.Append(", WarrantyStart = Null")
                                    Else
                                        strEditAudit.Append(", WarrantyStart = '")
                                        strEditAudit.Append(SqlString(Format(Cust.WarrantyStart, _DATETIME_FORMAT)))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.WarrantyEnd = Format(DBNull.Value, "NULL") OrElse Cust.WarrantyEnd.ToString = String.Empty Then
                                        strEditAudit.Append(", WarrantyEnd = Null")
                                    Else
                                        strEditAudit.Append(", WarrantyEnd = '")
                                        strEditAudit.Append(SqlString(Format(Cust.WarrantyEnd, _DATETIME_FORMAT)))
                                        strEditAudit.Append("'")
                                    End If

                                    ' As in cpStock, empty reserve text clears the stored value to
                                    ' Null.
                                    If Cust.ReserveCol1 Is Nothing OrElse Cust.ReserveCol1.ToString = String.Empty Then
                                        strEditAudit.Append(", ReserveCol1 = Null")
                                    Else
                                        strEditAudit.Append(", ReserveCol1 = '")
                                        strEditAudit.Append(SqlString(Cust.ReserveCol1))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.ReserveCol2 Is Nothing OrElse Cust.ReserveCol2.ToString = String.Empty Then
                                        strEditAudit.Append(", ReserveCol2 = Null")
                                    Else
                                        strEditAudit.Append(", ReserveCol2 = '")
                                        strEditAudit.Append(SqlString(Cust.ReserveCol2))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.ReserveCol3 Is Nothing OrElse Cust.ReserveCol3.ToString = String.Empty Then
                                        strEditAudit.Append(", ReserveCol3 = Null")
                                    Else
                                        strEditAudit.Append(", ReserveCol3 = '")
                                        strEditAudit.Append(SqlString(Cust.ReserveCol3))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.ReserveCol4 Is Nothing OrElse Cust.ReserveCol4.ToString = String.Empty Then
                                        strEditAudit.Append(", ReserveCol4 = Null")
                                    Else
                                        strEditAudit.Append(", ReserveCol4 = '")
                                        strEditAudit.Append(SqlString(Cust.ReserveCol4))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.ReserveCol5 Is Nothing OrElse Cust.ReserveCol5.ToString = String.Empty Then
                                        strEditAudit.Append(", ReserveCol5 = Null")
                                    Else
                                        strEditAudit.Append(", ReserveCol5 = '")
                                        strEditAudit.Append(SqlString(Cust.ReserveCol5))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.ReserveCol6 Is Nothing OrElse Cust.ReserveCol6.ToString = String.Empty Then
                                        strEditAudit.Append(", ReserveCol6 = Null")
                                    Else
                                        strEditAudit.Append(", ReserveCol6 = '")
                                        strEditAudit.Append(SqlString(Cust.ReserveCol6))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.ReserveCol7 = Format(DBNull.Value, "NULL") OrElse Cust.ReserveCol7.ToString = String.Empty Then
                                        strEditAudit.Append(", ReserveCol7 = Null")
                                    Else
                                        strEditAudit.Append(", ReserveCol7 = '")
                                        strEditAudit.Append(SqlString(Format(Cust.ReserveCol7, _DATETIME_FORMAT)))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.ReserveCol8 = Format(DBNull.Value, "NULL") OrElse Cust.ReserveCol8.ToString = String.Empty Then
                                        strEditAudit.Append(", ReserveCol8 = Null")
                                    Else
                                        strEditAudit.Append(", ReserveCol8 = '")
                                        strEditAudit.Append(SqlString(Format(Cust.ReserveCol8, _DATETIME_FORMAT)))
                                        strEditAudit.Append("'")
                                    End If


                                    ' Movement flags are also never Null; an unset flag is stored
                                    ' as 0.
                                    If Cust.ReserveCol9 = True Then
                                        strEditAudit.Append(", ReserveCol9 = 1")
                                    Else
                                        strEditAudit.Append(", ReserveCol9 = 0")
                                    End If


                                    If Cust.ReserveCol10 = True Then
                                        strEditAudit.Append(", ReserveCol10 = 1")
                                    Else
                                        strEditAudit.Append(", ReserveCol10 = 0")
                                    End If


                                    ' Empty OutReserveCol text in a movement row also becomes
                                    ' Null.
                                    If Cust.OutReserveCol1 Is Nothing OrElse Cust.OutReserveCol1.ToString = String.Empty Then
                                        strEditAudit.Append(", OutReserveCol1 = Null")
                                    Else
                                        strEditAudit.Append(", OutReserveCol1 = '")
                                        strEditAudit.Append(SqlString(Cust.OutReserveCol1))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OutReserveCol2 Is Nothing OrElse Cust.OutReserveCol2.ToString = String.Empty Then
                                        strEditAudit.Append(", OutReserveCol2 = Null")
                                    Else
                                        strEditAudit.Append(", OutReserveCol2 = '")
                                        strEditAudit.Append(SqlString(Cust.OutReserveCol2))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OutReserveCol3 Is Nothing OrElse Cust.OutReserveCol3.ToString = String.Empty Then
                                        strEditAudit.Append(", OutReserveCol3 = Null")
                                    Else
                                        strEditAudit.Append(", OutReserveCol3 = '")
                                        strEditAudit.Append(SqlString(Cust.OutReserveCol3))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OutReserveCol4 Is Nothing OrElse Cust.OutReserveCol4.ToString = String.Empty Then
                                        strEditAudit.Append(", OutReserveCol4 = Null")
                                    Else
                                        strEditAudit.Append(", OutReserveCol4 = '")
                                        strEditAudit.Append(SqlString(Cust.OutReserveCol4))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OutReserveCol5 Is Nothing OrElse Cust.OutReserveCol5.ToString = String.Empty Then
                                        strEditAudit.Append(", OutReserveCol5 = Null")
                                    Else
                                        strEditAudit.Append(", OutReserveCol5 = '")
                                        strEditAudit.Append(SqlString(Cust.OutReserveCol5))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OutReserveCol6 Is Nothing OrElse Cust.OutReserveCol6.ToString = String.Empty Then
                                        strEditAudit.Append(", OutReserveCol6 = Null")
                                    Else
                                        strEditAudit.Append(", OutReserveCol6 = '")
                                        strEditAudit.Append(SqlString(Cust.OutReserveCol6))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OutReserveCol7 = Format(DBNull.Value, "NULL") OrElse Cust.OutReserveCol7.ToString = String.Empty Then
                                        strEditAudit.Append(", OutReserveCol7 = Null")
                                    Else
                                        strEditAudit.Append(", OutReserveCol7 = '")
                                        strEditAudit.Append(SqlString(Format(Cust.OutReserveCol7, _DATETIME_FORMAT)))
                                        strEditAudit.Append("'")
                                    End If

                                    If Cust.OutReserveCol8 = Format(DBNull.Value, "NULL") OrElse Cust.OutReserveCol8.ToString = String.Empty Then
                                        strEditAudit.Append(", OutReserveCol8 = Null")
                                    Else
                                        strEditAudit.Append(", OutReserveCol8 = '")
                                        strEditAudit.Append(SqlString(Format(Cust.OutReserveCol8, _DATETIME_FORMAT)))
                                        strEditAudit.Append("'")
                                    End If


                                    If Cust.OutReserveCol9 = True Then
                                        strEditAudit.Append(", OutReserveCol9 = 1")
                                    Else
                                        strEditAudit.Append(", OutReserveCol9 = 0")
                                    End If


                                    If Cust.OutReserveCol10 = True Then
                                        strEditAudit.Append(", OutReserveCol10 = 1")
                                    Else
                                        strEditAudit.Append(", OutReserveCol10 = 0")
                                    End If
                                    ' TxnTask, the quantities, the item columns and the balances
                                    ' are always written. in_qty and out_qty go to columns of
                                    ' those names, and stk_bal and inv_bal are written separately
                                    ' even when they hold the same value.
                                    strEditAudit.Append(", TxnTask = '")
                                    strEditAudit.Append(SqlString(Common.GetString(Cust.TxnTask)))
                                    strEditAudit.Append("', in_qty = ")
                                    strEditAudit.Append(Common.GetDouble(Cust.in_qty))
                                    strEditAudit.Append(", out_qty = ")
                                    strEditAudit.Append(Common.GetDouble(Cust.out_qty))
                                    strEditAudit.Append(", ItemDesc = '")
                                    strEditAudit.Append(SqlString(Common.GetString(Cust.ItemDesc)))
                                    strEditAudit.Append("', itemSpec = '")
                                    strEditAudit.Append(SqlString(Common.GetString(Cust.itemSpec)))
                                    strEditAudit.Append("', item_group = '")
                                    strEditAudit.Append(SqlString(Common.GetString(Cust.item_group)))
                                    strEditAudit.Append("', item_category = '")
                                    strEditAudit.Append(SqlString(Common.GetString(Cust.item_category)))
                                    strEditAudit.Append("', item_epc = '")
                                    strEditAudit.Append(SqlString(Common.GetString(Cust.item_epc)))
                                    strEditAudit.Append("', item_dimension = '")
                                    strEditAudit.Append(SqlString(Common.GetString(Cust.item_dimension)))
                                    strEditAudit.Append("', item_manufacturer = '")
                                    strEditAudit.Append(SqlString(Common.GetString(Cust.item_manufacturer)))
                                    strEditAudit.Append("', txn_task_code = '")
                                    strEditAudit.Append(SqlString(Common.GetString(Cust.txn_task_code)))
                                    ' The balances are appended as numbers through
                                    ' Common.GetDouble, for example "stk_bal = 5, inv_bal = 5".
                                    strEditAudit.Append("', stk_bal = ")
                                    strEditAudit.Append(Common.GetDouble(Cust.stk_bal))
                                    strEditAudit.Append(", inv_bal = ")
                                    strEditAudit.Append(Common.GetDouble(Cust.inv_bal))

                                    '--Criteria
                                    strEditAudit.Append(" WHERE Txnno = '")
                                    strEditAudit.Append(SqlString(Cust.TxnNoSR))
                                    strEditAudit.Append("' and SeqNo= '")
                                    strEditAudit.Append(SqlString(Cust.SeqNo))
                                    strEditAudit.Append("' and SerialNo = '")
                                    strEditAudit.Append(SqlString(Cust.SerialNo))
                                    strEditAudit.Append("'")
                                    strEditAudit.Append("")
                                Else
                                    ' Reached only if SeqNo's text were empty; like the two exits
                                    ' below, it returns False with nothing sent.
                                    Exit Function
                                End If
                            Else
                                Exit Function
                            End If
                        Else
                            ' A modified SR row without SerialNo ends the save with False, and the
                            ' audit and stock statements already built are discarded.
                            Exit Function
                        End If

                    End If
                End If
            Next

            ' Reaching this point means an audit entry existed, so the builder holds at least the
            ' audit statement and this block runs.
            If strEditAudit.ToString <> String.Empty Then
                dbconn.OpenDB()
                ' adpt serves only as the holder of the command that carries the UPDATE batch on
                ' the opened connection.
                adpt.InsertCommand = New SqlClient.SqlCommand
                adpt.InsertCommand.Connection = dbconn.DBConnection
                adpt.InsertCommand.CommandType = CommandType.Text
                ' BEGIN TRANSACTION is placed at the front of the same batch, so all UPDATEs run
                ' inside one transaction. That transaction stays open on the connection until the
                ' next command commits or rolls it back, which is why the connection stays open
                ' between the two calls.
                adpt.InsertCommand.CommandText = "BEGIN TRANSACTION " & strEditAudit.ToString
                ' ExecuteNonQuery gives the rows affected by all UPDATE statements of the batch
                ' together; for example, one audit row plus two stock rows give 3.
                Dim RecCount As Integer = adpt.InsertCommand.ExecuteNonQuery
                ' Any affected row commits the whole batch, even when some statements matched
                ' nothing. For example, if the audit row is found but a serial is missing from
                ' cpStock, the count is still above 0 and the batch is committed.
                If RecCount > 0 Then
                    adpt.InsertCommand.CommandText = "COMMIT TRANSACTION"
                    adpt.InsertCommand.ExecuteNonQuery()
                    adpt.Dispose()
                    dbconn.CloseDB()
                Else
                    ' No statement matched any row, so the transaction is rolled back and the
                    ' method returns False.
                    adpt.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                    adpt.InsertCommand.ExecuteNonQuery()
                    adpt.Dispose()
                    dbconn.CloseDB()
                    Return False
                End If
            End If
            ' Reached after a commit.
            Return True
        Catch ex As Exception
            ' On an exception the connection is closed, the message is shown with MsgBox, and the
            ' method returns False.
            dbconn.CloseDB()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

End Class
