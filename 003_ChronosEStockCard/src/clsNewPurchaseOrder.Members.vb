''' <summary>
''' Members of the purchase order class that its methods and the order screen use and no piece
''' declares: the numbering settings of a new order, the parameter size and date text of its SQL,
''' the draft values of an unsaved order and the name of its line table.
''' </summary>
Partial Public Class clsNewPurchaseOrder

    ''' <summary>Name the order screen gives the table of the order's lines.</summary>
    Public Const CONSTTABLEDetail As String = "PurchaseOrderDetail"

    ''' <summary>Size of the text parameters of the revision save.</summary>
    Private Const g_intNVarCharSize As Integer = 4000

    ''' <summary>
    ''' Quote around the type names of the price lookup's table variables; the types String and
    ''' Numeric are the schema's own (dbo.String, numeric).
    ''' </summary>
    Private Const QuoteChar As String = """"

    ''' <summary>Date text of the search criteria and of the date a new order number ends with.</summary>
    Private Const DateFormat As String = "yyyy-MM-dd"

    ''' <summary>Prefix of a new order number (none when empty).</summary>
    Private Const g_PrefixTxnNo As String = "PO"
    ''' <summary>Date a new order number ends with: none when empty, or g_strTxnNoResetByMonth.</summary>
    Private Const g_strTxnNoResetFormat As String = ""
    Private Const g_strTxnNoResetByMonth As String = "M"
    ''' <summary>Number of a document not saved yet (a conversion from it writes no link).</summary>
    Private Const g_strTxnNoEmptyValue As String = "-1"

    ''' <summary>The session the order is stamped with.</summary>
    Private NotInheritable Class App_G
        Public Shared ReadOnly Property UCodeA As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
    End Class

    ''' <summary>Number, revision and status an order has until its first save.</summary>
    Public NotInheritable Class PurchaseOrderHelper
        Public Const DraftNo As String = ""
        Public Const DraftStatus As String = "Draft"
    End Class

End Class
