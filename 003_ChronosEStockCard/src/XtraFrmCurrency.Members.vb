Imports DevExpress.XtraEditors

' What the currency form's pieces read and nobody declared: its modes, the rate table's columns,
' the duplicate checks' query parts and the helpers they call.
Partial Public Class XtraFrmCurrency

    ' TableMode of the rate dialog and TableName of the currency list.
    Private Const cboCurrencyConvert As String = "CurrencyConvert"
    Private Const cboCurrencyMaster As String = "CurrencyMaster"

    ' The form's modes and the save commands.
    Private Const MODE_ADD As String = "Add"
    Private Const MODE_SAVE As String = "Save"
    Private Const MODE_SAVECLOSE As String = "SaveClose"
    Private Const MODE_NEW As String = "New"
    Private Const MODE_NEWCLOSE As String = "NewClose"

    ''' <summary>What the checks return.</summary>
    Private Enum CheckStatus
        NoDuplicate = 0
        FoundDuplicate = -1
    End Enum

    ' The rate table (tbCurrencyConvert) and its columns.
    Private Const TABLE_CURRENCY_CONVERT_DETAIL As String = "tbCurrencyConvert"
    Private Const COL_CURRENCY_CONVERT_ID As String = "intCurrencyConvertID"
    Private Const COL_FROM_CURRENCY As String = "strFromCurrency"
    Private Const COL_TO_CURRENCY As String = "strToCurrency"
    Private Const COL_CONVERT_RATIO As String = "dblConvertRatio"
    Private Const COL_PREV_CONVERT_RATIO As String = "dblPrevConvertRatio"
    Private Const COL_FROM_DATE As String = "dtFromDate"
    Private Const COL_TO_DATE As String = "dtToDate"
    Private Const FORMAT_CURRENCY_CONVERT_RATIO As String = "N4"

    ' The grid's columns the empty-cell check names.
    Private Const cboCurrencyConvertGridViewNameCode As String = COL_FROM_CURRENCY
    Private Const cboCurrencyConvertGridViewFromCode As String = COL_FROM_CURRENCY
    Private Const cboCurrencyConvertGridViewDescriptionCode As String = COL_TO_CURRENCY
    Private Const cboCurrencyConvertGridViewCmbLKPVCto As String = COL_TO_CURRENCY
    Private Const cboCurrencyConvertGridViewDefineCode As String = COL_CONVERT_RATIO
    Private Const cboCurrencyConvertGridViewHBKLCode As String = COL_FROM_DATE
    Private Const cboCurrencyConvertGridViewToCodeCode As String = COL_TO_DATE

    ' The currency list (LookupCurrencyConvert: ID, Code, Desc_1, ...) and the master columns.
    Private Const cboCurrencyConvertFirst As String = "Code = '"
    Private Const TABLE_CURRENCY_CODE As String = "Code"
    Private Const TABLE_CURRENCY_DESC As String = "Desc_1"
    Private Const COL_MASTER_ID As String = "master_id"
    Private Const COL_ALREADY_SET_FLAG As String = "already_set"
    Private Const COL_CURRENCY_CODE As String = TABLE_CURRENCY_CODE
    Private Const COL_DESCRIPTION As String = TABLE_CURRENCY_DESC
    Private Const COL_ENTITY_TYPE_ID As String = "entity_type_id"

    ' The duplicate checks on the currency list: a description, or a code, already used in the
    ' branch (the value and the branch follow each part).
    Private Const strcboItemCategoryDuplicateKey1 As String = "SELECT CurrencyCode FROM tblCurrency WHERE Desc_2 = '"
    Private Const strcboItemCategoryDuplicateKey2 As String = "' AND BranchCode = '"
    Private Const strcboItemDefinitionNoDuplicateKey1 As String = "SELECT CurrencyCode FROM tblCurrency WHERE Desc_1 = '"
    Private Const strcboCurrencyMasterDuplicateKey3 As String = "' AND BranchCode = '"

    Private Const MessageBoxPrefix As String = ""
    Private Const DIR_CUSTOMIZATION_LAYOUT As String = "\Layout\"
    ''' <summary>The padding the layout gets on its first load.</summary>
    Private PaddingGeneral As Integer = 2

    ''' <summary>The text with each apostrophe doubled, for a value inside quotes.</summary>
    Private Shared Function getSQLText(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>
    ''' The checks before saving: an unused code and description on the currency list, and no
    ''' empty rate cell. -1 stops the save.
    ''' </summary>
    Private Function ValidateData() As Integer
        If m_TableName = cboCurrencyMaster Then
            If checkDuplicateMissingcode() = CheckStatus.FoundDuplicate Then Return -1
            If checkDuplicate() = CheckStatus.FoundDuplicate Then Return -1
        End If
        If checkGridviewZero() = CheckStatus.FoundDuplicate Then Return -1
        Return 0
    End Function

    ''' <summary>Opens the layout's customization window.</summary>
    Private Sub callLayoutControl(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal button As SimpleButton, ByVal formName As String)
        layout.ShowCustomizationForm()
    End Sub

    ''' <summary>Shows a date editor in the program's date format.</summary>
    Private Sub InitDateControl(ByVal editor As DateEdit)
        editor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.DisplayFormat.FormatString = g_DateFormat
        editor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.EditFormat.FormatString = g_DateFormat
    End Sub

    ''' <summary>Only administrators change the layout.</summary>
    Private Function ClsUserPermission(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

    ''' <summary>Where the user's layout of the form is kept.</summary>
    Private NotInheritable Class WinLayoutManager
        Public Shared Sub SaveLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            MasterDataLayout.Save(layout, key, userID, company)
        End Sub
        Public Shared Function RestoreLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
            Return MasterDataLayout.Load(layout, key, userID, company)
        End Function
    End Class


    ''' <summary>The database and company the currency lists and checks use, as the screen names them.</summary>
    Private NotInheritable Class AppSetting
        Public Shared ReadOnly Property DBConnect As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property CompCode As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>The company the duplicate checks look in (the rows' company column).</summary>
        Public Shared ReadOnly Property BranchCode As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
    End Class

    Private ReadOnly Property gnCurrentCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gc_CREDENTIAL As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
End Class
