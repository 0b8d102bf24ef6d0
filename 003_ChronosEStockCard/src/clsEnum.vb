''' <summary>
''' Enumerations shared across the program; members without an explicit value count up from zero, so
''' CustomizeTable.IN_L_NONSTOCKIN is 8 and ReturnStockResultList.ForLabelReprintEmptyStock is 7.
''' </summary>
Public Enum CustomizeTable
    IN_MAIN
    OUT_L
    OUT_R
    OUT_L_EXCLUDELIST
    OUT_R_EXCLUDELIST
    IN_L_GRI
    IN_L_GRIL
    IN_L_GRILI
    IN_L_NONSTOCKIN
End Enum

Public Enum DataSetOperation
    Delete
    Added
    Modified
End Enum

Public Enum ItemType
    All
    Inventory
    Services
    NonInventoryItems
    NonInventoryAndServices
    ''' <summary>A stocked item: the inventory kind under the name the cash sale's SQL uses.</summary>
    Stocked = Inventory
End Enum

Public Enum ReturnStockResultList
    Simple
    FullStockTable
    ForPickingList
    ForPickingListWithConvertQty
    SimpleWithConvertQty
    StockTransferTable
    ForLabelReprint
    ForLabelReprintEmptyStock
End Enum

Public Enum ScreenMode
    View
    Edit
    Normal
    NewItem
    ''' <summary>
    ''' New is a keyword, so the brackets let it be a member name; its value 4 differs from
    ''' NewItem's 3.
    ''' </summary>
    [New]
End Enum

Public Enum clsEnumGeneralMessageBox
    Activate
    FreeEdition
End Enum
