Imports DevExpress.XtraEditors

' What the supplier form's pieces read and nobody declared: the names they give the database,
' company, supplier row, list, mode and writer, the item table's columns, the writer's results
' and the helpers they call.
Partial Public Class XtraFrmSupplier

#Region "Database, company and session"
    Private ReadOnly Property SQLDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property strDatabase As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company and its currency (the checks' names for them).</summary>
    Private NotInheritable Class configUserRight
        Public Shared ReadOnly Property CompanyCode As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property CurrencyCode As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
    End Class

    ''' <summary>The database and company the code check runs against.</summary>
    Private NotInheritable Class parentTB
        Public Shared ReadOnly Property ConnString As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property CompCode As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property Privileges As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        ''' <summary>The name as the user reads it: this program keeps supplier names in plain text.</summary>
        Public Shared Function AESDecrypt(ByVal text As String) As String
            Return text
        End Function
    End Class

    ''' <summary>The supplier writer (the save's name for m_objSupplier).</summary>
    Private ReadOnly Property objSupplier As clsSupplier
        Get
            Return m_objSupplier
        End Get
    End Property
#End Region

#Region "Modes"
    ''' <summary>The editing modes TableMode takes (the viewer passes Add, Edit and Copy).</summary>
    Private NotInheritable Class Language
        Public Const MODE_NEW As String = "Add"
        Public Const MODE_EDIT As String = "Edit"
        Public Const MODE_COPY As String = "Copy"
        Public Const MODE_EDIT_BYCUSTOMER As String = "EditByCustomer"
    End Class

    Private Const cMod_NewEntry As String = Language.MODE_NEW
    Private Const cMod_SaveAndNew As String = "SaveAndNew"
    Private Const cMod_Edit As String = Language.MODE_EDIT
    Private Const cMod_Copy As String = Language.MODE_COPY

    ''' <summary>The editing mode (TableMode) as the save reads it; reusing a void supplier updates it.</summary>
    Private ReadOnly Property Mode As String
        Get
            If _TableMode = "Reuse" Then Return cMod_Edit
            Return _TableMode
        End Get
    End Property

    Private Enum EnumFormMode
        Add
        Insert
        Edit
    End Enum

    ''' <summary>The mode text of a form mode.</summary>
    Private NotInheritable Class EnumDescription
        Public Shared Function GetEnumDescription(ByVal value As EnumFormMode) As String
            If value = EnumFormMode.Edit Then Return Language.MODE_EDIT
            Return Language.MODE_NEW
        End Function
    End Class

    ' What clsSupplier.Save and Update return: nothing on success, else the failure.
    Private Const cMessage_OK As String = ""
    Private Const cMessage_Error As String = "Insert Commission Table Error"
    Private Const cMessage_NameDuplicate As String = "Insert Commission Item Table Error"
    Private Const cMessage_DuplicateEntry As String = "Update Commission Table Error"
    Private Const cMessage_NameMissing As String = "Supplier name missing"
#End Region

#Region "Rows and lists"
    ''' <summary>The row being edited (FocusedRow) under the names the loader and the save use.</summary>
    Private ReadOnly Property mSupplierRow As DataRow
        Get
            Return _FocusedRow
        End Get
    End Property

    Private ReadOnly Property drCurrent As DataRow
        Get
            Return _FocusedRow
        End Get
    End Property

    ''' <summary>The supplier list (OriginalDs) the save mirrors its result into.</summary>
    Private ReadOnly Property dsSupplierList As DataSet
        Get
            Return _OriginalDs
        End Get
    End Property

    Private Property blnSaved As Boolean
        Get
            Return _IsSaved
        End Get
        Set(ByVal value As Boolean)
            _IsSaved = value
        End Set
    End Property

    ''' <summary>The supplier details the last lookup returned.</summary>
    Private mSupplierDS As DataSet
    ''' <summary>The supplier groups the group lookup lists.</summary>
    Private objSuppGroupList As DataSet

    ''' <summary>The supplier's items and prices as the picker edits them.</summary>
    Private ItemSuppTvDS As New DataSet

    Private ReadOnly Property dsSupplierItem As DataSet
        Get
            Return ItemSuppTvDS
        End Get
    End Property

    ' The supplier's item table and its columns.
    Private Const strSupplierItemView As String = "SupplierItem"
    Private Const strSupplierItemCode As String = "intItemID"
    Private Const strSupplierItemName As String = "StrItemCode"
    Private Const strSupplierItemDescription As String = "StrItemDesc"
    Private Const strSupplierItemSellPrice As String = "LocalItemPrice"

    Private NotInheritable Class BcUtility
        ''' <summary>The unit column of the item table.</summary>
        Public Const TCol As String = "uom"
        ''' <summary>The company the user's layout is kept for.</summary>
        Public Shared ReadOnly Property Encrypt As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
    End Class

    Private ReadOnly Property strAmountFormat As String
        Get
            Return "N" & g_CurrencyPlace
        End Get
    End Property

    ''' <summary>The supplier table and its code column.</summary>
    Private NotInheritable Class Table
        Public Const TBMsSupplier As String = clsSupplier.Supplier_const_Table_name
        Public NotInheritable Class SUPPLIER
            Public Const C_SUPP_CODE As String = "strSuppCode"
        End Class
        Public NotInheritable Class SUPPLIER_ITEM
            Public Const C_SUPP_ITEM_PREF_SUPPLIER_DISCOUNT As String = "PrefSupplierDiscount"
        End Class
        ''' <summary>The columns of the company profile (LookupCompanyProfile).</summary>
        Public NotInheritable Class COMPANY
            Public Const C_COMP_NAME As String = "Name"
            Public Const C_COMP_ADD1 As String = "Address"
            Public Const C_COMP_ADD2 As String = "Address2"
            Public Const C_COMP_ADD3 As String = "Address3"
            Public Const C_COMP_ADD4 As String = "Address4"
            Public Const C_COMP_CITY As String = "City"
            Public Const C_COMP_COUNTRY As String = "Region"
            Public Const C_COMP_POSTCODE As String = "Postal"
            Public Const C_COMP_STATE As String = "State"
            Public Const C_COMP_CONTACT_PERSON As String = "ContactPerson"
            Public Const C_COMP_HP_NO As String = "TelNo"
        End Class
    End Class

    ''' <summary>The description column of the group list.</summary>
    Private NotInheritable Class CONST_TABLE_HDR
        Public Const C_DESCRIPTION As String = "Description"
    End Class
#End Region

#Region "Helpers"
    Private Sub ApplySavedGridLayout()
        MasterDataLayout.LoadGrid(GridViewItemSupp, Me.Name & "." & GridViewItemSupp.Name, g_CurrentUser.UserID, g_CompanyID)
    End Sub

    Private Sub SaveUserLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, key, userID, company)
    End Sub

    ''' <summary>Puts back the user's layout of the custom fields; False when none was kept.</summary>
    Private Function setCustomerLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, key, userID, company)
    End Function

    ''' <summary>Only administrators change the layout of the custom fields.</summary>
    Private Function CanCustomizeLayout(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

    ''' <summary>
    ''' A user without the supplier privilege sees the supplier but cannot save it or change its
    ''' items.
    ''' </summary>
    Private Sub SetAccessRights(ByVal form As Form, ByVal containers As ArrayList)
        Dim allowed As Boolean = g_CurrentUser IsNot Nothing AndAlso g_CurrentUser.IsPrivilegesCodeAllowed("Supplier")
        cmdSave.Enabled = allowed
        cmdEditItemSupp.Enabled = allowed
    End Sub

    Private Sub SetFormAccessRight()
        cmdLinkSupplierItems.Enabled = cmdSave.Enabled
    End Sub

    ''' <summary>Takes the Tab-to-arrow key handler off a control and the group controls in it.</summary>
    Private Sub RemoveKeyPressEvent(ByVal c As Control)
        RemoveHandler c.KeyPress, AddressOf KeyPressEnabledReplace
        For Each child As Control In c.Controls
            RemoveKeyPressEvent(child)
        Next
    End Sub

    ''' <summary>Shows a date editor in the program's date format, keeping its value.</summary>
    Private Sub SetDateFormat(ByVal value As DateTime, ByVal editor As DateEdit)
        editor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.DisplayFormat.FormatString = g_DateFormat
        editor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.EditFormat.FormatString = g_DateFormat
        If editor.EditValue IsNot Nothing Then editor.DateTime = value
    End Sub

    ''' <summary>Phone and fax numbers take digits only (and control keys such as Backspace).</summary>
    Private Sub pvtRestrictNumericKey(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub
#End Region


    ''' <summary>The company's base currency, which the day's rate converts to (getTodayCurrencyRate's third argument).</summary>
    Private ReadOnly Property gRateDate As String
        Get
            Return g_BaseCurrency
        End Get
    End Property

    ''' <summary>The edition's record counts, which count the supplier just added.</summary>
    Private ReadOnly Property gMainForm As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property
End Class
