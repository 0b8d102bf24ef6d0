' Maps two database sources to XPO classes for item lookups: item_master maps to the "item_master"
' table and inventory_view maps to "my_inventory_view". Each class derives from XPLiteObject, is
' keyed by an integer id and exposes public fields that XPO binds to columns, with DisplayName
' supplying the captions. ItemPicker builds server-mode collections of these classes and filters
' them on item_type, company_id and, for item_master, status_id.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
<PersistentAttribute("item_master")> Public Class item_master
    Inherits XPLiteObject
    Private disposedValue As Boolean = False
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Integer key that ItemPicker uses as the lookup's ValueMember, so a picked row's EditValue is
    ''' this id.
    ''' </summary>
    <Key()> <DisplayName("ID")> Public id As Integer
    <DisplayName("Item Code")> Public item_code As String
    <DisplayName("Item Description")> Public item_desc As String
    <DisplayName("Item Specification")> Public item_spec As String
    <DisplayName("Item Group")> Public item_group As String
    <DisplayName("Item Category")> Public item_category As String
    <DisplayName("UOM")> Public uom As String
    <DisplayName("Item EPC")> Public item_epc As String
    ''' <summary>
    ''' These three fields have no DisplayName; they serve as filter columns, and ItemPicker hides
    ''' status_id and company_id in the popup grid.
    ''' </summary>
    Public status_id As Integer
    Public company_id As Integer
    Public item_type As String

    ''' <summary>
    ''' Only flips disposedValue when disposing is True; nothing else is released.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Me.disposedValue = True
            End If
        End If
    End Sub
End Class

<PersistentAttribute("my_inventory_view")> Public Class inventory_view
    Inherits XPLiteObject
    Private disposedValue As Boolean = False
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
    <DisplayName("ID")> <Key()> Public id As Integer
    <DisplayName("Item Code")> Public item_code As String
    <DisplayName("Item Description")> Public item_desc As String
    <DisplayName("Item Specification")> Public item_spec As String
    <DisplayName("Item Group")> Public item_group As String
    <DisplayName("Item Category")> Public item_category As String
    <DisplayName("UOM")> Public uom As String
    ''' <summary>
    ''' Qty exists only on the view class, which is the inventory-with-quantity source used by
    ''' ReloadInv.
    ''' </summary>
    <DisplayName("Qty")> Public qty As Double
    Public company_id As Integer
    Public item_type As String

    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Me.disposedValue = True
            End If
        End If
    End Sub
End Class
