' Marks a sales order as confirmed in the database and declares the data shapes used to search,
' read and save sales orders and their revisions. ConfirmTxn opens the shared connection held by
' DBSetting and runs up to three updates through one command object in a fixed order. It closes
' the connection in every outcome. The order row is updated first, the CR counter is bumped only
' if that update reported rows, and the revision relation row is flagged last. The criteria and
' table shapes below are plain field holders with no logic of their own.
Imports System.Data.SqlClient
Imports System.Text
Partial Public Class clsNewSalesOrder
#Region "类"

#End Region


#Region "函数"
    ''' <summary>
    ''' Returns True only after every statement has run; any exception is caught and the result
    ''' stays False. The updates are separate statements with no transaction opened in this method,
    ''' so a failure after the first update leaves the earlier changes in place.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim SQLQuery As SqlCommand = Nothing
        Dim strSQLQuery As StringBuilder = Nothing
        ConfirmTxn = False

        Try
            SQLQuery = New SqlCommand
            strSQLQuery = New StringBuilder

            ' Only the "SaleOrder" type builds a statement. Any other value leaves the builder
            ' empty, so the first ExecuteNonQuery throws on the empty command text and the method
            ' returns False without changing any rows.
            Select Case _ConfirmInfo.strType
                Case "SaleOrder"
                    strSQLQuery.Append("UPDATE SaleOrderMasterTable ")

                    strSQLQuery.Append(" SET Status ='Confirmed' ")
                    strSQLQuery.Append(",APStatus='Pending'")

                    ' The revision number is formatted into the text rather than bound as a
                    ' parameter, e.g. intRevTxnNo 42 gives "WHERE RevTxnNo = 42".
                    strSQLQuery.Append(" WHERE RevTxnNo = " & CStr(_ConfirmInfo.intRevTxnNo) & "")
            End Select

            'Open Connection
            Me.DBSetting.OpenDB()

            ' The connection must already be opened by OpenDB before it is attached here; the same
            ' command object is then reused for each later statement.
            SQLQuery.Connection = Me.DBSetting.DBConnection
            SQLQuery.CommandText = strSQLQuery.ToString

            Dim intExeRes As Integer = SQLQuery.ExecuteNonQuery

            ' The CR counter advances when the order update reports a positive row count, or -1
            ' when row counts are not reported.
            If intExeRes <> 0 Then
                SQLQuery.CommandText = "UPDATE CurrentNoTable SET CurrentNo=CurrentNo+1 WHERE ColName IN ('CR')"
                SQLQuery.ExecuteNonQuery()
            End If

            ' The parameter collection is still empty at this point because the earlier statements
            ' used literal text, so adding @RevisionNo once is enough; the revision is passed in
            ' its string form, e.g. 42 becomes "42".
            SQLQuery.CommandText = "UPDATE SalesOrderRevRelTable SET Confirm=1 WHERE RevisionNo=@RevisionNo"
            SQLQuery.Parameters.AddWithValue("@RevisionNo", CStr(_ConfirmInfo.intRevTxnNo))
            SQLQuery.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            ' Only the command is released here; the connection is closed in Finally, which also
            ' runs after Return True.
            SQLQuery.Dispose()
            strSQLQuery = Nothing
        Finally
            Me.DBSetting.CloseDB()
        End Try
    End Function
#End Region

