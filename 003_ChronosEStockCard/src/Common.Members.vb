''' <summary>
''' Members of Common that the screens and business classes of several areas read: save results,
''' the new-document marker, the customer lookup's new-customer entry, column names, message texts
''' and the caption translation.
''' </summary>
Partial Public Class Common

    ''' <summary>What ClsUserManager.Save gives when it saved.</summary>
    Public Const RESULT_SAVED As String = "0"
    ''' <summary>What ClsUserManager.Save gives when nothing had changed (no save-failed message follows).</summary>
    Public Const NOCHANGE As String = "NOCHANGE"

    ''' <summary>Number of a document not saved yet.</summary>
    Public Const EMPTY_GUID As String = ""

    ''' <summary>Value of the customer lookup's first entry, which adds a new customer (ResourceCommon.PopulateCustomerLookup).</summary>
    Public Const gEntity As String = "-Create New-"

    ''' <summary>The connection under the name the progress window's lookups use.</summary>
    Public Shared ReadOnly Property ConnStrMySQL As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>The session whose company the progress window's lookups read.</summary>
    Public Shared ReadOnly licUserInfo As New SessionCompany

    Public Class SessionCompany
        Public ReadOnly Property GetUserLogin As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property
    End Class

    ''' <summary>Tables and columns of the label library that the label summary and reprint screens read.</summary>
    Public Const TABLE_NAME_LABELACTIVE As String = "LabelActive"
    Public Const TABLE_NAME_LABELRELATIONSHIP As String = "LookupLabelRelation"
    Public Const FIELD_LABEL_NAME As String = "LABEL_NAME"
    Public Const FIELD_DISPLAY_NAME As String = "DISPLAY_NAME"
    Public Const FIELD_LABEL_DESC As String = "LABEL_DESC"
    Public Const FIELD_LAST_MODIFIED As String = "LAST_MODIFIED"
    Public Const FIELD_OPERATION As String = "OPERATION"
    Public Const FIELD_EVENT As String = "EVENT"
    Public Const KEY_LABEL_NAME As String = "LABEL_NAME = '"

    ''' <summary>Columns of a sales line's item and unit.</summary>
    Public Const ItemCode As String = "ItemCode"
    Public Const UOMCode As String = "UOMCode"

    ''' <summary>Item kinds the data tasks count items by.</summary>
    Public Enum TS_ITEM_TYPE
        tsHSCode
    End Enum

    ''' <summary>Start of the message that a currency has no exchange rate against the base currency.</summary>
    Public Shared ReadOnly Property Msg_Currency_Not_Defind As String
        Get
            Return My.Resources.Msg_Currency_Defined_Alert1
        End Get
    End Property

    ''' <summary>The same message's text between the currency and the base currency.</summary>
    Public Shared ReadOnly Property AddMultply As String
        Get
            Return My.Resources.Msg_Currency_Defined_Alert2
        End Get
    End Property

    Public Shared ReadOnly Property StrAPPNEDED_CURR As String
        Get
            Return My.Resources.Msg_Currency_Defined_Alert2
        End Get
    End Property

    ''' <summary>The message that the report printing library is missing.</summary>
    Public Shared ReadOnly Property Msg_Missing_EStockCard_CR_Dll_File As String
        Get
            Return My.Resources.Msg_Error_Printing_DLL_NOT_FOUND
        End Get
    End Property

    ''' <summary>
    ''' The text of a message or caption key in the user's language: the resource of that name when
    ''' there is one, otherwise the caption LocalizeText gives (the key itself when it knows none).
    ''' </summary>
    Public Shared Function GetTranslation(ByVal key As String) As String
        Dim text As String = My.Resources.ResourceManager.GetString(key)
        If text IsNot Nothing Then Return text
        Return New LocalizeText().GetLocalizeText(key)
    End Function

End Class
