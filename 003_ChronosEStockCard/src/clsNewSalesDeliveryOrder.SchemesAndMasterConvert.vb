' Builds the empty DataSet layouts for delivery order master and detail rows, and reads delivery
' orders from SQL Server for attachments and for conversion into sales returns and invoices. The
' two shared Fill...Scheme methods replace the caller's DataSet with a new one that holds a single
' table of named columns. Each instance query method builds SQL text in a StringBuilder, opens the
' connection held in objDB, fills tables named from "MasterTbl" through one SqlDataAdapter, and
' then closes the connection. Errors are caught, so the caller gets whatever DataSet had been
' reached. Delivery order numbers reach the SQL only as parameters that AddDoNoParameters adds to
' the command that is later run, while the sales order number and revision number are written into
' the text itself. When a sales order number is given, invoice conversion hands off to
' clsNewSalesOrder instead.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Collections.Generic

Partial Public Class clsNewSalesDeliveryOrder

    ''' <summary>
    ''' Database helper whose OpenDB, CloseDB and DBConnection every instance query here uses; the
    ''' invoice path also passes it to clsNewSalesOrder, so both classes work through the same
    ''' helper.
    ''' </summary>
    Private objDB As DBsetting

#Region "Methods"
    ''' <summary>
    ''' Replaces whatever the caller passed with a new DataSet holding one master table, so callers
    ''' must use the reference that comes back. Columns added without a DataType stay String, so
    ''' fields such as the address and term numbers are held as text, while the ones typed below are
    ''' Int32, DateTime, Double or Boolean.
    ''' </summary>
    Public Shared Sub FillSalesDeliveryOrderMasterScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet

        ' Add table to the DataSet.
        ds.Tables.Add(clsSysEnum.TableName.SalesDeliveryOrderMaster)

        ' Add columns into the table
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strCreateBy)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.intRevTxnNo)
        ' Each DataType is set straight after its Add, while the table is still empty; a
        ' DataColumn's type cannot be changed once the table holds rows.
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.intRevTxnNo).DataType = GetType(System.Int32)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.intSalesAgentNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.intSalesAgentNo).DataType = GetType(System.Int32)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strCurrencyCode)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strRefNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.dtDoDate)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.dtDoDate).DataType = GetType(System.DateTime)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.dblExchangeRate)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.dblExchangeRate).DataType = GetType(System.Double)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strCustCode)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strDoNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.intAddressNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.intTermNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strDisplayTo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strJournalNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strStatus)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strSpecialRemark1)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strSpecialRemark2)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strSpecialRemark3)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strSpecialRemark4)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.blnIsTax)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.blnIsTax).DataType = GetType(System.Boolean)
        ' New rows start with False for the tax flag rather than DBNull unless the caller sets it.
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.blnIsTax).DefaultValue = False
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strGroupCode)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strProjNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strDeptNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strDeliverTo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strDeliverToAttention)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strRefDocNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strShipVia)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.strSONO)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.dtDueDate)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.dtDueDate).DataType = GetType(System.DateTime)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.SaleAgentName)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.SaleAgentName).DataType = GetType(System.String)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.SaleAgentCommissionAmount)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.SaleAgentCommissionAmount).DataType = GetType(Double)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.TotalDOAmount)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.TotalDOAmount).DataType = GetType(Double)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.TotalDOAmountBaseCurrency)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.TotalDOAmountBaseCurrency).DataType = GetType(Double)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.TxnExtStatus)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns(clsSysEnum.SalesDeliveryOrderMasterField.TxnExtStatus).DataType = GetType(Double)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderMaster).Columns.Add(clsSysEnum.SalesDeliveryOrderMasterField.CustomerName)

    End Sub

    ''' <summary>
    ''' Works like the master layout but passes the type in the Columns.Add(name, type) call itself.
    ''' Here intRevTxnNo is left as String, while in the master table it is Int32.
    ''' </summary>
    Public Shared Sub FillSalesDeliveryOrderDetailScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet

        ' Add table to the DataSet.
        ds.Tables.Add(clsSysEnum.TableName.SalesDeliveryOrderDetail)

        ' Add columns into the table
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.SysGenDtlNo, GetType(System.Int32))
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strCreateBy)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strDoNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.intRevTxnNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strItemNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strDescription)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.dblQty, GetType(System.Double))
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strUom)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strCurrencyCode)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strRefNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strTaxCode)
        ' Tax code, GST effective start and end dates, tax percentage and local tax amount are
        ' held on each line, so every detail row carries its own tax data.
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.datGstEffectiveStartDate, GetType(System.DateTime))
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.datGstEffectiveEndDate, GetType(System.DateTime))
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.dblTaxPerc, GetType(System.Double))
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.dblTaxLocalAmount, GetType(System.Double))
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strProjNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strDeptNo)
        ds.Tables(clsSysEnum.TableName.SalesDeliveryOrderDetail).Columns.Add(clsSysEnum.SalesDeliveryOrderDetailField.strDrAccNo)
    End Sub

#Region "Get Attachment Transaction And Write To File"

    ''' <summary>
    ''' Reads the delivery order header for one revision number into table "MasterTbl". Amounts go
    ''' through dbo.fn_FormatNumeric_For_PDA, and several columns are renamed, for example
    ''' EntityCode to CustomerCode, DONO to DocNo, DODate to DocDate and TaxCode to GSTCode.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim sqlAdapter As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sbSql As StringBuilder = Nothing

        Try
            sqlAdapter = New SqlDataAdapter
            ds = New DataSet
            sbSql = New StringBuilder

            ' Where (1=1) lets each further filter be appended as "and ..." without checking
            ' whether it is the first condition.
            sbSql.Append("Select Header.CreateBy, Header.EntityCode As CustomerCode,Header.TelNo as PhoneNo,Header.FaxNo,Header.DONO as DocNo, " & _
                                          "Header.DODate as DocDate,Header.RefNo, " & _
                                          "Header.RefDocNo, dbo.fn_FormatNumeric_For_PDA(Header.ExchangeRate) As ExchangeRate, " & _
                                          "dbo.fn_FormatNumeric_For_PDA(Header.GrossAmt) As GrossAmt," & _
                                          "dbo.fn_FormatNumeric_For_PDA(Header.DiscPerc) As DiscPerc,dbo.fn_FormatNumeric_For_PDA(Header.DiscAmt) As DiscAmt, " & _
                                          "dbo.fn_FormatNumeric_For_PDA(Header.TaxAmt) As TaxAmt,dbo.fn_FormatNumeric_For_PDA(Header.NetTotalAmt) As NetTotalAmt,Header.TaxCode as GSTCode, " & _
                                          "dbo.fn_FormatNumeric_For_PDA(Header.TaxPerc) As GSTPerc,Header.SpecialRemark1,Header.SpecialRemark2, Header.SpecialRemark3,Header.SpecialRemark4, " & _
                                          "Header.Status, Header.JournNo,Header.SONO, Header.CurrencyCode " & _
                                            "FROM SL_DO_MTx as Header " & _
                                            "Where (1=1) ")
            ' The revision number is an Integer, so CStr yields only digits; for intRevTxnNo = 57
            ' the text ends with "and Header.RevTxnNo=57 ".
            sbSql.Append("and Header.RevTxnNo=" & CStr(TxnCriteria.intRevTxnNo) & " ")

            objDB.OpenDB()


            sqlAdapter.SelectCommand = New SqlCommand
            sqlAdapter.SelectCommand.Connection = objDB.DBConnection
            sqlAdapter.SelectCommand.CommandText = sbSql.ToString
            ' Fill creates "MasterTbl" in ds; when no header matches, the table exists but has
            ' zero rows.
            sqlAdapter.Fill(ds, "MasterTbl")
            sqlAdapter.Dispose()
            objDB.CloseDB()

            sbSql = Nothing

        Catch ex As Exception
            ' Any failure is absorbed here: the adapter is disposed, the connection is closed and
            ' ds is returned as it stood, so callers can only tell an error from a missing order
            ' by checking for the table.
            sqlAdapter.Dispose()
            objDB.CloseDB()
            sbSql = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Loads delivery orders for conversion to a sales return. For DocumentType_DO one command
    ''' holds two SELECT statements, and Fill names their result sets "MasterTbl" (the headers in
    ''' the DONO list) and "MasterTbl1" (detail lines joined to their header, with the header totals
    ''' and tax fields repeated on each line).
    ''' </summary>
    Public Function GetTransactionMasterConvertToSalesReturn(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sqlAdapter As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sbSql As StringBuilder = Nothing

        Try
            sqlAdapter = New SqlDataAdapter
            ds = New DataSet
            sbSql = New StringBuilder
            Dim strAmtVsbl As String = String.Empty
            ' This command receives the @DoNo parameters while the SQL is built, and the same
            ' command is then given to the adapter; text built against a different command would
            ' leave the placeholders unbound.
            Dim cmd As New SqlCommand

            ' Only the delivery order type builds SQL. For any other strType the CommandText stays
            ' empty, Fill raises an error, and the Catch returns the empty DataSet.
            Select Case TxnCriteria.strType

                Case clsSysEnum.DocumentType_DO
                    ' A missing or blank SONO selects headers by DO number alone; otherwise the
                    ' headers must also carry that sales order number.
                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                        sbSql.Append("Select * From SL_DO_MTx As Header " & _
                            "Where Header.DONO In (" & AddDoNoParameters(cmd, TxnCriteria.strDoNo) & ")")
                    Else
                        ' SONO is written into the text with each single quote doubled, so a value
                        ' like AB'1 appears as 'AB''1' in the SQL.
                        sbSql.Append("Select * From SL_DO_MTx As Header " & _
                            "Where Header.SONO='" & TxnCriteria.strSONO.Replace("'", "''") & "'" & " and Header.DONO In (" & AddDoNoParameters(cmd, TxnCriteria.strDoNo) & ")")
                    End If

                    ' No separator is needed before this second SELECT: SQL Server accepts both
                    ' statements in one batch and returns two result sets.
                    sbSql.Append("Select Header.DONO, Detl.*, Header.TaxAmt, Header.NetTotalAmt, ")
                    sbSql.Append("Header.GrossAmt, Header.DiscPerc, Header.DiscAmt, Header.TaxCode, Header.TaxPerc ")
                    sbSql.Append("From SL_DO_MTx As Header, SL_DO_DTx As Detl ")
                    sbSql.Append("Where Header.RevTxnNo=Detl.RevTxnNo ")
                    sbSql.Append("AND Header.DONO=Detl.DONO ")
                    sbSql.Append("AND Header.CompanyID=Detl.CompanyID ")
                    ' Detail lines are limited by the revision number only, not by the DONO list
                    ' or the SONO used for the headers.
                    sbSql.Append("AND Header.RevTxnNo=" & CStr(TxnCriteria.intRevTxnNo) & " ")
            End Select

            objDB.OpenDB()

            sqlAdapter.SelectCommand = cmd
            sqlAdapter.SelectCommand.Connection = objDB.DBConnection
            sqlAdapter.SelectCommand.CommandText = sbSql.ToString
            sqlAdapter.Fill(ds, "MasterTbl")
            sqlAdapter.Dispose()
            objDB.CloseDB()

            sbSql = Nothing

        Catch ex As Exception
            sqlAdapter.Dispose()
            objDB.CloseDB()
            sbSql = Nothing
        End Try

        Return ds
    End Function

    ' get txn from do to SI
    Public Function GetTransactionMasterConvertToInvoice(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        ' With no sales order number, this method runs the query itself; with one, it defers to
        ' the sales order's own invoice conversion. Either way ds is returned, and it is an empty
        ' DataSet if nothing was filled or an error was caught.
        Dim sqlAdapter As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sbSql As StringBuilder = Nothing

        Try
            sqlAdapter = New SqlDataAdapter
            ds = New DataSet
            sbSql = New StringBuilder
            Dim strAmtVsbl As String = String.Empty

            ' Any strType other than DocumentType_DO builds no query and returns the empty DataSet
            ' without opening the database.
            Select Case TxnCriteria.strType

                Case clsSysEnum.DocumentType_DO

                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                        Dim cmd As New SqlCommand
                        ' The parameter list is made once and its text is used twice below.
                        ' Calling AddDoNoParameters again on the same command would add a second
                        ' @DoNo0, and execution would fail on the duplicate name.
                        Dim strDoParams As String = AddDoNoParameters(cmd, TxnCriteria.strDoNo)
                        sbSql.Append("Select * From SL_DO_MTx As Header " & _
                            "Where Header.DONO In (" & strDoParams & ")")

                        sbSql.Append("SELECT Header.DONO, Detl.*, Header.TaxAmt, Header.NetTotalAmt, " & _
                        "Header.GrossAmt, Header.DiscPerc, Header.DiscAmt, Header.TaxCode, Header.TaxPerc ")
                        ' A detail line tied to a sales order line is kept only when a SL_SO_DTx
                        ' row matches on SOTxnNo, SORevTxnNo and SOSysGenDtlNo and that row's
                        ' Status is not 'X'.
                        sbSql.Append("FROM SL_DO_MTx As Header, SL_DO_DTx As Detl, SL_SO_DTx As SODET " & _
                        "WHERE Header.RevTxnNo=Detl.RevTxnNo AND Header.DONO=Detl.DONO AND Detl.SOTxnNo=SODET.SoTxnNo AND Detl.SORevTxnNo=SODET.SoRevTxnNo AND Detl.SOSysGenDtlNo=SODET.genDtlNo " & _
                        "AND Header.CompanyID=Detl.CompanyID AND Header.DONO In (" & strDoParams & ") " & _
                        "AND Header.RevTxnNo=" & CStr(TxnCriteria.intRevTxnNo) & " ")

                        If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                            sbSql.Append("AND SODET.Status <> 'X' ")
                        Else
                            sbSql.Append("AND SODET.Status <> 'X' ")
                            sbSql.Append("AND Header.SONO='" & TxnCriteria.strSONO.Replace("'", "''") & "' ")
                        End If

                        ' UNION ALL keeps every row from both halves, duplicates included. Both
                        ' halves select Header.DONO, Detl.* and the same seven further header
                        ' columns in the same order, which the union needs, so a column added to
                        ' one half must be added to the other.
                        sbSql.Append(" UNION ALL ")
                        sbSql.Append("SELECT Header.DONO, Detl.*, Header.TaxAmt, Header.NetTotalAmt, " & _
                            "Header.GrossAmt, Header.DiscPerc, Header.DiscAmt, Header.TaxCode, Header.TaxPerc ")
                        sbSql.Append("FROM SL_DO_MTx As Header, SL_DO_DTx As Detl ")
                        sbSql.Append("WHERE Header.RevTxnNo=Detl.RevTxnNo AND Header.DONO=Detl.DONO ")
                        ' Lines with no sales order link (SOTxnNo IS NULL) are added here by
                        ' revision number alone, because the inner join to SL_SO_DTx above cannot
                        ' return them.
                        sbSql.Append("AND Header.CompanyID=Detl.CompanyID AND Detl.SOTxnNo IS NULL ")
                        sbSql.Append("AND Header.RevTxnNo=" & CStr(TxnCriteria.intRevTxnNo) & " ")

                        objDB.OpenDB()

                        ' The command that already carries the @DoNo parameters is run, so the
                        ' result sets become "MasterTbl" (headers) and "MasterTbl1" (lines from
                        ' both halves of the union).
                        sqlAdapter.SelectCommand = cmd
                        sqlAdapter.SelectCommand.Connection = objDB.DBConnection
                        sqlAdapter.SelectCommand.CommandText = sbSql.ToString
                        sqlAdapter.Fill(ds, "MasterTbl")
                        sqlAdapter.Dispose()
                        objDB.CloseDB()

                        sbSql = Nothing

                    Else

                        ' With a sales order number, the DO numbers are not used. The revision
                        ' number comes from clsNewSalesOrder.GetLatestRevisioNo for the current
                        ' company (modGlobal.gCompanyId), and the sales order's invoice conversion
                        ' runs through the same objDB.
                        Dim iRevNo As Integer = clsNewSalesOrder.GetLatestRevisioNo(objDB, TxnCriteria.strSONO, modGlobal.gCompanyId)

                        Dim criteria As clsNewSalesOrder.GetTxnCriteria = New clsNewSalesOrder.GetTxnCriteria
                        criteria.strType = clsSysEnum.DocumentType_SO
                        criteria.strSoNoNo = TxnCriteria.strSONO
                        criteria.intRevTxnNo = iRevNo

                        Dim objSalesOrder As New clsNewSalesOrder(objDB)
                        ' No connection is opened in this method on this path.
                        Dim dsSO As DataSet = objSalesOrder.GetTransactionMasterConvertToInvoice(criteria)
                        If Not dsSO Is Nothing Then
                            ' Copy duplicates schema and rows, so ds does not share rows with
                            ' dsSO. If the call returns Nothing, ds stays the empty DataSet
                            ' created above.
                            ds = dsSO.Copy
                        End If

                    End If


            End Select


        Catch ex As Exception
            ' Errors from either branch, including the sales order call, end here, and the DataSet
            ' is returned as it stood.
            sqlAdapter.Dispose()
            objDB.CloseDB()
            sbSql = Nothing
        End Try

        Return ds
    End Function

    Private Shared Function AddDoNoParameters(ByVal cmd As SqlCommand, ByVal strDoNo As String) As String
        Dim names As New List(Of String)
        ' Nothing becomes an empty string, and Split with StringSplitOptions.None returns at least
        ' one element. A null or empty list therefore still yields one parameter, @DoNo0 set to an
        ' empty string, and the IN list is never empty.
        Dim values() As String = If(strDoNo, String.Empty).Split(New String() {"','"}, StringSplitOptions.None)
        For i As Integer = 0 To values.Length - 1
            ' Names are numbered from 0 on every call. Repeated DO numbers each get their own
            ' parameter, and IN treats them as one match.
            Dim name As String = "@DoNo" & CStr(i)
            cmd.Parameters.AddWithValue(name, values(i))
            names.Add(name)
        Next
        Return String.Join(",", names.ToArray())
    End Function
#End Region

#End Region

End Class