#Region "Struct"
    ''' <summary>
    ''' Search filter for sales orders. Most text fields default to an empty string, but the four
    ''' document numbers from strDoNO to strSoReturnNo start as Nothing, and both dates start at
    ''' DateTime.MinValue unless a caller sets them.
    ''' </summary>
    Public Class SearchSalesOrderCriteria
        Public strSoNo As String = String.Empty
        Public strQuoteNo As String = String.Empty
        Public strPickingNo As String = String.Empty
        Public strPackListNo As String = String.Empty
        Public strDoNO As String
        Public strShippingListNo As String
        Public strInvoiceNo As String
        Public strSoReturnNo As String
        Public strCustomer As String = String.Empty
        Public strStatus As String = String.Empty
        Public CustomerName As String = String.Empty
        Public CreatorUser As String = String.Empty
        Public TxnDateFrom As DateTime
        Public TxnDateTo As DateTime
        Public ModUser As String = String.Empty
        Public SalesPerson As String = String.Empty
    End Class

    ''' <summary>
    ''' As a Structure this is copied on assignment, so changes made to a copy do not reach the
    ''' original.
    ''' </summary>
    Public Structure SalesOrderMasterTable
        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer
    End Structure

    ''' <summary>
    ''' One line item of a revision; as a class it is shared by reference. Only MoreDesc has a
    ''' default, so the other string fields start as Nothing.
    ''' </summary>
    Public Class SalesOrderRevRelDetailTable
        Public intRevTxnNo As Integer                           'RevisionNo
        Public strItemCode As String                            'ItemCode
        Public dlbQty As Double                                 'Quantity
        Public strUOM As String                                 'UOM
        Public dblItemPrice As Double                           'ItemPrice
        Public dblDiscount As Double                          'Discount
        Public dblLineTotal As Double                           'LineTotal
        Public dblLocalLineTotal As Double
        Public strFromCurr As String
        Public strToCurr As String
        Public dblCurrRatio As Double
        Public dblReserveCol1 As Double                         'Reserved for future use
        Public dblReserveCol2 As Double                         'Reserved for future use
        Public strReserveCol3 As String                         'Reserved for future use
        Public strReserveCol4 As String                         'Reserved for future use
        Public strReserveCol5 As String                         'Reserved for future use
        Public IntCompanyID As Integer                          'company id
        Public TaxScheme As String                              'Tax scheme 
        Public TaxAmount As Double                              'tax amount
        Public MoreDesc As String = String.Empty
    End Class

    ''' <summary>
    ''' Fields declared with Dim inside a Structure are public, so callers can set all four
    ''' directly.
    ''' </summary>
    Public Structure GetTxnCriteria
        Dim strSoNoNo As String
        Dim intRevTxnNo As Integer
        Dim strType As String
        Dim Duplicated As Boolean

    End Structure

    ''' <summary>
    ''' Header of a sales order revision. The revision number is held as text here, while the other
    ''' shapes use the integer intRevTxnNo.
    ''' </summary>
    Public Structure SalesOrderRevRelTable
        Public strRevisionNo As String
        Public strStatus As String
        Public dtTxnDate As DateTime
        Public strCreator As String
        Public strModUser As String
        Public dtModDate As DateTime
        Public strCustCode As String
        Public strCustName As String
        Public strBillTo As String
        Public strContact As String
        Public strTelNo As String
        Public strFaxNo As String
        Public strCustPoNo As String
        Public strPayTerm As String
        Public strSalesRep As String
        Public strCurrency As String
        Public strShipTo As String
        Public bShipToSame As Boolean
        Public dtRequestDeliveryDate As DateTime
        Public intPriceScheme As Integer
        Public intTaxScheme As Integer
        Public strRemark As String
        Public dblDeliveryCharges As Double
        Public dblLessDeposit As Double
        Public dblNetAmount As Double
        Public TaxTxnAmount As Double
        Public intCompanyID As Integer
        Public strReserveCol1 As String                              ' Reserved for future use
        Public strReserveCol2 As String                              ' Reserved for future use
        Public strReserveCol3 As String                             ' Reserved for future use
        Public strReserveCol4 As String                            ' Reserved for future use
        Public strReserveCol5 As String                              ' Reserved for future use
        Public strReserveCol6 As String                             ' Reserved for future use
        Public strReserveCol7 As String                             ' Reserved for future use
        Public strReserveCol8 As String                              ' Reserved for future use
        Public dtReserveCol9 As DateTime                               ' Reserved for future use
        Public dtReserveCol10 As DateTime                               ' Reserved for future use
        Public dblReservecol11 As Double                             ' Reserved for future use.
        Public dblReservecol12 As Double                             ' Reserved for future use.
        Public dblReservecol13 As Double                             ' Reserved for future use.
        Public dblReservecol14 As Double                             ' Reserved for future use.
        Public strReserveCol15 As String                             ' Reserved for future use.
        Public cRatio As Double
    End Structure
#End Region
End Class
