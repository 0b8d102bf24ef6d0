''' <summary>
''' Members of ResourceCommon that the goods return screen reads: the item-unit table of its unit
''' cache and the value of a lookup's add-new entry.
''' </summary>
Partial Public Class ResourceCommon
    Public Const ItemUOM As String = "UOM"
    Public Const AddNew As String = Common.gEntity
End Class
