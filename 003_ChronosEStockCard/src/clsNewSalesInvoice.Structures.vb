' Declares plain data holders nested in clsNewSalesInvoice: criteria for searching invoices, a
' revision master record, a revision detail line, and two value-type structures that carry an
' invoice number with a company ID or revision number. None of them has methods or behaviour, so
' any validation or use of these fields happens elsewhere in the class.
Partial Public Class clsNewSalesInvoice

#Region "Searching Criteria Class"
    ''' <summary>
    ''' Every string criterion starts as String.Empty rather than Nothing, so string operations on
    ''' an unset field do not meet a null reference.
    ''' </summary>
    Public Class SearchSalesInvoiceCriteria
        Public strSoNo As String = String.Empty
        Public strInvoiceNo As String = String.Empty
        Public strDoNO As String = String.Empty
        Public strCustomer As String = String.Empty
        Public strStatus As String = String.Empty
        Public CustomerName As String = String.Empty
        Public CreatorUser As String = String.Empty
        ''' <summary>
        ''' Unlike the strings, the two date bounds get no initializer, so unless they are assigned
        ''' they keep the Date default, 1 January of year 1 at midnight.
        ''' </summary>
        Public TxnDateFrom As Date
        Public TxnDateTo As Date
        Public ModUser As String = String.Empty
        Public SalesPerson As String = String.Empty
    End Class
#End Region

#Region "Revision Master and Relationship table"
    ''' <summary>
    ''' Most string fields here have no initializer and stay Nothing until assigned, unlike
    ''' SearchSalesInvoiceCriteria, so check for Nothing before calling string methods on them.
    ''' </summary>
    Public Class SalesInvoiceRevRelTable
        Public strRevisionNo As String
        Public strStatus As String
        Public dtTxnDate As Date
        Public strCreator As String
        Public strModUser As String
        Public dtModDate As Date
        Public bMultipleCust As Boolean

        Public MultipleSoNo As String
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
        Public strRemark As String
        Public InvoiceDate As Date
        Public DeliveryCharges As Double
        Public LessDeposit As Double
        Public NetAmount As Double
        Public ReceiveAmount As Double
        Public intCompanyID As Integer
        '^^^^^^^^ For Tax Liability  ^^^^^^^^^^^
        Public TxnTaxScheme As String
        Public TxnTaxAmount As Double


        '^^^^^^^^^^ Usage for Reseved Column ^^^^^^^^^^^'
        Public strReserveCol1 As String
        Public strReserveCol2 As String
        Public strReserveCol3 As String
        Public strReserveCol4 As String
        Public strReserveCol5 As String
        Public strReserveCol6 As String
        Public strReserveCol7 As String
        Public strReserveCol8 As String
        Public dtReserveCol9 As Date
        Public dtReserveCol10 As Date
        Public dblReservecol11 As Double
        Public dblReservecol12 As Double
        Public dblReservecol13 As Double
        Public dblReservecol14 As Double
        Public strReserveCol15 As String
        Public cratio As Double
        ''' <summary>
        ''' False is already the Boolean default, so this initializer only makes the starting value
        ''' explicit.
        ''' </summary>
        Public repost As Boolean = False
    End Class
#End Region

#Region "Revision Detail"
    ''' <summary>
    ''' The numeric fields ItemPrice, Ratio, LocalLineTotal, LineTotal, Qty, ReserveCol1 and
    ''' ReserveCol2 get explicit starting values, and MoreDesc starts empty; the other strings start
    ''' as Nothing.
    ''' </summary>
    Public Class SalesInvoiceRevRelDetailTable
        Public intIdx As Integer
        Public RevTxnNo As Integer
        Public ItemCode As String
        Public ItemDesc As String
        Public ItemPrice As Double = 0
        Public FromCurrency As String
        Public SONO As String
        Public SystemCurrency As String
        ''' <summary>
        ''' Ratio starts at 1 rather than the Double default of 0, so a line whose ratio is never
        ''' set still multiplies a value unchanged.
        ''' </summary>
        Public Ratio As Double = 1
        Public LocalLineTotal As Double = 0
        Public LineTotal As Double = 0
        Public Qty As Double = 0
        Public UOM As String
        Public Discount As Double
        Public TaxScheme As String
        Public TaxAmount As Double
        Public DeliveryDate As Date

        '^^^^^^^^^^ Usage for Reseved Column ^^^^^^^^^^^'
        Public ReserveCol1 As Double = 0
        Public ReserveCol2 As Double = 0
        Public ReserveCol3 As String
        Public ReserveCol4 As String
        Public ReserveCol5 As String
        Public CompanyID As Integer
        Public MoreDesc As String = String.Empty
    End Class

#End Region

    ''' <summary>
    ''' Being a Structure, each assignment or ByVal argument copies all four fields, so changing a
    ''' copy leaves the original unchanged.
    ''' </summary>
    Public Structure GetTxnCriteria
        Public strInvoiceNo As String
        Public strSONO As String
        Public intRevTxnNo As Integer
        Public strType As String
    End Structure

    ''' <summary>
    ''' Also a value type, so a copy held elsewhere does not see later changes to this one.
    ''' </summary>
    Public Structure SalesInvoiceMasterTable
        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer
    End Structure

End Class
