Imports DevExpress.XtraEditors

' What the product form's pieces read and nobody declared: its editing mode and row under the
' names the pieces use, the data sets of its grids, its messages, and the helpers they call.
Partial Public Class XtraFrmProduct

#Region "Mode and row"
    ' The editing modes (TableMode: the viewer passes Add, Edit, Copy and Reuse).
    Private Const EditTypeAdd As String = "Add"
    Private Const EditTypeEdit As String = "Edit"
    Private Const EditTypeCopy As String = "Copy"
    Private Const EditTypeDelete As String = "Delete"

    ''' <summary>The editing mode as the save reads it; reusing a void item updates it.</summary>
    Private ReadOnly Property mstrEditType As String
        Get
            If TableMode = "Reuse" Then Return EditTypeEdit
            Return TableMode
        End Get
    End Property

    Private ReadOnly Property IsEditMode As Boolean
        Get
            Return mstrEditType = EditTypeEdit OrElse mstrEditType = EditTypeDelete
        End Get
    End Property

    ''' <summary>The item being edited (FocusedRow).</summary>
    Private ReadOnly Property mdrvCurrentItem As DataRow
        Get
            Return FocusedRow
        End Get
    End Property

    ''' <summary>The item's ID under the name the detail loader reads ("xItem").</summary>
    Private ReadOnly Property arrColHeader As Hashtable
        Get
            Dim header As New Hashtable
            header("xItem") = DBNull.Value
            If FocusedRow IsNot Nothing Then
                For Each name As String In {"ItemID", "productid", "intItemId"}
                    If FocusedRow.Table.Columns.Contains(name) Then header("xItem") = FocusedRow(name) : Exit For
                Next
            End If
            Return header
        End Get
    End Property

    ''' <summary>After a save the form stays on the saved item, in edit mode.</summary>
    Private Sub SetMode(ByVal mode As String)
        If mode = EditTypeAdd OrElse mode = EditTypeCopy Then TableMode = EditTypeEdit
    End Sub

    ''' <summary>Set when a new item group or category was added while saving.</summary>
    Private IscbGroupModified As Boolean

    ''' <summary>
    ''' Takes the load's action (INS for a new item, UPD for an existing one) and row from the
    ''' editing mode and FocusedRow, then loads the units, lookups and details.
    ''' </summary>
    Private Sub InitializeFormValues()
        action = If(mstrEditType = EditTypeEdit, "UPD", "INS")
        siRow = FocusedRow
        LoadUOM()
    End Sub

    Private Sub LoadLookups()
        SetLookUpItemRetrieval()
    End Sub

    ''' <summary>The item's details, packings and alternate codes.</summary>
    Private Sub FillProductDetails()
        GetItemDetail()
        GetItemPacking()
        GetItemAlternateCode()
    End Sub

    ''' <summary>The customer and supplier links can be opened once the item has a code.</summary>
    Private Sub LoadCustomerLinks()
        cmdLinkToCustomer.Enabled = txtItemCode.Text.Trim <> String.Empty
    End Sub

    Private Sub LoadSupplierLinks()
        cmdLinkToSupp.Enabled = txtItemCode.Text.Trim <> String.Empty
    End Sub
#End Region

#Region "Grids' data"
    Private Const DOCPacking As String = "ITEM"
    Private Const DOCAlternate As Integer = 0
    Private Const DOCUOM As Integer = 0
    Private Const DOCUOMMatrix As Integer = 0

    Private objItemList As DataSet
    Private objItemCategoryList As DataSet
    Private objItemGroupList As DataSet
    Private objItemPackingList As DataSet
    Private objItemAlternate As DataSet

    Private ReadOnly Property DataSetPacking As DataSet
        Get
            Return objItemPackingList
        End Get
    End Property

    Private ReadOnly Property DataSetAlternate As DataSet
        Get
            Return objItemAlternate
        End Get
    End Property

    ''' <summary>The item's units (the unit grid).</summary>
    Private ReadOnly Property DataSetUOM As DataSet
        Get
            Return dsUOMInfo
        End Get
    End Property

    Private ReadOnly Property DaGridUOM As DataSet
        Get
            Return dsUOMInfo
        End Get
    End Property

    Private ReadOnly Property DataSetUOMMatrix As DataSet
        Get
            Return DsUOMMatrix
        End Get
    End Property

    ''' <summary>The picture the item had when editing began.</summary>
    Private ReadOnly Property objBeforEditPhotoData As DataSet
        Get
            Return dsItemPhotoInfo
        End Get
    End Property

    ''' <summary>The item writer.</summary>
    Private ReadOnly Property objItemMaster As clsItemMaster
        Get
            If objItemMasterData Is Nothing Then objItemMasterData = New clsItemMaster(g_DbConnection)
            Return objItemMasterData
        End Get
    End Property

    Private Sub LoadUOMList()
        GridViewFillUOM()
    End Sub

    Private Sub LoadUOMMatrix()
        PopulateUOMMatrix()
    End Sub

    Private Sub PopOtherUOMGrid()
        PopulateUOMMatrix()
    End Sub

    Private Sub RefreshUOMMatrix()
        GridViewUOMMatrix.RefreshData()
    End Sub

    ''' <summary>The unit items go out in by default.</summary>
    Private Sub SetDefaultUOM(ByVal uom As String)
        cmbDefOUTUOM.EditValue = uom
    End Sub

    ''' <summary>The unit row in focus in the conversion grid (negative: none).</summary>
    Private Function GetCurrentRecPosPOS() As Integer
        Return GridViewUOMMatrix.FocusedRowHandle
    End Function
