' Runs read queries for sales order screens and their conversions, and returns the results as
' DataSets. Each Get method builds SQL in a StringBuilder, choosing the query by the criteria's
' strType. It then opens the shared dbConnSetting connection, fills a named table through a
' SqlDataAdapter, disposes the adapter, closes the connection and returns the DataSet. Failures
' are caught and the DataSet is returned as it stands. The transaction number is written into the
' SQL text, while the sales order number is bound as @SoNo. The detail conversion method finds the
' picking documents for a sales order and merges each one's lines into a sales return detail
' schema.
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class clsNewSalesOrder

#Region "New Sales Order API"

#Region "Fill Sales Quote Detail Scheme"


    ''' <summary>
    ''' Replaces the caller's variable (ByRef) with a new DataSet holding one empty
    ''' "SalesQuoteDetail" table; the object the variable held before is not cleared, so other
    ''' references to it keep their contents. No database access happens here.
    ''' </summary>
    Public Shared Sub FillSalesQuoteDetailScheme(ByRef ds As DataSet)
        ' Assigning Nothing first has no effect beyond the New on the next line; only the caller's
        ' reference changes.
        ds = Nothing
        ds = New DataSet
        'table
        ds.Tables.Add("SalesQuoteDetail")
        'column
        ds.Tables("SalesQuoteDetail").Columns.Add("ItemNo", GetType(System.Int32))
        ' Columns added without a type default to String, so TxnNo, ItemCode, Description, BaseUOM
        ' and the other untyped columns hold text.
        ds.Tables("SalesQuoteDetail").Columns.Add("TxnNo")
        ds.Tables("SalesQuoteDetail").Columns.Add("ItemCode")
        ds.Tables("SalesQuoteDetail").Columns.Add("Description")
        ds.Tables("SalesQuoteDetail").Columns.Add("BaseUOM")
        ' A typed Double column converts assigned values, so for example "12.5" is stored as 12.5,
        ' and text that does not parse raises an error on assignment.
        ds.Tables("SalesQuoteDetail").Columns.Add("BaseAveUnitPrice", GetType(System.Double))
        ds.Tables("SalesQuoteDetail").Columns.Add("ExpenseAccNo")
        ds.Tables("SalesQuoteDetail").Columns.Add("BaseQty")
        ' BaseQty is added untyped and then retyped to Double. This works only because the table
        ' has no rows yet; a DataColumn's DataType cannot be changed once it stores data.
        ' LineTotExTax and DefaultTaxCode use the same two steps.
        ds.Tables("SalesQuoteDetail").Columns("BaseQty").DataType = GetType(System.Double)
        ds.Tables("SalesQuoteDetail").Columns.Add("FromQty", GetType(System.Double))
        ' ToQty stays String while FromQty is Double, so code comparing the two must convert ToQty
        ' first.
        ds.Tables("SalesQuoteDetail").Columns.Add("ToQty")
        ds.Tables("SalesQuoteDetail").Columns.Add("Remarks")
        ds.Tables("SalesQuoteDetail").Columns.Add("InitCostCode")
        ds.Tables("SalesQuoteDetail").Columns.Add("DiscAmt", GetType(System.Double))
        ds.Tables("SalesQuoteDetail").Columns.Add("TaxAftDiscAmt", GetType(System.Double))
        ds.Tables("SalesQuoteDetail").Columns.Add("SOItemNo")
        ds.Tables("SalesQuoteDetail").Columns.Add("BalanceQty", GetType(System.Double))
        ds.Tables("SalesQuoteDetail").Columns.Add("LineTotIncTax", GetType(System.Double))
        ds.Tables("SalesQuoteDetail").Columns.Add("LineTotExTax")
        ds.Tables("SalesQuoteDetail").Columns("LineTotExTax").DataType = GetType(System.Double)
        ds.Tables("SalesQuoteDetail").Columns.Add("DefaultTaxCode")
        ' DefaultTaxCode is typed Double, so only values convertible to a number can be stored in
        ' it.
        ds.Tables("SalesQuoteDetail").Columns("DefaultTaxCode").DataType = GetType(System.Double)

        '新增htmlRmks 
        ds.Tables("SalesQuoteDetail").Columns.Add("htmlRemarks")
        ' UDF1 and UDF2 are untyped, so they are free-text String columns at the end of the
        ' schema.
        ds.Tables("SalesQuoteDetail").Columns.Add("UDF1")
        ds.Tables("SalesQuoteDetail").Columns.Add("UDF2")

    End Sub


#End Region

#Region "Get Transaction Attachment (GetTransactionAttachment)"
    ''' <summary>
    ''' Returns TxnAttachment rows joined with their SysFiles entry, in a table named
    ''' "TxnAttachment". The value of intRevTxnNo is written as text inside IN (...), so whatever it
    ''' converts to becomes the list of keys.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim Sqlda As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sqlCmd As StringBuilder = Nothing
        Try
            Sqlda = New SqlDataAdapter
            ds = New DataSet()
            sqlCmd = New StringBuilder

            ' The inner JOIN drops attachments whose SysFileID has no SysFiles row. UploadDateTime
            ' is selected both through TXNATT.* and explicitly; when the adapter fills a result
            ' with a repeated column name, it gives the second column a numeric suffix.
            sqlCmd.Append("SELECT TXNATT.*, FILE.SysFilesFname,FILE.SysFilesFExtension,txnatt.UploadDateTime, " _
                & " FILE.SysFilesLongFile " _
                & " FROM dbo.TxnAttachment TXNATT" _
                & " JOIN dbo.SysFiles FILE ON TXNATT.SysFileID =FILE.SysFilesID ")

            'from SP              

            sqlCmd.Append(" WHERE TXNATT.TxnNoKey IN (" & TxnCriteria.intRevTxnNo & ")")

            '======================================================
            'OpenDB
            'Note:  If dun open connection will looping forever
            '======================================================
            Call dbConnSetting.OpenDB()

            ' The command uses the connection already opened by OpenDB, so Fill leaves it open,
            ' and CloseDB below is what closes it.
            Sqlda.SelectCommand = New SqlCommand
            Sqlda.SelectCommand.Connection = Me.dbConnSetting.DBConnection
            Sqlda.SelectCommand.CommandText = sqlCmd.ToString

            ' Fill creates the "TxnAttachment" table in ds from the result's columns.
            Sqlda.Fill(ds, "TxnAttachment")
            Sqlda.Dispose()
            '======================================================
            'CloseDB
            '======================================================
            Call dbConnSetting.CloseDB()

            sqlCmd = Nothing

        Catch ex As Exception
            ' On any error the adapter is disposed and the connection closed. Execution then falls
            ' through to return ds, which is the new DataSet, empty or partly filled.
            Sqlda.Dispose()
            '======================================================
            'CloseDB
            '======================================================
            Call dbConnSetting.CloseDB()
            sqlCmd = Nothing
        End Try
        ' No exception reaches the caller, so the return value alone does not show whether the
        ' query failed or simply matched no rows.
        Return ds
    End Function
#End Region

#Region "Get Transaction Master Convert To Packing (GetTransactionMasterConvertToPacking)"
    ''' <summary>
    ''' Builds SQL only when strType is "CONVERT_TO_PACKING". With any other value CommandText stays
    ''' empty, Fill raises InvalidOperationException, and the catch returns an empty DataSet.
    ''' </summary>
    Public Function GetTransactionMasterConvertToPacking(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim Sqlda As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sqlCmd As StringBuilder = Nothing

        Try
            Sqlda = New SqlDataAdapter
            ds = New DataSet()
            sqlCmd = New StringBuilder
            With TxnCriteria

                Dim strWhereClause As String = String.Empty
                Select Case TxnCriteria.strType
                    Case "CONVERT_TO_PACKING"
                        ' The outer SELECT puts the bound sales order reference first as SORef,
                        ' followed by every column of the derived table aliased SalesQuote. So
                        ' each row is SORef plus the SalesQuote-prefixed master fields.
                        sqlCmd.Append("SELECT @SoNo SORef,SalesQuote.* " _
                            & "FROM ")
                        ' CustomerALias and SalesMAn are unqualified; they resolve against
                        ' Txnmaster, the only table in the FROM.
                        sqlCmd.Append("(SELECT TXNMASTER.TxnNo SalesQuoteTxnNo,TXNMASTER.TxnStatus SalesQuoteTxnStatus,TXNMASTER.Docdate SalesQuoteDocDate,CustomerALias SalesQuoteCustomerID,TXNMASTER.TelNo SalesQuoteTelNo,TXNMASTER.CompName SalesQuoteCompName, ")
                        sqlCmd.Append("     TXNMASTER.Add01 SalesQuoteAdd01,TXNMASTER.Add02 SalesQuoteAdd02,TXNMASTER.Add03 SalesQuoteAdd03,TXNMASTER.Add04 SalesQuoteAdd04,TXNMASTER.InvAddr01 SalesQuoteInvAddr01, ")
                        sqlCmd.Append("     TXNMASTER.InvAddr02 SalesQuoteInvAddr02,TXNMASTER.InvAddr03 SalesQuoteInvAddr03,TXNMASTER.InvAddr04 SalesQuoteInvAddr04,TXNMASTER.ShpAddr01 SalesQuoteShpAddr01,TXNMASTER.ShpAddr02 SalesQuoteShpAddr02, ")
                        sqlCmd.Append("     TXNMASTER.ShpAddr03 SalesQuoteShpAddr03,TXNMASTER.ShpAddr04 SalesQuoteShpAddr04,TXNMASTER.Creditterms SalesQuoteCreditterms,TXNMASTER.creditlimit SalesQuoteCreditLimit,TXNMASTER.CurrencyCode SalesQuoteCurrencyCode, ")
                        sqlCmd.Append("     TXNMASTER.CurrencyRate SalesQuoteCurrencyRate,TXNMASTER.DocNo SalesQuoteDocNo, ")
                        sqlCmd.Append("     TXNMASTER.PriceCategory SalesQuotePriceCategory,SalesMAn SalesQuoteSalesMan,TXNMASTER.IsPurVoid SalesQuoteIsVoid,TXNMASTER.TxnDiscAmt SalesQuoteTxnDiscAmt,TXNMASTER.TxnDiscPer SalesQuoteTxnDiscPer,TXNMASTER.SubTotal SalesQuoteSubTotal, ")
                        sqlCmd.Append("     TXNMASTER.TaxableAmt SalesQuoteTaxableAmt,TXNMASTER.TaxAmt SalesQuoteTaxAmt, TXNMASTER.BaseDeposit SalesQuoteDeposit,TXNMASTER.TotalAmt SalesQuoteTotalAmt,TXNMASTER.TotalCharges Salesquotecharges, ")
                        sqlCmd.Append("     TXNMASTER.totalamtincltax SalesquoteTotalAmtInclTax, TXNMASTER.RoundAdj SalesQuoteRoundAdj,TXNMASTER.NetTotal SalesQuoteNetTotal, " _
                            & "     TXNMASTER.recweburl SalesQuoteRecWebUrl,TXNMASTER.webrefno SalesQuoteWebRefNo,TXNMASTER.LastEditDate SalesQuoteLastEditDate, " _
                            & "     TXNMASTER.CreatedTimeStamp SalesQuoteCreatedTimeStamp,TXNMASTER.LastEditTimeStamp SalesQuoteLastEditTimeStamp ")
                        ' Rows are the Txnmaster rows whose TxnNo equals intRevTxnNo, with the
                        ' value written into the text. Only @SoNo is a parameter.
                        sqlCmd.Append("FROM Txnmaster TXNMASTER WHERE TXNMASTER.TxnNo = " & TxnCriteria.intRevTxnNo & ") SalesQuote")

                End Select

                'from SP
                Call dbConnSetting.OpenDB()
                Sqlda.SelectCommand = New SqlCommand
                Sqlda.SelectCommand.Connection = Me.dbConnSetting.DBConnection
                Sqlda.SelectCommand.CommandText = sqlCmd.ToString
                ' Replaces Nothing with an empty string. A parameter whose Value is Nothing is
                ' sent as not supplied and the query fails, so with this mapping SORef comes back
                ' as '' instead.
                Sqlda.SelectCommand.Parameters.AddWithValue("@SoNo", If(TxnCriteria.strSoNoNo, String.Empty))


                ' The result table is always named "TxnMaster", whichever query produced it.
                Sqlda.Fill(ds, "TxnMaster")
                Sqlda.Dispose()
                ' Closing here is what releases the connection; the adapter does not close a
                ' connection it did not open.
                Call dbConnSetting.CloseDB()

                sqlCmd = Nothing

            End With

        Catch ex As Exception
            Sqlda.Dispose()
            Call dbConnSetting.CloseDB()
            sqlCmd = Nothing

        End Try


        Return ds
    End Function
#End Region

#Region "Get Transaction Master Convert To Invoice (GetTransactionMasterConvertToInvoice)"

    ''' <summary>
    ''' Runs the same master query as the packing conversion, but only when strType is
    ''' "CONVERT_TO_SALES_INVOICE". The result has the same columns and table name, so callers can
    ''' read both alike.
    ''' </summary>
    Public Function GetTransactionMasterConvertToInvoice(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim Sqlda As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sqlCmd As StringBuilder = Nothing

        Try
            Sqlda = New SqlDataAdapter
            ds = New DataSet()
            sqlCmd = New StringBuilder
            With TxnCriteria

                Dim strWhereClause As String = String.Empty
                Select Case TxnCriteria.strType
                    Case "CONVERT_TO_SALES_INVOICE"
                        sqlCmd.Append("SELECT @SoNo SORef,SalesQuote.* " _
                            & "FROM ")
                        sqlCmd.Append("(SELECT TXNMASTER.TxnNo SalesQuoteTxnNo,TXNMASTER.TxnStatus SalesQuoteTxnStatus,TXNMASTER.Docdate SalesQuoteDocDate,CustomerALias SalesQuoteCustomerID,TXNMASTER.TelNo SalesQuoteTelNo,TXNMASTER.CompName SalesQuoteCompName, ")
                        sqlCmd.Append("     TXNMASTER.Add01 SalesQuoteAdd01,TXNMASTER.Add02 SalesQuoteAdd02,TXNMASTER.Add03 SalesQuoteAdd03,TXNMASTER.Add04 SalesQuoteAdd04,TXNMASTER.InvAddr01 SalesQuoteInvAddr01, ")
                        sqlCmd.Append("     TXNMASTER.InvAddr02 SalesQuoteInvAddr02,TXNMASTER.InvAddr03 SalesQuoteInvAddr03,TXNMASTER.InvAddr04 SalesQuoteInvAddr04,TXNMASTER.ShpAddr01 SalesQuoteShpAddr01,TXNMASTER.ShpAddr02 SalesQuoteShpAddr02, ")
                        sqlCmd.Append("     TXNMASTER.ShpAddr03 SalesQuoteShpAddr03,TXNMASTER.ShpAddr04 SalesQuoteShpAddr04,TXNMASTER.Creditterms SalesQuoteCreditterms,TXNMASTER.creditlimit SalesQuoteCreditLimit,TXNMASTER.CurrencyCode SalesQuoteCurrencyCode, ")
                        sqlCmd.Append("     TXNMASTER.CurrencyRate SalesQuoteCurrencyRate,TXNMASTER.DocNo SalesQuoteDocNo, ")
                        sqlCmd.Append("     TXNMASTER.PriceCategory SalesQuotePriceCategory,SalesMAn SalesQuoteSalesMan,TXNMASTER.IsPurVoid SalesQuoteIsVoid,TXNMASTER.TxnDiscAmt SalesQuoteTxnDiscAmt,TXNMASTER.TxnDiscPer SalesQuoteTxnDiscPer,TXNMASTER.SubTotal SalesQuoteSubTotal, ")
                        sqlCmd.Append("     TXNMASTER.TaxableAmt SalesQuoteTaxableAmt,TXNMASTER.TaxAmt SalesQuoteTaxAmt, TXNMASTER.BaseDeposit SalesQuoteDeposit,TXNMASTER.TotalAmt SalesQuoteTotalAmt,TXNMASTER.TotalCharges Salesquotecharges, ")
                        sqlCmd.Append("     TXNMASTER.totalamtincltax SalesquoteTotalAmtInclTax, TXNMASTER.RoundAdj SalesQuoteRoundAdj,TXNMASTER.NetTotal SalesQuoteNetTotal, " _
                            & "     TXNMASTER.recweburl SalesQuoteRecWebUrl,TXNMASTER.webrefno SalesQuoteWebRefNo,TXNMASTER.LastEditDate SalesQuoteLastEditDate, " _
                            & "     TXNMASTER.CreatedTimeStamp SalesQuoteCreatedTimeStamp,TXNMASTER.LastEditTimeStamp SalesQuoteLastEditTimeStamp ")
                        sqlCmd.Append("FROM Txnmaster TXNMASTER WHERE TXNMASTER.TxnNo = " & TxnCriteria.intRevTxnNo & ") SalesQuote")

                End Select

                'from SP
                Call dbConnSetting.OpenDB()
                Sqlda.SelectCommand = New SqlCommand
                Sqlda.SelectCommand.Connection = Me.dbConnSetting.DBConnection
                Sqlda.SelectCommand.CommandText = sqlCmd.ToString
                Sqlda.SelectCommand.Parameters.AddWithValue("@SoNo", If(TxnCriteria.strSoNoNo, String.Empty))


                ' Fills "TxnMaster" in the same shape as the packing method, with SORef first and
                ' then the SalesQuote-prefixed columns.
                Sqlda.Fill(ds, "TxnMaster")
                Sqlda.Dispose()
                Call dbConnSetting.CloseDB()

                sqlCmd = Nothing

            End With

        Catch ex As Exception
            Sqlda.Dispose()
            Call dbConnSetting.CloseDB()
            sqlCmd = Nothing

        End Try

        Return ds
    End Function
#End Region

#Region "Get Transaction Master Convert To Sales Return(GetTransactionMasterConvertToSalesReturn)"
    Public Function GetTransactionMasterConvertToSalesReturn(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim Sqlda As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sqlCmd As StringBuilder = Nothing

        Try
            Sqlda = New SqlDataAdapter
            ds = New DataSet()
            sqlCmd = New StringBuilder
            With TxnCriteria

                Dim strWhereClause As String = String.Empty
                Select Case TxnCriteria.strType
                    Case "CONVERT_TO_SALES_RETURN"
                        ' @SoNo appears twice in this text, and the single parameter added below
                        ' supplies both.
                        sqlCmd.Append("SELECT @SoNo SORef,SalesQuote.* " _
                            & "FROM " _
                            & "(SELECT @SoNo SalesQuoteSORef,TXNMASTER.TxnNo SalesQuoteTxnNo,TXNMASTER.TxnStatus SalesQuoteTxnStatus,TXNMASTER.Docdate SalesQuoteDocDate,CustomerALias SalesQuoteCustomerID,TXNMASTER.TelNo SalesQuoteTelNo,TXNMASTER.CompName SalesQuoteCompName, ")
                        sqlCmd.Append("     TXNMASTER.Add01 SalesQuoteAdd01,TXNMASTER.Add02 SalesQuoteAdd02,TXNMASTER.Add03 SalesQuoteAdd03,TXNMASTER.Add04 SalesQuoteAdd04,TXNMASTER.InvAddr01 SalesQuoteInvAddr01, ")
                        sqlCmd.Append("     TXNMASTER.InvAddr02 SalesQuoteInvAddr02,TXNMASTER.InvAddr03 SalesQuoteInvAddr03,TXNMASTER.InvAddr04 SalesQuoteInvAddr04,TXNMASTER.ShpAddr01 SalesQuoteShpAddr01,TXNMASTER.ShpAddr02 SalesQuoteShpAddr02, ")
                        sqlCmd.Append("     TXNMASTER.ShpAddr03 SalesQuoteShpAddr03,TXNMASTER.ShpAddr04 SalesQuoteShpAddr04,TXNMASTER.Creditterms SalesQuoteCreditterms,TXNMASTER.creditlimit SalesQuoteCreditLimit,TXNMASTER.CurrencyCode SalesQuoteCurrencyCode, ")
                        sqlCmd.Append("     TXNMASTER.CurrencyRate SalesQuoteCurrencyRate,TXNMASTER.DocNo SalesQuoteDocNo, ")
                        sqlCmd.Append("     TXNMASTER.PriceCategory SalesQuotePriceCategory,SalesMAn SalesQuoteSalesMan,TXNMASTER.IsPurVoid SalesQuoteIsVoid,TXNMASTER.TxnDiscAmt SalesQuoteTxnDiscAmt,TXNMASTER.TxnDiscPer SalesQuoteTxnDiscPer,TXNMASTER.SubTotal SalesQuoteSubTotal, ")
                        sqlCmd.Append("     TXNMASTER.TaxableAmt SalesQuoteTaxableAmt,TXNMASTER.TaxAmt SalesQuoteTaxAmt, TXNMASTER.BaseDeposit SalesQuoteDeposit,TXNMASTER.TotalAmt SalesQuoteTotalAmt,TXNMASTER.TotalCharges Salesquotecharges, ")
                        sqlCmd.Append("     TXNMASTER.totalamtincltax SalesquoteTotalAmtInclTax, TXNMASTER.RoundAdj SalesQuoteRoundAdj,TXNMASTER.NetTotal SalesQuoteNetTotal, " _
                            & "     TXNMASTER.recweburl SalesQuoteRecWebUrl,TXNMASTER.webrefno SalesQuoteWebRefNo,TXNMASTER.LastEditDate SalesQuoteLastEditDate, " _
                            & "     TXNMASTER.CreatedTimeStamp SalesQuoteCreatedTimeStamp,TXNMASTER.LastEditTimeStamp SalesQuoteLastEditTimeStamp ")
                        sqlCmd.Append("FROM Txnmaster TXNMASTER WHERE TXNMASTER.TxnNo = " & TxnCriteria.intRevTxnNo & ") SalesQuote")

                End Select

                'from SP
                Call dbConnSetting.OpenDB()
                Sqlda.SelectCommand = New SqlCommand
                Sqlda.SelectCommand.Connection = Me.dbConnSetting.DBConnection
                Sqlda.SelectCommand.CommandText = sqlCmd.ToString
                ' The same empty-string mapping applies, so both SORef and SalesQuoteSORef are ''
                ' when strSoNoNo is Nothing.
                Sqlda.SelectCommand.Parameters.AddWithValue("@SoNo", If(TxnCriteria.strSoNoNo, String.Empty))


                Sqlda.Fill(ds, "TxnMaster")
                Sqlda.Dispose()
                Call dbConnSetting.CloseDB()

                sqlCmd = Nothing

            End With

        Catch ex As Exception
            Sqlda.Dispose()
            Call dbConnSetting.CloseDB()
            sqlCmd = Nothing

        End Try


        Return ds
    End Function
#End Region

#Region "Get Transaction Master(GetTransactionMaster)"
    ''' <summary>
    ''' Handles two modes. "SO_INQ" returns the SalesQuote-prefixed master row with SORef. "DB_INQ"
    ''' returns a configurable column list for a sales order ('SO') master row joined to customer
    ''' and workstation. Any other strType leaves the SQL empty and ends with an empty DataSet
    ''' through the catch.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim Sqlda As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sqlCmd As StringBuilder = Nothing

        Try
            Sqlda = New SqlDataAdapter
            ds = New DataSet()
            sqlCmd = New StringBuilder
            With TxnCriteria

                Dim strWhereClause As String = String.Empty
                Select Case TxnCriteria.strType
                    Case "SO_INQ"
                        sqlCmd.Append("SELECT @SoNo SORef,SalesQuote.* " _
                            & "FROM ")
                        sqlCmd.Append("(SELECT TXNMASTER.TxnNo SalesQuoteTxnNo,TXNMASTER.TxnStatus SalesQuoteTxnStatus,TXNMASTER.Docdate SalesQuoteDocDate,CustomerALias SalesQuoteCustomerID,TXNMASTER.TelNo SalesQuoteTelNo,TXNMASTER.CompName SalesQuoteCompName, ")
                        sqlCmd.Append("     TXNMASTER.Add01 SalesQuoteAdd01,TXNMASTER.Add02 SalesQuoteAdd02,TXNMASTER.Add03 SalesQuoteAdd03,TXNMASTER.Add04 SalesQuoteAdd04,TXNMASTER.InvAddr01 SalesQuoteInvAddr01, ")
                        sqlCmd.Append("     TXNMASTER.InvAddr02 SalesQuoteInvAddr02,TXNMASTER.InvAddr03 SalesQuoteInvAddr03,TXNMASTER.InvAddr04 SalesQuoteInvAddr04,TXNMASTER.ShpAddr01 SalesQuoteShpAddr01,TXNMASTER.ShpAddr02 SalesQuoteShpAddr02, ")
                        sqlCmd.Append("     TXNMASTER.ShpAddr03 SalesQuoteShpAddr03,TXNMASTER.ShpAddr04 SalesQuoteShpAddr04,TXNMASTER.Creditterms SalesQuoteCreditterms,TXNMASTER.creditlimit SalesQuoteCreditLimit,TXNMASTER.CurrencyCode SalesQuoteCurrencyCode, ")
                        sqlCmd.Append("     TXNMASTER.CurrencyRate SalesQuoteCurrencyRate,TXNMASTER.DocNo SalesQuoteDocNo, ")
                        sqlCmd.Append("     TXNMASTER.PriceCategory SalesQuotePriceCategory,SalesMAn SalesQuoteSalesMan,TXNMASTER.IsPurVoid SalesQuoteIsVoid,TXNMASTER.TxnDiscAmt SalesQuoteTxnDiscAmt,TXNMASTER.TxnDiscPer SalesQuoteTxnDiscPer,TXNMASTER.SubTotal SalesQuoteSubTotal, ")
                        sqlCmd.Append("     TXNMASTER.TaxableAmt SalesQuoteTaxableAmt,TXNMASTER.TaxAmt SalesQuoteTaxAmt, TXNMASTER.BaseDeposit SalesQuoteDeposit,TXNMASTER.TotalAmt SalesQuoteTotalAmt,TXNMASTER.TotalCharges Salesquotecharges, ")
                        sqlCmd.Append("     TXNMASTER.totalamtincltax SalesquoteTotalAmtInclTax, TXNMASTER.RoundAdj SalesQuoteRoundAdj,TXNMASTER.NetTotal SalesQuoteNetTotal, " _
                            & "     TXNMASTER.recweburl SalesQuoteRecWebUrl,TXNMASTER.webrefno SalesQuoteWebRefNo,TXNMASTER.LastEditDate SalesQuoteLastEditDate, " _
                            & "     TXNMASTER.CreatedTimeStamp SalesQuoteCreatedTimeStamp,TXNMASTER.LastEditTimeStamp SalesQuoteLastEditTimeStamp ")
                        sqlCmd.Append("FROM Txnmaster TXNMASTER WHERE TXNMASTER.TxnNo = " & TxnCriteria.intRevTxnNo & ") SalesQuote")

                    Case "DB_INQ"
                        ' The column text comes from clsCustomInfoOp, after
                        ' RestoreCustomLName("SalesOrderList") and ReserveColStr("SOD") in that
                        ' order. The text from GetColStrBuilderAs is spliced directly after
                        ' SELECT, so it must be a valid select list over the txnmaster, customer
                        ' and WorkStation aliases.
                        Dim oCustomInfoDB As New clsCustomInfoOp
                        oCustomInfoDB.RestoreCustomLName("SalesOrderList")
                        oCustomInfoDB.ReserveColStr("SOD")
                        Dim strColStrBDB As String = oCustomInfoDB.GetColStrBuilderAs

                        sqlCmd.Append("Select " & strColStrBDB & " ")
                        sqlCmd.Append(" FROM txnmaster txnmaster")
                        ' LEFT JOINs keep the transaction when no customer or workstation row
                        ' matches; those columns then come back as DBNull.
                        sqlCmd.Append(" LEFT JOIN customer customer")
                        sqlCmd.Append(" ON txnmaster.CustKey = customer.custkey")
                        sqlCmd.Append(" left outer join WorkStation WorkStation")
                        sqlCmd.Append(" on Txnmaster.WSKey = WorkStation.WSKey")
                        ' The TxnType filter means a TxnNo belonging to another transaction type
                        ' returns no rows in this mode, while SO_INQ has no type filter.
                        sqlCmd.Append(" WHERE txnmaster.TxnType = 'SO'")
                        sqlCmd.Append(" AND txnmaster.txnNo =" & TxnCriteria.intRevTxnNo & "")

                End Select

                'from SP
                Call dbConnSetting.OpenDB()
                Sqlda.SelectCommand = New SqlCommand
                Sqlda.SelectCommand.Connection = Me.dbConnSetting.DBConnection
                Sqlda.SelectCommand.CommandText = sqlCmd.ToString
                ' The DB_INQ text never references @SoNo. The parameter is still sent, and the
                ' server ignores it because the SQL does not use it.
                Sqlda.SelectCommand.Parameters.AddWithValue("@SoNo", If(TxnCriteria.strSoNoNo, String.Empty))


                Sqlda.Fill(ds, "TxnMaster")
                Sqlda.Dispose()
                Call dbConnSetting.CloseDB()

                sqlCmd = Nothing

            End With

        Catch ex As Exception
            Sqlda.Dispose()
            Call dbConnSetting.CloseDB()
            sqlCmd = Nothing

        End Try


        Return ds
    End Function
#End Region

#Region "Get Transaction Detail Convert To Sales Return " 'Chase Delivery/chase A/R Invoice then convert to S/R  dun have import parameters for summary/details list

    ''' <summary>
    ''' Works only for strType "CONVERT_TO_SALES_RETURN"; any other value returns the empty DataSet
    ''' created below. It looks up the Picking transactions whose SORef matches strSoNoNo. For each,
    ''' it asks clsNewSalesPicking for that picking's detail lines and merges them into one table
    ''' named "TxnDetail".
    ''' </summary>
    Public Function GetTransactionDetailConvertToSalesReturn(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sqlda As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing

        Dim sqlCmd As StringBuilder = Nothing

        Try
            sqlda = New SqlDataAdapter
            ds = New DataSet
            sqlCmd = New StringBuilder

            Dim strWhereClause As String = String.Empty
            Select Case TxnCriteria.strType
                Case "CONVERT_TO_SALES_RETURN"
                    Dim tmpConversionKey As String = "TXNDETAIL.ItemCode,TXNDETAIL.ItemNo,TXNDETAIL.AnalysisCode1"

                    Dim iPos As Integer = -1
                    Dim tmpCmd As New SqlCommand
                    Call dbConnSetting.OpenDB()
                    Dim dsPickingKey As New DataSet
                    tmpCmd.Connection = dbConnSetting.DBConnection
                    ' Pickings are ordered by TxnNo ascending, and that order decides the order in
                    ' which their lines are appended. With the empty-string mapping, a Nothing
                    ' sales order number matches only pickings whose SORef is ''.
                    tmpCmd.CommandText = "SELECT TXNMASTER.TxnNo,TXNMASTER.DocNo " & _
                                        "FROM txnmaster  " & _
                                        "WHERE ( (txnmaster.doctype = 'Picking') AND (TxnMaster.SORef= @SoNo )) order by TxnNo asc"
                    tmpCmd.Parameters.AddWithValue("@SoNo", If(TxnCriteria.strSoNoNo, String.Empty))


                    'Get the Picking Document Start
                    sqlda.SelectCommand = tmpCmd
                    ' The connection was opened just above, so this Fill leaves it open until the
                    ' CloseDB that follows.
                    sqlda.Fill(dsPickingKey, "TxnMaster")
                    ' The connection is closed before the loop; each picking lookup below is given
                    ' the same dbConnSetting instance.
                    Call dbConnSetting.CloseDB()
                    'Get the Picking Document End

                    If dsPickingKey Is Nothing Then
                        ' These early returns give a DataSet with no tables, unlike the normal
                        ' path, which returns one with "TxnDetail". The Finally still runs
                        ' CloseDB.
                        Return New DataSet
                    End If

                    If dsPickingKey.Tables.Contains("TxnMaster") = False Then
                        Return New DataSet
                    End If

                    'Declare new DS
                    Dim dsTool As New DataSet
                    ' dsTool is replaced through ByRef with the sales return detail schema.
                    ' Tables(0) of that schema is the table that receives every imported line.
                    Call clsNewSalesReturn.FillSalesReturnDetailScheme(dsTool)

                    'Check Delete Flag Start
                    For Each oRowsumDetail As DataRow In dsPickingKey.Tables("TxnMaster").Rows
                        ' Reading Item on a deleted row raises an error, so such rows are skipped.
                        ' Rows just filled are Unchanged, so this guard normally passes every row.
                        If oRowsumDetail.RowState = DataRowState.Deleted Then Continue For

                        ''==============Start, Default parameter =======================
                        Dim TxnCriteria1 As New clsNewSalesPicking.GetTxnCriteria
                        ' Each picking lookup is given strType "CONVERT_TO_SALES_INVOICE", the
                        ' picking's DocNo and TxnNo, and the original sales order number.
                        TxnCriteria1.strType = "CONVERT_TO_SALES_INVOICE"
                        TxnCriteria1.strPickingNo = oRowsumDetail.Item("DocNo").ToString.Trim
                        ' Integer.Parse raises an error for a TxnNo whose text is not a valid
                        ' Int32, for example "3000000000". That error stops the whole loop, and
                        ' the method returns the initial empty ds, because ds is assigned only
                        ' after the loop.
                        TxnCriteria1.intRevTxnNo = Integer.Parse(oRowsumDetail.Item("TxnNo").ToString)
                        TxnCriteria1.strSONO = TxnCriteria.strSoNoNo

                        ' A new picking object is built for each picking document and given the
                        ' same dbConnSetting, so both classes share one connection object.
                        Dim oSalesPicking As New clsNewSalesPicking(dbConnSetting)
                        Dim ods As DataSet = oSalesPicking.GetTransactionDetailConvertToSalesReturn(TxnCriteria1)

                        If Not ods Is Nothing Then
                            If ods.Tables.Count > 0 Then
                                If ods.Tables(0).Rows.Count > 0 Then
                                    For Each oRow As DataRow In ods.Tables(0).Rows
                                        If oRow.RowState = DataRowState.Deleted Then Continue For
                                        ' ImportRow copies values by column name, so source
                                        ' columns missing from the sales return schema are dropped
                                        ' and target columns missing from the source stay null.
                                        ' Rows keep their RowState.
                                        dsTool.Tables(0).ImportRow(oRow)
                                    Next
                                End If
                            End If
                        End If
                    Next

                    ' The detail table is renamed so callers can find it as "TxnDetail" whatever
                    ' name the schema gave it.
                    If dsTool.Tables.Count > 0 Then dsTool.Tables(0).TableName = "TxnDetail"

                    ' Copy returns a separate DataSet with the same schema and rows, and that copy
                    ' is what the method returns.
                    ds = dsTool.Copy

            End Select

        Catch ex As Exception
            ' The error is absorbed here. The method then returns ds, which is either the initial
            ' empty DataSet or the completed copy if the failure came after the assignment.
            sqlda.Dispose()
            sqlCmd = Nothing
        Finally
            ' Finally runs on every exit, including the early Returns, so the shared connection is
            ' closed each time.
            Call dbConnSetting.CloseDB()
        End Try

        ' Holds the merged "TxnDetail" table, or no tables if strType did not match or an error
        ' occurred before the copy.
        Return ds

    End Function
#End Region


#End Region

End Class
