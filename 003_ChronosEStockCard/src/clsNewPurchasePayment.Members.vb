''' <summary>
''' Members of the supplier payment class that its methods use and no piece declares: the record
''' statuses and document types of a payment, the numbering settings of a new payment and the
''' arguments of the repost procedure.
''' </summary>
Partial Public Class clsNewPurchasePayment

#Region "Statuses and types"
    ''' <summary>Record status of a payment, bill or credit that still counts.</summary>
    Private Const gc_strACTIVE As String = "ACTIVE"
    Private Const gc_ACTIVE As String = "ACTIVE"
    Private Const gc_CONFIRMED As String = "CONFIRMED"
    Private Const gc_VOIDED As String = "VOID"
    Private Const gc_REVISED_NO As String = "REVISED"
    Private Const gc_CREDIT As String = "CREDIT"
    ''' <summary>Type the screen confirms a payment with (it sends no type).</summary>
    Private Const gc_strCType As String = ""
    Private Const gc_strCloseType As String = "Closed"
    ''' <summary>Type the screen voids a payment with (its document type).</summary>
    Private Const gc_strVoidType As String = "Purchase Payment"
    ''' <summary>Tax arguments of the repost: bills without GST count at this rate, in this mode.</summary>
    Private Const gc_strifNotApplyGst As String = "N"
    Private Const gc_strifNotApplyGstValue As Integer = 0
    Private Const gc_GST_MODE As Integer = 0
    ''' <summary>Tag of an attachment row added on the screen and not stored yet.</summary>
    Private Const gc_strFGP0 As String = "FGP0"
#End Region

#Region "Numbering of a new payment"
    Private Const gc_SEQ_PURCHASE_PAYMENT As String = "PP"
    Private Const gc_SEQ_PURCHASE_PAYMENT_REVISION As String = "PPRevNo"
    ''' <summary>Prefix of a new payment number (none when empty).</summary>
    Private Const gc_strDocNoPrefixPurchasePayment As String = "PP"
    ''' <summary>Year a new payment number ends with: none when empty, or gc_SEQUENCE_TYPE.</summary>
    Private Const gc_SEQUENCE_Reset_Annually As String = ""
    Private Const gc_SEQUENCE_TYPE As String = "Y"
    ''' <summary>Date text of the year suffix and of the search criteria.</summary>
    Private Const gc_strDateFormatUS As String = "yyyy-MM-dd"
#End Region

    ''' <summary>Decimals amounts are compared at.</summary>
    Private Shared ReadOnly Property gc_intAmtDecimal As Integer
        Get
            Return g_CurrencyPlace
        End Get
    End Property

    ''' <summary>The user the payment is stamped with.</summary>
    Private Shared ReadOnly Property gf_GetLoginInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private Shared Function gf_ReplaceQuote(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

End Class
