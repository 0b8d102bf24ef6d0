' Plain stand-in for the DevExpress.XtraBars.Localization namespace: the bars localizer and its string ids.
Imports DevExpress.Utils.Localization

Namespace DevExpress.XtraBars.Localization
    ''' <summary>
    ''' Only some of the DevExpress BarString ids are declared here, so code naming any other id
    ''' will not compile against this stub.
    ''' </summary>
    Public Enum BarString
        BackstageViewPrint
        BarAccessibleNameBottom
        BarAccessibleNameFloating
        BarAccessibleNameLeft
        BarAccessibleNameRight
        BarAccessibleNameTop
        BarDoubleClickDragDrop
        BarEditItemAccessibleNameReset
        BarEditItemNotReset
        BarNameItemNamePrefix
        BarNotSelected
        BarScreenTipCancelActionCaption
        BarScreenTipPinToRecentFiles
        BarScreenTipUnPinFromRecentFiles
        BarSelectorCaption
        BarSelectorShowCategories
        BarSelectorShowOptions
        BarSelectorShowPlaces
        BarSelectorShowRecent
        ConvertTo
        CustMenuBarNewName
        CustomizationFormClose
        CustomizationFormColor
        CustomizationFormCommands
        CustomizationFormDefault
        CustomizationFormDescription
        CustomizationFormInstructions
        CustomizationFormItemCaption
        CustomizationFormName
        CustomizationFormNewName
        CustomizationFormRenameItemCaption
        CustomizationFormResetContent
        CustomizationFormToolBars
        CustomizationFormVisible
        FormCancel
        FormOK
        GalleryDropDownHeaderCaption
        NewToolBarsCaption
        RibbonQATButtonAdd
    End Enum

    Public Class BarLocalizer
        Inherits XtraLocalizer(Of BarString)
    End Class
End Namespace