#End Region

#Region "Database, company and user"
    Private ReadOnly Property oDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property dbconfig As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property OpenDatabaseConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company database's name, which the unit queries qualify tables with.</summary>
    Private ReadOnly Property DBCompany As String
        Get
            Return g_DbConnection.DatabaseName
        End Get
    End Property

    Private ReadOnly Property GlobalCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gk_intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property USERID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property LoginInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property goUserPrivilege As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The company the user's layout of the custom fields is kept for.</summary>
    Private ReadOnly Property sXMLFileName As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The custom-field table of the product screen.</summary>
    Private NotInheritable Class DocumentTypeList
        Public Const Product As String = "PRODUCT_SETUP"
    End Class

    ''' <summary>Texts the screen looks up by their own name.</summary>
    Private NotInheritable Class oLang
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
    End Class
#End Region

#Region "Messages"
    Private Const Msg_MND_ITEMCODE As String = "Item code is required."
    Private Const Msg_PROD_ITEMCODE_DUPLICATE As String = "Item code is already used."
    Private Const Msg_xtraFrmProduct_Epc_Duplicate As String = "EPC is already used by another item."
    Private Const Msg_MND_TYPE As String = "Item type is required."
    Private Const Msg_ITEM_DISPLAY_LEADTIME As String = "Lead time must be a whole number from 0 to the"
    Private Const Msg_ITEM_DISPLAY_SHELFLIFE As String = "Shelf life must be a whole number from 0 to the"
    Private Const Msg_ITEM_DISPLAY_REORDERLEVEL As String = "Reorder level must be a number of 0 or more."
    Private Const Msg_ITEM_DISPLAY_MINLEVEL As String = "Minimum level must be a number of 0 or more."
    Private Const Msg_ITEM_DISPLAY_MAXLEVEL As String = "Maximum level must be a number of 0 or more."
    Private Const Msg_Reorderlvl_greater_than_MinLevel As String = "Reorder level must not be below the minimum level."
    Private Const Msg_Reorderlvl_less_than_MaxLevel As String = "Reorder level must not be above the maximum level."
    Private Const Msg_COM_NOT_ALLOWED_EMPTY As String = "This cell cannot be empty."
#End Region

#Region "Helpers"
    ''' <summary>The padding the layout gets on its first load.</summary>
    Private objcls As Integer = 2

    Private Shared Function GetQuote(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>Editors take the default theme colours, except the named controls.</summary>
    Private Sub ApplyDefaultThemeControl(ByVal parent As Control, ByVal exclude As ArrayList)
        For Each c As Control In parent.Controls
            If exclude.Contains(c.Name) Then Continue For
            DefaultColorControl(c)
            ApplyDefaultThemeControl(c, exclude)
        Next
    End Sub

    Private Sub DefaultColorControl(ByVal c As Control)
        If TypeOf c Is BaseEdit Then c.BackColor = SystemColors.Window
    End Sub

    ''' <summary>Shows a date editor in the program's date format, keeping its value.</summary>
    Private Sub DateEditFormat(ByVal value As DateTime, ByVal editor As DateEdit)
        editor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.DisplayFormat.FormatString = g_DateFormat
        editor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.EditFormat.FormatString = g_DateFormat
        If editor.EditValue IsNot Nothing Then editor.DateTime = value
    End Sub

    ''' <summary>Whole numbers only (days, months).</summary>
    Private Sub cleanDigitKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>Numbers with one decimal point (levels and quantities).</summary>
    Private Sub cleanDecimalKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then Exit Sub
        If e.KeyChar = "."c AndAlso Not CType(sender, Control).Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    ''' <summary>Only administrators change the layout of the custom fields.</summary>
    Private Function CanUserCustomizeLayout(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

    Private Sub SaveModuleUserXML(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, key, userID, company)
    End Sub

    Private Function LoadModuleUserXML(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, key, userID, company)
    End Function

    ''' <summary>The checks before saving (ValidateItems): -1 stops the save.</summary>
    Private Function SelectedTab() As Integer
        Return ValidateItems()
    End Function
#End Region


#Region "Session names of the loaders and checks"
    ''' <summary>The database, company and helpers the product's loaders read through.</summary>
    Private NotInheritable Class MainMdl
        Public Shared ReadOnly Property gCompanyDB As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property gBranchCode As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>The lookup finds its entry as the user types (the first column is searched).</summary>
        Public Shared Sub DisplayAutoSuggest(ByVal lookup As DevExpress.XtraEditors.LookUpEdit)
            lookup.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            lookup.Properties.AutoSearchColumnIndex = 0
            lookup.Properties.ImmediatePopup = True
        End Sub

        ''' <summary>The item's stored picture, or Nothing.</summary>
        Public Shared Function GetImageBytes(ByVal id As Long) As Byte()
            Return clsPublic.LoadPhotoData(id)
        End Function
    End Class

    ''' <summary>The unit the item's shelf life is counted in (set when the item is loaded).</summary>
    Private gv_ItemUOM As Integer

    ''' <summary>The decimal places user-defined unit values are rounded to.</summary>

    ''' <summary>The retrieve rule every edition allows (FIFO); LIFO and FEFO are edition features.</summary>
    Private NotInheritable Class clsGlobal
        Public Const strStandard As String = "FIFO"
    End Class

    ''' <summary>Text made safe between single quotes.</summary>
    Private NotInheritable Class clsCommon
        Public Shared Function InsertStr(ByVal value As String) As String
            Return FixQuote(value)
        End Function
    End Class
#End Region
End Class
