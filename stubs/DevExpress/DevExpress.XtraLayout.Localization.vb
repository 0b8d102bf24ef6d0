' Plain stand-in for the DevExpress.XtraLayout.Localization namespace: the layout localizer and its string ids.
Imports DevExpress.Utils.Localization

Namespace DevExpress.XtraLayout.Localization
    Public Enum LayoutStringId
        Add
        AllChanges
        AutoScrollCaption
        Cancel
        ConstraintsChanged
        ControlItem
        ControlRemoved
        CustomizationFormHiddenItems
        CustomizationFormHiddenItemsDefaultText
        CustomizationFormText
        DateChanged
        EmptySpaceItem
        ErrorInvalidNumber
        FilterIsEmpty
        Help
        HiddenItemCaption
        HiddenItemConstraints
        ItemMinSizeChanged
        LayoutChanged
        LayoutControlAvailableItems
        LayoutControlCustomizationFormText
        LayoutControlGroup
        LayoutControlItem
        MessageRestoreLayout
        MessageShowHelp
        MoveDown
        MoveUp
        NewHiddenItemDefaultText
        OK
        Redo
        Remove
        TabPageImageIndexChanged
        TabbedGroup
        TextForEmptyItem
        Undo
        VisibilityChanged
    End Enum

    ''' <summary>
    ''' Here texts are the ids' enum names; DevExpress's default layout localizer answers readable
    ''' English texts instead.
    ''' </summary>
    Public Class LayoutLocalizer
        Inherits XtraLocalizer(Of LayoutStringId)
    End Class
End Namespace
