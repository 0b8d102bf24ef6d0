' Reads delivery order data for the sales module from SQL Server into DataSets.
' GetTransactionMaster builds a header query that depends on the criteria type and fills a
' "Transaction" table. GetTransactionDetailConvertToSalesReturn builds the detail lines for
' turning a delivery order into a sales return. It either pulls sales order details through
' clsNewSalesOrder into a sales return schema, or runs two aggregated queries over the delivery
' order, item unit and invoice tables. Both methods open and close the connection held in
' myDBSetting around their fills. The queries leave out any delivery order header that already has
' a credit note with the same SO number, DO number and revision.
Imports System.Data.SqlClient

Partial Public Class clsNewSalesDeliveryOrder
    ''' <summary>
    ''' Connection holder for both methods; each fill sits between OpenDB and CloseDB on it, and the
    ''' Latest branch of the detail method passes this same object to clsNewSalesOrder.
    ''' </summary>
    Dim myDBSetting As DBsetting

    ''' <summary>
    ''' Returns a DataSet with one "Transaction" table shaped by TxnCriteria.strType. Errors are not
    ''' raised: the Catch closes the connection and returns the DataSet created so far, which is
    ''' empty when the fill failed. With a type other than the two handled, the command text stays
    ''' empty, so the fill fails and takes that same path.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sda As SqlDataAdapter = Nothing
        GetTransactionMaster = Nothing
        Dim sbSql As System.Text.StringBuilder = Nothing
        Try
            sda = New SqlDataAdapter
            GetTransactionMaster = New DataSet
            sbSql = New System.Text.StringBuilder
            Dim sFilter As String = String.Empty
            Select Case TxnCriteria.strType
                Case "Latest"
                    sbSql.Append(" SELECT a.* FROM tblNewSalesDeliveryOrderHd AS a")
                    ' A missing or blank SO number means only the DO number filters; otherwise
                    ' both numbers must match.
                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                        sbSql.Append(" WHERE a.strDONO = @strDONo")
                    Else
                        sbSql.Append(" WHERE a.strSONO = @strSONo AND a.strDONO = @strDONo")
                    End If
                    ' The NOT IN subquery drops a header when a credit note header has the same SO
                    ' number, DO number and revision. For example, a DO at revision 2 with a
                    ' credit note at revision 2 is excluded, while its revision 3 is still
                    ' returned if requested.
                    sbSql.Append(" AND a.uSysRowID NOT IN")
                    sbSql.Append("                      (SELECT DO1.uSysRowID")
                    sbSql.Append("                       FROM tblNewSalesDeliveryOrderHd AS DO1 INNER JOIN")
                    sbSql.Append("                            tblNewSalesCreditNoteHd AS SOH ON DO1.strSONo = SOH.strSONo AND ")
                    sbSql.Append("                            DO1.strDONO = SOH.strDONO AND DO1.intRevTxnNo = SOH.intRevTxnNo)")
                    ' The revision is written into the SQL text as a literal, so only that one
                    ' revision of the DO is read.
                    sbSql.Append(" AND a.intRevTxnNo = " & TxnCriteria.intRevTxnNo)
                Case "CustomReports"
                    Dim objColInfo As clsCustomInfoOp
                    Dim strColSelected As String

                    ' Column list comes from clsCustomInfoOp after RestoreCustomLName("S") and
                    ' ReserveColStr("uSysRowID"); it is placed straight after SELECT, so it has to
                    ' name columns through the aliases a and b.
                    objColInfo = New clsCustomInfoOp
                    objColInfo.RestoreCustomLName("S")
                    objColInfo.ReserveColStr("uSysRowID")
                    strColSelected = objColInfo.GetColStrBuilderAs
                    sbSql.Append(" SELECT " & strColSelected)
                    ' Joining header to detail gives one row per detail line, with the header
                    ' columns repeated on each.
                    sbSql.Append(" FROM tblNewSalesDeliveryOrderHd AS a INNER JOIN")
                    sbSql.Append("  tblNewSalesDeliveryOrderDt AS b ON a.uSysRowID = b.uSysMasterRowID")
                    ' WHERE 1=1 lets every later condition start with AND.
                    sbSql.Append(" WHERE 1=1")
                    sbSql.Append(" And a.uSysRowID NOT IN")
                    sbSql.Append("                      (SELECT DO1.uSysRowID")
                    sbSql.Append("                       FROM tblNewSalesDeliveryOrderHd AS DO1 INNER JOIN")
                    sbSql.Append("                            tblNewSalesCreditNoteHd AS SOH ON DO1.strSONo = SOH.strSONo AND ")
                    sbSql.Append("                            DO1.strDONO = SOH.strDONO AND DO1.intRevTxnNo = SOH.intRevTxnNo)")
                    sbSql.Append(" AND a.intRevTxnNo = " & TxnCriteria.intRevTxnNo)
            End Select

            myDBSetting.OpenDB()
            sda.SelectCommand = New SqlCommand
            sda.SelectCommand.Connection = myDBSetting.DBConnection
            sda.SelectCommand.CommandText = sbSql.ToString()
            ' Both parameters are added in every case, even when the text does not use @strSONo;
            ' If(..., String.Empty) keeps a null number from leaving a parameter with no value.
            sda.SelectCommand.Parameters.AddWithValue("@strDONo", If(TxnCriteria.strDoNo, String.Empty))
            sda.SelectCommand.Parameters.AddWithValue("@strSONo", If(TxnCriteria.strSONO, String.Empty))

            sda.Fill(GetTransactionMaster, "Transaction")
            sda.Dispose()
            myDBSetting.CloseDB()
            sbSql = Nothing
            Exit Function
        Catch ex As Exception
            sda.Dispose()
            myDBSetting.CloseDB()
            sbSql = Nothing
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Only the "Latest" type is handled; any other type falls past the Select and returns the
    ''' empty DataSet created below. Unlike GetTransactionMaster, errors are passed on to the
    ''' caller.
    ''' </summary>
    Public Function GetTransactionDetailConvertToSalesReturn(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sda As SqlDataAdapter = Nothing
        GetTransactionDetailConvertToSalesReturn = Nothing
        Dim sbSql As System.Text.StringBuilder = Nothing
        Try
            sda = New SqlDataAdapter
            GetTransactionDetailConvertToSalesReturn = New DataSet
            sbSql = New System.Text.StringBuilder
            Dim sFilter As String = String.Empty
            Select Case TxnCriteria.strType
                Case "Latest"

                    'find out related import so details
                    Dim SoCmd As New SqlCommand
                    Dim sTempDs As DataSet

                    'get return data
                    myDBSetting.OpenDB()
                    sTempDs = New DataSet
                    SoCmd.Connection = myDBSetting.DBConnection

                    ' Each row of this view supplies an SO number and revision that drive one
                    ' nested sales order lookup below.
                    SoCmd.CommandText = "Select * from v_tblsalesdeliveryorderdetailconverttoreturn Where strDONo = @strDONo" & _
                        " and intRevTxnNo = " & TxnCriteria.intRevTxnNo
                    SoCmd.Parameters.AddWithValue("@strDONo", If(TxnCriteria.strDoNo, String.Empty))
                    sda.SelectCommand = SoCmd
                    sda.Fill(sTempDs, "SO")

                    ' The connection is closed before the loop; each nested clsNewSalesOrder call
                    ' is handed this same myDBSetting.
                    myDBSetting.CloseDB()

                    If sTempDs Is Nothing Then
                        'nothing to copy
                        Return New DataSet
                    End If

                    If sTempDs.Tables.Contains("SO") = False Then
                        'nothing to copy
                        Return New DataSet
                    End If

                    'new a return Dataset
                    Dim newReturnDataset As New DataSet()
                    ' Gives the result the sales return detail columns, so imported rows line up
                    ' with what a sales return expects.
                    clsNewSalesReturn.FillSalesReturnDetailScheme(newReturnDataset)

                    ' When the view returns rows, the result is built from sales order details;
                    ' with no rows, the two direct queries in the Else branch build it instead.
                    If sTempDs.Tables(0).Rows.Count > 0 Then

                        'get SO Detail by iteration.
                        For Each drSO As DataRow In sTempDs.Tables("SO").Rows
                            ' A fresh criteria object per view row, so the SO number and revision
                            ' never carry over from the previous row.
                            Dim SoTxnCriteria As New clsNewSalesOrder.GetTxnCriteria
                            Dim SoDO As DataSet
                            If drSO.RowState <> DataRowState.Deleted Then
                                SoTxnCriteria.strType = "Latest"
                                SoTxnCriteria.strSoNoNo = drSO.Item("strSONo").ToString.Trim
                                ' A blank or non-numeric revision throws here. The outer Catch
                                ' then passes the error on to the caller.
                                SoTxnCriteria.intRevTxnNo = Integer.Parse(drSO.Item("intRevTxnNo").ToString)

                                Dim DoCls As New clsNewSalesOrder(myDBSetting)

                                'get SO By strSoNo
                                SoDO = DoCls.GetTransactionDetailConvertToSalesReturn(SoTxnCriteria)

                                ' A nested result that is null, has no tables or has no rows adds
                                ' nothing, and the loop goes on to the next view row.
                                If SoDO IsNot Nothing Then
                                    If SoDO.Tables.Count > 0 Then
                                        'start to copy So details to the return dataset
                                        If SoDO.Tables(0).Rows.Count > 0 Then
                                            For Each drSOdt As DataRow In SoDO.Tables(0).Rows
                                                If drSOdt.RowState <> DataRowState.Deleted Then
                                                    ' ImportRow copies values by column name into the
                                                    ' return schema and drops columns it lacks. Nothing
                                                    ' removes duplicates, so two view rows with the same
                                                    ' SO number and revision import the same details
                                                    ' twice.
                                                    newReturnDataset.Tables(0).ImportRow(drSOdt)
                                                End If
                                            Next

                                        End If
                                    End If
                                End If
                            End If
                        Next

                        If newReturnDataset.Tables.Count > 0 Then
                            ' Renamed so callers find the same "Transaction" table name that the
                            ' Else branch produces.
                            newReturnDataset.Tables(0).TableName = "Transaction"
                        End If

                        'Replace return dataset 
                        GetTransactionDetailConvertToSalesReturn = newReturnDataset.Copy()

                    Else

                        ' First query: quantities come from the copied quantity on each DO detail,
                        ' summed per invoice line and DO item. Amounts are that quantity times
                        ' price, discount or net amount, rounded to 5 places; tax columns are
                        ' fixed at 0.0, and home and foreign net amounts are the same sum.
                        sbSql.Append(" SELECT  a.uSysRowID AS uSysMasterRowID , IVCD.uSysRowID, d.strInvoiceNo, NULL AS CurrencyField, e.strItemNo, ")
                        sbSql.Append(" e.strItemDescription, a.strDONo, c.strDOItemNo, b.strUnit1 AS strNUnit1,")
                        sbSql.Append("             ISNULL(Sum(c.dblDOItemCopiedQty),0) AS dblNUnit1Qty,")
                        ' Unit 2 quantity is total quantity divided by the unit 2 factor. For
                        ' example, 25 copied with a factor of 12 gives 25/12. A factor of 0 gives
                        ' 0, and a NULL factor fails the = 0 test, divides by the ISNULL value 1
                        ' and gives 25.
                        sbSql.Append("             ISNULL(b.strUnit2, '') AS strNUnit2, (Case when b.dblQtyPerUnit2 = 0 then 0 else ISNULL(Sum(c.dblDOItemCopiedQty),0) / ISNULL(b.dblQtyPerUnit2, 1) End) AS dblNUnit2Qty,")
                        sbSql.Append("             ISNULL(b.strUnit3, '') AS strNUnit3, (Case when b.dblQtyPerUnit3 = 0 then 0 else ISNULL(Sum(c.dblDOItemCopiedQty),0) / ISNULL(b.dblQtyPerUnit3, 1) End) AS dblNUnit3Qty,")
                        sbSql.Append("             ROUND(SUM(c.dblDOItemCopiedQty * c.dblDOItemPricePerUnit), 5) AS dblSalesGrossAmnt, ROUND(SUM(c.dblDOItemCopiedQty * c.dblDOItemDiscount), 5)")
                        sbSql.Append("             AS dblSalesDiscount, 0.0 AS dblDOItemTaxableAmntHomeCurrency, 0.0 AS dblDOItemTaxAmntHomeCurrency, ROUND(SUM(c.dblDOItemCopiedQty * c.dblDOItemNetAmount), 5) ")
                        sbSql.Append("             AS dblDOItemNetAmountHomeCurrency, 0.0 AS dblDOItemTaxableAmntForeignCurrency, 0.0 AS dblDOItemTaxAmntForeignCurrency, ")
                        ' Odd quantity is what is left after whole larger units: 25 with a factor
                        ' of 12 leaves 1. A factor of 0 puts the whole 25 here, and a NULL factor
                        ' takes 25 % 1, which is 0.
                        sbSql.Append("             ROUND(SUM(c.dblDOItemCopiedQty * c.dblDOItemNetAmount), 5) AS dblDOItemNetAmountForeignCurrency, (Case when b.dblQtyPerUnit2 = 0 then ISNULL(Sum(c.dblDOItemCopiedQty),0) else  (ISNULL(Sum(c.dblDOItemCopiedQty),0) % ISNULL(b.dblQtyPerUnit2, 1)) End) AS dblOddUnit2Qty , (Case when b.dblQtyPerUnit3 = 0 then ISNULL(Sum(c.dblDOItemCopiedQty),0) Else (ISNULL(Sum(c.dblDOItemCopiedQty),0) % ISNULL(b.dblQtyPerUnit3, 1)) End) AS dblOddUnit3Qty")
                        sbSql.Append(" FROM   tblNewSalesDeliveryOrderHd AS a INNER JOIN")
                        ' Unit factors are matched on company, item UOM id and location, so a
                        ' detail line without a matching tblCPItemUOM row is dropped by this inner
                        ' join.
                        sbSql.Append("             tblCPItemUOM AS b ON a.strCompanyID = b.strCompanyID INNER JOIN")
                        sbSql.Append("             tblNewSalesDeliveryOrderDt AS c ON a.uSysRowID = c.uSysMasterRowID AND ")
                        sbSql.Append("             b.strItemUOMID = c.strItemUOMID AND b.intCompanyLocationID = c.intCompanyLocationID LEFT OUTER JOIN")
                        sbSql.Append("             tblCPItem AS e ON c.strItemNo = e.strItemNo LEFT OUTER JOIN")
                        ' An invoice header matches only when the detail's module is 'IVC' and its
                        ' transaction number equals both the DO number and the invoice number. The
                        ' inner join to invoice detail after it needs d.uSysRowID, so rows with no
                        ' matching header do not reach the result.
                        sbSql.Append("             tblNewSalesInvoiceHd AS d ON c.strINVTModule = 'IVC' AND c.strINVTTransNo = a.strDONo ")
                        sbSql.Append("             AND c.strINVTTransNo = d.strInvoiceNo INNER JOIN")
                        sbSql.Append("             tblNewSalesInvoiceDt AS IVCD ON d.uSysRowID = IVCD.uSysMasterRowID ")
                        sbSql.Append(" WHERE 1=1")
                        sbSql.Append(" AND a.strDONo = @strDONo")
                        sbSql.Append(" AND a.uSysRowID NOT IN")
                        sbSql.Append("                      (SELECT DO1.uSysRowID")
                        sbSql.Append("                       FROM tblNewSalesDeliveryOrderHd AS DO1 INNER JOIN")
                        sbSql.Append("                            tblNewSalesCreditNoteHd AS SOH ON DO1.strSONo = SOH.strSONo AND ")
                        sbSql.Append("                            DO1.strDONO = SOH.strDONO AND DO1.intRevTxnNo = SOH.intRevTxnNo)")
                        sbSql.Append(" AND a.intRevTxnNo = " & TxnCriteria.intRevTxnNo)
                        ' Grouping is needed because of the SUM columns; the unit names and
                        ' factors must be in the GROUP BY to appear unaggregated in the SELECT.
                        sbSql.Append(" GROUP  BY IVCD.uSysRowID, d.strInvoiceNo, e.strItemNo, e.strItemDescription, a.strDONo, c.strDOItemNo, b.strUnit1, ISNULL(b.strUnit2, ''), ")
                        sbSql.Append("             ISNULL(b.strUnit3, ''), b.dblQtyPerUnit2, b.dblQtyPerUnit3, a.uSysRowID, IVCD.uSysMasterRowID")
                        sbSql.Append("   Order By c.strDoItemNo Asc")

                        Dim sbSql1 As New System.Text.StringBuilder
                        ' Second query: quantities come from the DO item quantity itself. Invoice
                        ' detail is matched on DO number and DO item number rather than through
                        ' the module fields, and all three unit names come from the DO item's own
                        ' UOM.
                        sbSql1.Append(" SELECT a.uSysRowID AS uSysMasterRowID, b.uSysRowID, IvcH.strInvoiceNo, NULL AS CurrencyField, b.strItemNo, ")
                        sbSql1.Append(" b.strDOItemDesc AS strItemDescription, b.strDONo, b.strDOItemNo, b.strDOItemUOM AS strNUnit1,")
                        sbSql1.Append("             ISNULL(Sum(b.dblDOItemQty),0) AS dblNUnit1Qty,")
                        ' Here the = 0 test wraps the factor in ISNULL, so a NULL factor gives 0
                        ' rather than the full quantity.
                        sbSql1.Append("             ISNULL(b.strDOItemUOM, '') AS strNUnit2, (Case when Isnull(d.dblQtyPerUnit2,0) = 0 then 0 else ISNULL(Sum(b.dblDOItemQty),0) / ISNULL(d.dblQtyPerUnit2, 1) End) AS dblNUnit2Qty,")
                        sbSql1.Append("             ISNULL(b.strDOItemUOM, '') AS strNUnit3, (Case when Isnull(d.dblQtyPerUnit3,0) = 0 then 0 else ISNULL(Sum(b.dblDOItemQty),0) / ISNULL(d.dblQtyPerUnit3, 1) End) AS dblNUnit3Qty,")
                        sbSql1.Append("             ROUND(SUM(b.dblDOItemQty * b.dblDOItemPricePerUnit), 5) AS dblSalesGrossAmnt, ROUND(SUM(b.dblDOItemQty * b.dblDOItemDiscount), 5)")
                        sbSql1.Append("             AS dblSalesDiscount, 0.0 AS dblDOItemTaxableAmntHomeCurrency, 0.0 AS dblDOItemTaxAmntHomeCurrency, ROUND(SUM(b.dblDOItemQty * b.dblDOItemNetAmount), 5) ")
                        sbSql1.Append("             AS dblDOItemNetAmountHomeCurrency, 0.0 AS dblDOItemTaxableAmntForeignCurrency, 0.0 AS dblDOItemTaxAmntForeignCurrency, ")
                        ' These odd-quantity tests have no ISNULL, so a NULL factor goes to the
                        ' modulo branch and gives total % 1, which is 0.
                        sbSql1.Append("             ROUND(SUM(b.dblDOItemQty * b.dblDOItemNetAmount), 5) AS dblDOItemNetAmountForeignCurrency, (Case When dblQtyPerUnit2 = 0 then ISNULL(Sum(b.dblDOItemQty),0) else  (ISNULL(Sum(b.dblDOItemQty),0) % ISNULL(d.dblQtyPerUnit2, 1)) End) AS dblOddUnit2Qty , (Case When dblQtyPerUnit3 = 0 then ISNULL(Sum(b.dblDOItemQty),0) else (ISNULL(Sum(b.dblDOItemQty),0) % ISNULL(d.dblQtyPerUnit3, 1)) End) AS dblOddUnit3Qty ")
                        sbSql1.Append(" FROM   tblNewSalesDeliveryOrderHd As a Inner join tblNewSalesDeliveryOrderDt AS b On b.uSysMasterRowID = a.uSysRowID")
                        sbSql1.Append(" INNER JOIN  tblNewSalesInvoiceDt As Ivcd ON IvcD.strDONO = b.strDONo And Ivcd.strDOItemNo = b.strDOItemNo ")
                        sbSql1.Append(" INNER JOIN tblNewSalesInvoiceHd As IvcH ON IvcH.uSysRowID = IvcD.uSysmasterRowID ")
                        sbSql1.Append(" INNER JOIN tblCPItemUom As d ON a.strCompanyid = d.strcompanyid AND d.strItemUOMID = b.strItemUOMID AND d.intCompanyLocationID = b.intCompanyLocationID where 1=1 ")
                        sbSql1.Append(" AND a.strDONo = @strDONo")
                        sbSql1.Append(" AND a.uSysRowID NOT IN")
                        sbSql1.Append("                      (SELECT DO1.uSysRowID")
                        sbSql1.Append("                       FROM tblNewSalesDeliveryOrderHd AS DO1 INNER JOIN")
                        sbSql1.Append("                            tblNewSalesCreditNoteHd AS SOH ON DO1.strSONo = SOH.strSONo AND ")
                        sbSql1.Append("                            DO1.strDONO = SOH.strDONO AND DO1.intRevTxnNo = SOH.intRevTxnNo)")
                        sbSql1.Append(" AND a.intRevTxnNo = " & TxnCriteria.intRevTxnNo)
                        sbSql1.Append(" GROUP  BY  ivch.strInvoiceNo, ivcD.uSysRowID, b.strItemNo,ivcd.strIVCItemDescription, b.strDONo, b.strDOItemNo, b.strDOItemUOM, ")
                        sbSql1.Append("             ISNULL(b.strDOItemUOM, ''), d.dblQtyPerUnit2, d.dblQtyPerUnit3, a.uSysRowID, ivcd.uSysmasterRowID, b.uSysRowID, b.strDOItemDesc ")
                        sbSql1.Append(" Order By strDOItemNo Asc")

                        myDBSetting.OpenDB()
                        sda.SelectCommand = New SqlCommand
                        sda.SelectCommand.Connection = myDBSetting.DBConnection
                        sda.SelectCommand.CommandText = sbSql.ToString()
                        sda.SelectCommand.Parameters.AddWithValue("@strDONo", If(TxnCriteria.strDoNo, String.Empty))
                        sda.Fill(GetTransactionDetailConvertToSalesReturn, "Transaction")

                        If sbSql1.ToString.Trim <> String.Empty Then
                            ' Reuses the same command and its @strDONo parameter. The second fill
                            ' adds its rows to the existing "Transaction" table, so the result
                            ' holds rows from both queries, one after the other.
                            sda.SelectCommand.CommandText = sbSql1.ToString()
                            sda.Fill(GetTransactionDetailConvertToSalesReturn, "Transaction")
                        End If

                        ' The connection is closed only after both fills, because the second fill
                        ' runs on the same open connection.
                        sda.Dispose()
                        myDBSetting.CloseDB()
                        sbSql = Nothing
                    End If
            End Select
        Catch ex As Exception
            ' The connection is closed and the error is passed on to the caller.
            sda.Dispose()
            myDBSetting.CloseDB()
            sbSql = Nothing
            Throw
        End Try
    End Function

End Class
