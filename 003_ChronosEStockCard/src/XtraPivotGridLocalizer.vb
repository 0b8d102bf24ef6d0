''' <summary>
''' Supplies pivot grid interface text from the application's own resource file instead of the
''' library's built-in wording. The class overrides the single lookup method of the library's pivot
''' grid localizer. Each call opens the Chronos.EStockCard.Resource resources, matches the requested
''' string id against a fixed set of numeric ids, and reads the resource key paired with that id.
''' Ids outside the set fall back to the base localizer. No state is kept between calls, so lookups
''' can arrive in any order or from any number of grids.
''' </summary>
Public Class XtraPivotGridLocalizer
    Inherits DevExpress.XtraPivotGrid.Localization.PivotGridLocalizer
#Region "Methods"
    ''' <summary>
    ''' Looks up the translation for one pivot grid string id. The result is the resource value,
    ''' Nothing when the key has no entry, or the base localizer's text for ids without a case.
    ''' </summary>
    Public Overrides Function GetLocalizedString(ByVal id As DevExpress.XtraPivotGrid.Localization.PivotGridStringId) As String
        ' A new ResourceManager is built on every call, so nothing is cached here between lookups.
        ' Resources are looked up in the assembly of the runtime type. A subclass defined in
        ' another assembly would therefore search that assembly for the
        ' Chronos.EStockCard.Resource base name. If no resources with that name are embedded there
        ' at all, the first GetString throws MissingManifestResourceException rather than
        ' returning Nothing.
        Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("Chronos.EStockCard.Resource", Me.GetType().Assembly)
        ' Every case compares against an integer cast to the enum, so matching depends on the
        ' enum's underlying numeric values, not on member names. Each number appears in only one
        ' case, so the order of the cases does not change the result. If a number were repeated,
        ' Select Case would use the first matching case and never reach the later one.
        Select Case id
            Case CType(81, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                ' GetString(name) reads the entry for the current UI culture and falls back to the
                ' neutral resources. By default the key lookup is case-sensitive, so a key must
                ' match its resource entry character for character, including MenuDrillDowmTypeHub
                ' exactly as written.
                Return rm.GetString("MenuDrillDowmTypeHub")
            Case CType(5, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("CustomizationCaptionHub")
            Case CType(20, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("CustomizationDataCaptionHub")
            Case CType(18, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("CustomizationColumnAreaCaptionHub")
            Case CType(19, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("CustomizationRowAreaCaptionHub")
            Case CType(7, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FieldChooserAddToHub")
            Case CType(79, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FieldChooserCaptionHub")
            Case CType(3, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterByHub")
            Case CType(6, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterAllShownHub")
            Case CType(2, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterTopHub")
            Case CType(8, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterBottomHub")
            Case CType(12, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterBetweenHub")
            Case CType(27, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterBeforeHub")
            Case CType(70, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterAfterHub")
            ' Worked trace: an id whose value is 72 skips the earlier cases and lands here. It
            ' returns the FilterLessThanHub entry for the current UI culture, or the
            ' neutral-culture entry if that culture lacks one. It returns Nothing if neither
            ' resource set has the key.
            Case CType(72, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterLessThanHub")
            Case CType(71, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterLessThanOrEqualToHub")
            Case CType(73, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterGreaterThanOrEqualToHub")
            Case CType(65, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterGreaterThanHub")
            Case CType(62, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterEqualsHub")
            Case CType(64, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterDoesNotEqualHub")
            Case CType(66, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterBeginsWithHub")
            Case CType(69, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterDoesNotBeginWithHub")
            Case CType(67, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterEndsWithHub")
            Case CType(68, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterDoesNotEndWithHub")
            Case CType(57, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterContainsHub")
            Case CType(63, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterDoesNotContainHub")
            Case CType(42, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsNotOneOfHub")
            Case CType(44, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsOneOfHub")
            Case CType(43, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsBetweenHub")
            Case CType(50, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                ' This key and FilterDoesNotBetweenHub further down are read for two different
                ' numeric ids. Each needs its own entry in the resource file, or that id's lookup
                ' yields Nothing.
                Return rm.GetString("FilterIsNotBetweenHub")
            Case CType(49, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsNotNullHub")
            Case CType(48, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsNullHub")
            Case CType(46, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsAfterHub")
            Case CType(41, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsBeforeHub")
            Case CType(40, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsEqualToHub")
            Case CType(51, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsGreaterThanHub")
            Case CType(56, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsGreaterThanOrEqualToHub")
            Case CType(47, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsLessThanHub")
            Case CType(4, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsLessThanOrEqualToHub")
            ' Zero is the default value of any enum variable. An id that was never assigned
            ' therefore also resolves to the FilterIsNotEqualToHub entry here, not to the base
            ' localizer's text.
            Case CType(0, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsNotEqualToHub")
            Case CType(80, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterDoesNotBetweenHub")
            Case CType(26, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsNullOrBlankHub")
            Case CType(28, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterIsNotNullAndNotBlankHub")
            Case CType(33, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterMonthsHub")
            Case CType(29, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterNextWeekHub")
            Case CType(38, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterQtrsHub")
            Case CType(32, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterThisWeekHub")
            Case CType(31, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterThisYearHub")
            Case CType(34, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterThisQuarterHub")
            Case CType(35, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterLastWeekHub")
            Case CType(30, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterYesterdayHub")
            Case CType(36, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                Return rm.GetString("FilterGroupOperationAndHub")
            Case CType(37, DevExpress.XtraPivotGrid.Localization.PivotGridStringId)
                ' This is the last id mapped to a resource. Its key is read exactly as spelled,
                ' even though its prefix differs from the neighbouring Filter keys.
                Return rm.GetString("CustomFilterDialogGroupOrHub")
            ' Every id not listed returns the base localizer's own text. Adding a case is the
            ' only way to give a further interface string a resource translation.
            Case Else
                ' Only this branch reaches the base localizer's text. A mapped id whose resource
                ' key is missing returns Nothing from its case above and does not come here.
                Return MyBase.GetLocalizedString(id)
        End Select
    End Function
#End Region
End Class
