' Supplies translated captions and messages for the DevExpress editor, grid, bar, rich-edit,
' scheduler and layout controls, reading them from resource tables embedded in this program's
' assembly. Each class overrides the library's GetLocalizedString, which the controls call with an
' enum identifier whenever they need a piece of UI text. The override maps that identifier to a
' resource key of the same name, asks a ResourceManager for the text in the current UI culture,
' and hands unmapped identifiers back to the base class. The two classes share no state, and each
' call opens its own ResourceManager, so nothing here has to be initialised or called in any
' particular order.
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Localization

''' <summary>
''' Localizer for the DevExpress editors string set. It covers message box buttons, pickers, rating
''' texts, grid, bar, navigation pane, rich-edit, scheduler and file import wizard strings, all of
''' which are reached through the StringId enumeration.
''' </summary>
Public Class XtraEditorsLocalizer
    Inherits Localizer
    ''' <summary>
    ''' Works in three steps: it builds a resource manager, picks the key matching the id, and
    ''' returns that key's text. The Return inside each Case leaves the function at once, so the
    ''' MyBase call at the end only runs for ids with no Case. A mapped id therefore never falls
    ''' back to the library default, even when the table yields nothing.
    ''' </summary>
    Public Overrides Function GetLocalizedString(ByVal id As StringId) As String
        ' A new ResourceManager over the "Chronos.EStockCard.LocalizationRes" table is created on
        ' every call. GetString resolves against Thread.CurrentUICulture and falls back to the
        ' neutral table when a culture has no entry. If no table with this base name is embedded
        ' in the assembly, GetString throws MissingManifestResourceException instead of returning
        ' a default.
        Dim res As New Resources.ResourceManager("Chronos.EStockCard.LocalizationRes", Me.GetType().Assembly)

        ' Each resource key is spelled exactly like the enum member it serves. A new entry
        ' needs a case here and a key of the same name in the LocalizationRes table, or it
        ' shows the built-in default or Nothing.
        Select Case id
            ' Order among the Cases carries no meaning, because each one compares against a single
            ' distinct enum value. As a worked case, id = StringId.OKButton skips the first Case,
            ' matches here two lines down, and returns the text stored under "OKButton". Key
            ' lookup is case-sensitive, so the spelling must match exactly.
            Case StringId.CancelButton : Return res.GetString("CancelButton")
            Case StringId.ColorPickCustomText : Return res.GetString("ColorPickCustomText")
            Case StringId.ColorPickDefaultText : Return res.GetString("ColorPickDefaultText")
            Case StringId.ColorPickNoColorText : Return res.GetString("ColorPickNoColorText")
            Case StringId.InplaceTextEditSelectVisibleObjectsWhereClauseCaption : Return res.GetString("InplaceTextEditSelectVisibleObjectsWhereClauseCaption")
            Case StringId.InplaceTextEditSelectVisibleObjectsWhereClauseNoFields : Return res.GetString("InplaceTextEditSelectVisibleObjectsWhereClauseNoFields")
            Case StringId.InplaceTextEditSelectVisibleObjectsWhereClauseText : Return res.GetString("InplaceTextEditSelectVisibleObjectsWhereClauseText")
            Case StringId.LookUpEditValueIsNull : Return res.GetString("LookUpEditValueIsNull")
            Case StringId.NoButton : Return res.GetString("NoButton")
            Case StringId.OKButton : Return res.GetString("OKButton")
            Case StringId.PictureEditMenuCopy : Return res.GetString("PictureEditMenuCopy")
            Case StringId.PictureEditMenuCut : Return res.GetString("PictureEditMenuCut")
            Case StringId.PictureEditMenuDelete : Return res.GetString("PictureEditMenuDelete")
            Case StringId.PictureEditMenuLoad : Return res.GetString("PictureEditMenuLoad")
            Case StringId.PictureEditMenuPaste : Return res.GetString("PictureEditMenuPaste")
            Case StringId.PictureEditMenuSave : Return res.GetString("PictureEditMenuSave")
            ' The rating texts are listed in display order rather than alphabetically, with the
            ' better-than-average and worse-than-average entries sitting between the numbered
            ' ones. Reordering these Cases changes no result.
            Case StringId.RatingFirst : Return res.GetString("RatingFirst")
            Case StringId.RatingSecond : Return res.GetString("RatingSecond")
            Case StringId.RatingThird : Return res.GetString("RatingThird")
            Case StringId.RatingBetterThanAverage : Return res.GetString("RatingBetterThanAverage")
            Case StringId.RatingFourth : Return res.GetString("RatingFourth")
            Case StringId.RatingFifth : Return res.GetString("RatingFifth")
            Case StringId.RatingWorseThanAverage : Return res.GetString("RatingWorseThanAverage")
            Case StringId.RatingWorst : Return res.GetString("RatingWorst")
            Case StringId.RatingOf : Return res.GetString("RatingOf")
            ' The XtraMessageBox button ids read their own keys, separate from OKButton,
            ' YesButton, NoButton and CancelButton. The two sets of buttons can therefore show
            ' different words, and each pair needs its own entry in the table.
            Case StringId.XtraMessageBoxCancelButtonText : Return res.GetString("XtraMessageBoxCancelButtonText")
            Case StringId.XtraMessageBoxNoButtonText : Return res.GetString("XtraMessageBoxNoButtonText")
            Case StringId.XtraMessageBoxOkButtonText : Return res.GetString("XtraMessageBoxOkButtonText")
            Case StringId.XtraMessageBoxYesButtonText : Return res.GetString("XtraMessageBoxYesButtonText")
            Case StringId.YesButton : Return res.GetString("YesButton")
            ' Grid, bar and docking ids come through this editors localizer because they are
            ' members of StringId. Only StringId values can reach this method, and the layout ids
            ' are handled by the class below.
            Case StringId.GridGroupPanelText : Return res.GetString("GridGroupPanelText")
            Case StringId.GridColumnsCustomizationText : Return res.GetString("GridColumnsCustomizationText")
            Case StringId.BarAndDockingLocalizationCustomizeCaption : Return res.GetString("BarAndDockingLocalizationCustomizeCaption")
            Case StringId.BarAndDockingLocalizationCustomizeToolbarPages : Return res.GetString("BarAndDockingLocalizationCustomizeToolbarPages")
            Case StringId.BarAndDockingLocalizationCustomizeCommandsPage : Return res.GetString("BarAndDockingLocalizationCustomizeCommandsPage")
            Case StringId.BarAndDockingLocalizationCustomizeOptionsPage : Return res.GetString("BarAndDockingLocalizationCustomizeOptionsPage")
            Case StringId.BarAndDockingLocalizationMenuAnimation : Return res.GetString("BarAndDockingLocalizationMenuAnimation")
            Case StringId.BarAndDockingLocalizationMenuAnimationSystem : Return res.GetString("BarAndDockingLocalizationMenuAnimationSystem")
            Case StringId.BarAndDockingLocalizationMenuAnimationUnfold : Return res.GetString("BarAndDockingLocalizationMenuAnimationUnfold")
            Case StringId.BarAndDockingLocalizationMenuAnimationSlide : Return res.GetString("BarAndDockingLocalizationMenuAnimationSlide")
            Case StringId.BarAndDockingLocalizationMenuAnimationFade : Return res.GetString("BarAndDockingLocalizationMenuAnimationFade")
            Case StringId.BarAndDockingLocalizationMenuAnimationNone : Return res.GetString("BarAndDockingLocalizationMenuAnimationNone")
            Case StringId.BarAndDockingLocalizationShowFullMenusAfterDelay : Return res.GetString("BarAndDockingLocalizationShowFullMenusAfterDelay")
            Case StringId.BarAndDockingLocalizationResetUsageDataCaption : Return res.GetString("BarAndDockingLocalizationResetUsageDataCaption")
            Case StringId.BarAndDockingLocalizationResetUsageDataQuestion : Return res.GetString("BarAndDockingLocalizationResetUsageDataQuestion")
            Case StringId.BarAndDockControlLocalizationHideCaption : Return res.GetString("BarAndDockControlLocalizationHideCaption")
            ' The three default-button caption ids read numbered keys that differ only in their
            ' last digit. A typo in one of them silently returns Nothing for that caption alone.
            Case StringId.MessageBoxDefaultButtonCaption1 : Return res.GetString("MessageBoxDefaultButtonCaption1")
            Case StringId.MessageBoxDefaultButtonCaption2 : Return res.GetString("MessageBoxDefaultButtonCaption2")
            Case StringId.MessageBoxDefaultButtonCaption3 : Return res.GetString("MessageBoxDefaultButtonCaption3")
            ' The abort, retry and ignore captions complete the XtraMessageBox set begun above.
            ' They sit apart from the first group only in this list, and the lookup is the same.
            Case StringId.XtraMessageBoxAbortButtonText : Return res.GetString("XtraMessageBoxAbortButtonText")
            Case StringId.XtraMessageBoxRetryButtonText : Return res.GetString("XtraMessageBoxRetryButtonText")
            Case StringId.XtraMessageBoxIgnoreButtonText : Return res.GetString("XtraMessageBoxIgnoreButtonText")
            Case StringId.GridGroupByControlRemoveColumn : Return res.GetString("GridGroupByControlRemoveColumn")
            Case StringId.NavPaneMoreButtonText : Return res.GetString("NavPaneMoreButtonText")
            Case StringId.NavPaneOverflowPanelAddRemoveButtons : Return res.GetString("NavPaneOverflowPanelAddRemoveButtons")
            Case StringId.NavPaneOverflowPanelShowMoreButtons : Return res.GetString("NavPaneOverflowPanelShowMoreButtons")
            Case StringId.NavPaneOverflowPanelShowFewerButtons : Return res.GetString("NavPaneOverflowPanelShowFewerButtons")
            ' The rich-edit entries mix error messages, menu captions and tooltips. Each one is
            ' still a plain key lookup, and any text the control inserts into these strings is up
            ' to the control, not this method.
            Case StringId.RichEditTableOperationNotAllowed : Return res.GetString("RichEditTableOperationNotAllowed")
            Case StringId.RichEditStringTooLong : Return res.GetString("RichEditStringTooLong")
            Case StringId.RichEditDocumentProtectedByMacro : Return res.GetString("RichEditDocumentProtectedByMacro")
            Case StringId.RichEditCannotDirectlyModifyProtectedDocument : Return res.GetString("RichEditCannotDirectlyModifyProtectedDocument")
            Case StringId.RichEditParagraphNewAlarm : Return res.GetString("RichEditParagraphNewAlarm")
            Case StringId.RichEditFieldCanNotBeCreated : Return res.GetString("RichEditFieldCanNotBeCreated")
            Case StringId.RichEditCellOverlapWith : Return res.GetString("RichEditCellOverlapWith")
            Case StringId.RichEditHyperlinkMustHaveInterval : Return res.GetString("RichEditHyperlinkMustHaveInterval")
            Case StringId.RichEditHyperlinkTooltipFormat : Return res.GetString("RichEditHyperlinkTooltipFormat")
            Case StringId.RichEditMailMergeIncorrectQuotes : Return res.GetString("RichEditMailMergeIncorrectQuotes")
            Case StringId.RichEditCommandMenuCut : Return res.GetString("RichEditCommandMenuCut")
            Case StringId.RichEditCommandMenuCopy : Return res.GetString("RichEditCommandMenuCopy")
            Case StringId.RichEditCommandMenuPaste : Return res.GetString("RichEditCommandMenuPaste")
            Case StringId.RichEditAllCommandsMenuFont : Return res.GetString("RichEditAllCommandsMenuFont")
            Case StringId.RichEditNewTableMenuRowsCount : Return res.GetString("RichEditNewTableMenuRowsCount")
            Case StringId.RichEditNewTableMenuColumnsCount : Return res.GetString("RichEditNewTableMenuColumnsCount")
            Case StringId.RichEditEditTableCellsTooltip : Return res.GetString("RichEditEditTableCellsTooltip")
            Case StringId.EditTableCellCornerTooltip : Return res.GetString("EditTableCellCornerTooltip")
            Case StringId.RichEditAllCommandsMenuPageSetup : Return res.GetString("RichEditAllCommandsMenuPageSetup")
            Case StringId.RichEditAllCommandsMenuDateAndTime : Return res.GetString("RichEditAllCommandsMenuDateAndTime")
            Case StringId.RichEditAllCommandsMenuBorderAndShading : Return res.GetString("RichEditAllCommandsMenuBorderAndShading")
            ' The scheduler entries follow the same one-to-one pattern. Singular and plural forms
            ' such as SchedulerFmtMinute and SchedulerFmtMinutes are separate keys, and each needs
            ' its own translation.
            Case StringId.SchedulerDateTimeOverlap : Return res.GetString("SchedulerDateTimeOverlap")
            Case StringId.SchedulerRecurrenceInvalidDailyPeriodicity : Return res.GetString("SchedulerRecurrenceInvalidDailyPeriodicity")
            Case StringId.SchedulerLessonSubjectIsTooLong : Return res.GetString("SchedulerLessonSubjectIsTooLong")
            Case StringId.SchedulerMinuteNone : Return res.GetString("SchedulerMinuteNone")
            Case StringId.SchedulerMinuteAny : Return res.GetString("SchedulerMinuteAny")
            Case StringId.SchedulerFmtMinute : Return res.GetString("SchedulerFmtMinute")
            Case StringId.SchedulerFmtMinutes : Return res.GetString("SchedulerFmtMinutes")
            Case StringId.SchedulerHourNone : Return res.GetString("SchedulerHourNone")
            Case StringId.SchedulerHourAny : Return res.GetString("SchedulerHourAny")
            Case StringId.SchedulerFmtOneHour : Return res.GetString("SchedulerFmtOneHour")
            Case StringId.SchedulerFmtHours : Return res.GetString("SchedulerFmtHours")
            Case StringId.SchedulerMinute : Return res.GetString("SchedulerMinute")
            Case StringId.SchedulerHour : Return res.GetString("SchedulerHour")
            Case StringId.SchedulerAllDayEvent : Return res.GetString("SchedulerAllDayEvent")
            ' These are the last mapped editor ids. Whatever text the table holds for the import
            ' wizard filters is passed to the wizard unchanged.
            Case StringId.XtraFileImportWizardExcelFilter : Return res.GetString("XtraFileImportWizardExcelFilter")
            Case StringId.XtraFileImportWizardCsvFilter : Return res.GetString("XtraFileImportWizardCsvFilter")
            Case StringId.XtraFileImportWizardTabTextFilter : Return res.GetString("XtraFileImportWizardTabTextFilter")
            Case StringId.XtraFileImportWizardFixWidthTextFilter : Return res.GetString("XtraFileImportWizardFixWidthTextFilter")
        End Select
        ' Identifiers not listed above return the library's built-in default. Any new editor
        ' string the library starts using shows that default until a case is added here. A
        ' listed identifier whose key is missing from the table gets Nothing
        ' from GetString, not an empty text.
        Return MyBase.GetLocalizedString(id)
    End Function
End Class

''' <summary>
''' Localizer for the DevExpress layout control and its customization form, keyed by LayoutStringId.
''' It is independent of the editors localizer above and reads a different resource table.
''' </summary>
Public Class XtraLayoutLocalizer
    Inherits LayoutLocalizer
    ''' <summary>
    ''' Follows the same pattern as the editors method: each mapped id returns its table text
    ''' directly, and only unmapped ids reach the base class call at the end.
    ''' </summary>
    Public Overrides Function GetLocalizedString(ByVal id As LayoutStringId) As String
        ' The base name here is "Chronos.EStockCard.XtraLayoutLocalizer", not LocalizationRes. The
        ' layout strings therefore live in their own table, and a key such as "OK" here never
        ' collides with "OKButton" or any other editor key. As with the other class, a missing
        ' table makes GetString throw rather than fall back.
        Dim res As New Resources.ResourceManager("Chronos.EStockCard.XtraLayoutLocalizer", Me.GetType().Assembly)

        ' As a worked case, id = LayoutStringId.Cancel matches the Case reading "Cancel" and
        ' returns that entry for the current UI culture. An id such as one absent from this list
        ' falls through to MyBase.
        Select Case id
            Case LayoutStringId.FilterIsEmpty : Return res.GetString("FilterIsEmpty")
            Case LayoutStringId.AutoScrollCaption : Return res.GetString("AutoScrollCaption")
            Case LayoutStringId.LayoutControlCustomizationFormText : Return res.GetString("LayoutControlCustomizationFormText")
            Case LayoutStringId.LayoutControlAvailableItems : Return res.GetString("LayoutControlAvailableItems")
            Case LayoutStringId.EmptySpaceItem : Return res.GetString("EmptySpaceItem")
            Case LayoutStringId.ControlItem : Return res.GetString("ControlItem")
            Case LayoutStringId.LayoutControlItem : Return res.GetString("LayoutControlItem")
            Case LayoutStringId.TabbedGroup : Return res.GetString("TabbedGroup")
            Case LayoutStringId.LayoutControlGroup : Return res.GetString("LayoutControlGroup")
            Case LayoutStringId.TextForEmptyItem : Return res.GetString("TextForEmptyItem")
            Case LayoutStringId.CustomizationFormHiddenItems : Return res.GetString("CustomizationFormHiddenItems")
            Case LayoutStringId.CustomizationFormHiddenItemsDefaultText : Return res.GetString("CustomizationFormHiddenItemsDefaultText")
            ' The layout dialog buttons use the short keys OK and Cancel. They are translated
            ' separately from the editors' OKButton and CancelButton, so the two tables must be
            ' kept consistent by hand.
            Case LayoutStringId.OK : Return res.GetString("OK")
            Case LayoutStringId.Cancel : Return res.GetString("Cancel")
            Case LayoutStringId.Add : Return res.GetString("Add")
            Case LayoutStringId.Remove : Return res.GetString("Remove")
            Case LayoutStringId.MoveUp : Return res.GetString("MoveUp")
            Case LayoutStringId.MoveDown : Return res.GetString("MoveDown")
            Case LayoutStringId.Help : Return res.GetString("Help")
            Case LayoutStringId.MessageShowHelp : Return res.GetString("MessageShowHelp")
            Case LayoutStringId.ErrorInvalidNumber : Return res.GetString("ErrorInvalidNumber")
            Case LayoutStringId.NewHiddenItemDefaultText : Return res.GetString("NewHiddenItemDefaultText")
            Case LayoutStringId.MessageRestoreLayout : Return res.GetString("MessageRestoreLayout")
            Case LayoutStringId.CustomizationFormText : Return res.GetString("CustomizationFormText")
            Case LayoutStringId.HiddenItemCaption : Return res.GetString("HiddenItemCaption")
            Case LayoutStringId.HiddenItemConstraints : Return res.GetString("HiddenItemConstraints")
            ' The change-description ids from here down read keys named exactly like the enum
            ' members. Renaming a key in the table without updating its Case leaves that text as
            ' Nothing.
            Case LayoutStringId.VisibilityChanged : Return res.GetString("VisibilityChanged")
            Case LayoutStringId.LayoutChanged : Return res.GetString("LayoutChanged")
            Case LayoutStringId.DateChanged : Return res.GetString("DateChanged")
            Case LayoutStringId.ConstraintsChanged : Return res.GetString("ConstraintsChanged")
            Case LayoutStringId.ControlRemoved : Return res.GetString("ControlRemoved")
            Case LayoutStringId.Redo : Return res.GetString("Redo")
            Case LayoutStringId.Undo : Return res.GetString("Undo")
            Case LayoutStringId.AllChanges : Return res.GetString("AllChanges")
            Case LayoutStringId.ItemMinSizeChanged : Return res.GetString("ItemMinSizeChanged")
            ' This is the final mapped layout id. A layout string the library adds later keeps its
            ' built-in text until a Case and a matching key are added.
            Case LayoutStringId.TabPageImageIndexChanged : Return res.GetString("TabPageImageIndexChanged")
        End Select
        ' Identifiers not listed above return the layout control's built-in default. A listed
        ' identifier whose key is missing from the table returns Nothing.
        Return MyBase.GetLocalizedString(id)
    End Function
End Class
