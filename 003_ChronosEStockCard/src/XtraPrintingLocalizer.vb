' Answers the print preview's requests for display text. Each request carries a PreviewStringId,
' and the Select Case in GetLocalizedString turns it into a resource key. A ResourceManager built
' for that one call then reads the key for the current UI culture. Control leaves the method by
' one of three routes: a keyed lookup, the one listed id that defers to the base class, or the
' final base call for unlisted ids. No field holds state between calls, so lookups for different
' ids do not depend on each other or on call order. The Imports bring in PreviewLocalizer and
' PreviewStringId from the DevExpress printing library, and ResourceManager from System.Resources.
Imports DevExpress.XtraPrinting.Localization
Imports System.Resources

''' <summary>
''' Supplies the preview strings by overriding PreviewLocalizer. Each PreviewStringId that the
''' Select Case below lists gets its text from the embedded "eStockCard3.XtraPrintingStrings"
''' resource. Every other id keeps the built-in wording.
''' </summary>
Public Class XtraPrintingLocalizer
    Inherits PreviewLocalizer

    ''' <summary>
    ''' A public parameterless constructor is all this class needs, since it holds no state. Every
    ''' lookup builds its own ResourceManager inside GetLocalizedString.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Each call resolves the resource for Thread.CurrentUICulture at the moment of the call.
    ''' Changing the UI culture therefore changes the returned text from the next call on, with no
    ''' reset needed here. If a culture has no entry for a key, ResourceManager falls back to the
    ''' neutral resources. If the neutral resources also lack the key, GetString returns Nothing.
    ''' </summary>
    Public Overrides Function GetLocalizedString(ByVal id As PreviewStringId) As String
        ' The base name is a manifest resource name. It is not taken from the Chronos.EStockCard
        ' namespace, so renaming the namespace, the root namespace or the .resx file means
        ' changing this string to match. If no resource with this name exists in the assembly,
        ' GetString throws MissingManifestResourceException rather than returning Nothing.
        ' Resources are looked up in the assembly of the runtime type, so a subclass declared in
        ' another assembly would search that assembly. A new manager is created on every call, so
        ' no resource set is cached between lookups.
        Dim res As ResourceManager = New ResourceManager("eStockCard3.XtraPrintingStrings", Me.GetType().Assembly)
        ' Ids are matched exactly, one Case each, and the first matching Case returns. An id that
        ' appears in no Case, including any id a newer PreviewStringId adds, skips every branch
        ' and ends at the final Return.
        Select Case id
            ' The Case order does not change which key an id reads, provided each id is listed
            ' once, because the first match returns at once.
            Case PreviewStringId.Cancel
                ' Resource keys are case-sensitive here, because ResourceManager.IgnoreCase is
                ' left at its default of False. A key must match the .resx entry character for
                ' character. This key is also used for MarginsWnd_Cancel_Button below, so editing
                ' its text changes both buttons.
                Return res.GetString("xtpBtnCancel")
            Case PreviewStringId.OK
                ' This key is shared with MarginsWnd_OK_Button below. One resource entry drives
                ' both captions.
                Return res.GetString("xtpBtnOk")
            ' Open reads a key with the "xtpBtn" prefix, the same family as the OK and Cancel
            ' keys, so the three button captions sit together in the resource.
            Case PreviewStringId.Open
                Return res.GetString("xtpBtnOpen")
            ' The four Text_ ids below read keys under "xtpAlign_", a prefix that does not appear
            ' in the id names. A translator working from the id has to look under that prefix.
            Case PreviewStringId.Text_All
                Return res.GetString("xtpAlign_All")
            Case PreviewStringId.Text_First
                Return res.GetString("xtpAlign_First")
            Case PreviewStringId.Text_Last
                Return res.GetString("xtpAlign_Last")
            ' Text_None reads the key ending in "_Null", not "_None". The resource entry has to
            ' carry that exact name for the lookup to find it.
            Case PreviewStringId.Text_None
                Return res.GetString("xtpAlign_Null")
            ' The export options window caption reads "xtpExp_Options". It shares the "xtpExp_"
            ' prefix with several export format names further down, not the "epexp" prefix that
            ' the option labels use.
            Case PreviewStringId.ExportOptionsWnd_Caption
                Return res.GetString("xtpExp_Options")
            Case PreviewStringId.ExportOptionsLink_NoWatermarks
                ' The export-option keys use the "epexp" prefix, while most other keys use "xtp".
                ' The resource file must carry entries under both prefixes. Casing of the format
                ' part varies from key to key, for example "HTML" and "Html", "CSV" and "Csv".
                ' Each key must be kept exactly as written.
                Return res.GetString("epexpHTML_NoWatermarks")
            Case PreviewStringId.ExportOptionsLink_PageBorders
                ' This key uses "Csv" with lower-case letters, but the next few CSV keys use
                ' "CSV". Both spellings are separate keys and must each exist in the resource.
                Return res.GetString("epexpCsv_PageBorders")
            ' The key's format part is HTML even though the id names no format. Which entry
            ' supplies the text depends only on the key string written here.
            Case PreviewStringId.ExportOptionsLink_OpenViewerAfterExport
                Return res.GetString("epexpHTML_OpenViewer")
            ' TextExportMode reads from the "epexpText_" group, the same group that
            ' RemoveSecondarySymbols uses further down.
            Case PreviewStringId.ExportOptionsLink_TextExportMode
                Return res.GetString("epexpText_ExportMode")
            ' QuoteStringsWithSeparators and GenerateHeaderFooter both read "epexpCSV_" keys with
            ' upper-case CSV, unlike PageBorders just above.
            Case PreviewStringId.ExportOptionsLink_QuoteStringsWithSeparators
                Return res.GetString("epexpCSV_QuoteStrings")
            Case PreviewStringId.ExportOptionsLink_GenerateHeaderFooter
                Return res.GetString("epexpCSV_GenerateHeaderFooter")
            ' DataAwareExport and ExportPageRange read "epexpXLSX_" keys. The ExportPageRange key
            ' ends in "_Page", not "_PageRange".
            Case PreviewStringId.ExportOptionsLink_DataAwareExport
                Return res.GetString("epexpXLSX_DataAware")
            Case PreviewStringId.ExportOptionsLink_ExportPageRange
                Return res.GetString("epexpXLSX_Page")
            ' Image reads "epexpHtml_Image" with mixed-case Html. This is a third spelling beside
            ' the "HTML" used by the other HTML keys.
            Case PreviewStringId.ExportOptionsLink_Image
                Return res.GetString("epexpHtml_Image")
            ' The margins window caption and the two margin field labels below use different
            ' prefixes, "xtpMarginsWnd_" and "xtpPrvwWzrd_". Each label is looked up under its own
            ' prefix.
            Case PreviewStringId.MarginsWnd_Caption
                Return res.GetString("xtpMarginsWnd_Caption")
            Case PreviewStringId.MarginsControl_LeftRight
                Return res.GetString("xtpPrvwWzrd_MarginsLeftRight")
            Case PreviewStringId.MarginsControl_TopBottom
                Return res.GetString("xtpPrvwWzrd_MarginsTopBottom")
            ' The paper window caption reads an "xtpPaperWnd_" key, while its field labels just
            ' below share the "xtpPrvwWzrd_Paper" prefix.
            Case PreviewStringId.PaperWnd_Caption
                Return res.GetString("xtpPaperWnd_Caption")
            Case PreviewStringId.PaperControl_Height
                ' The key is spelled "PaperHight". The resource entry must use that same spelling,
                ' or the lookup returns Nothing.
                Return res.GetString("xtpPrvwWzrd_PaperHight")
            Case PreviewStringId.PaperControl_Width
                Return res.GetString("xtpPrvwWzrd_PaperWidth")
            ' PaperKind reads the key ending in "PaperSize", so the id and the key name differ.
            ' The entry must be named exactly "xtpPrvwWzrd_PaperSize".
            Case PreviewStringId.PaperControl_PaperKind
                Return res.GetString("xtpPrvwWzrd_PaperSize")
            ' SourceCaption reads "xtpPrvwWzrd_PaperSource". The word Caption in the id has no
            ' counterpart in the key.
            Case PreviewStringId.PaperControl_SourceCaption
                Return res.GetString("xtpPrvwWzrd_PaperSource")
            ' The page layout window follows the same split as the margins and paper windows: its
            ' caption reads a window-level key and its field reads an "xtpPrvwWzrd_" key.
            Case PreviewStringId.PageLayoutWnd_Caption
                Return res.GetString("xtpPageLayoutWnd_Caption")
            Case PreviewStringId.PageLayoutControl_Orientation
                Return res.GetString("xtpPrvwWzrd_PageLayout_Orientation")
            ' Each of the three unit names is a separate entry. Nothing converts or combines them
            ' here, so each unit's text comes only from its own key.
            Case PreviewStringId.MarginsValue_Inch
                Return res.GetString("xtpMarginsValue_Inch")
            Case PreviewStringId.MarginsValue_Mm
                Return res.GetString("xtpMarginsValue_Mm")
            Case PreviewStringId.MarginsValue_Cm
                Return res.GetString("xtpMarginsValue_Cm")
            ' Every MenuCaption_ id from here to OpenExportedFile reads a key made by putting
            ' "xtp" before the id name. For example, MenuCaption_PaperSize reads
            ' "xtpMenuCaption_PaperSize".
            Case PreviewStringId.MenuCaption_Bookmarks
                Return res.GetString("xtpMenuCaption_Bookmarks")
            Case PreviewStringId.MenuCaption_Margins
                Return res.GetString("xtpMenuCaption_Margins")
            Case PreviewStringId.MenuCaption_LastSavedSettings
                Return res.GetString("xtpMenuCaption_LastSavedSettings")
            Case PreviewStringId.MenuCaption_PaperSize
                Return res.GetString("xtpMenuCaption_PaperSize")
            Case PreviewStringId.MenuCaption_PaperSource
                Return res.GetString("xtpMenuCaption_PaperSource")
            Case PreviewStringId.MenuCaption_RecentlyUsedPageSetups
                Return res.GetString("xtpMenuCaption_RecentlyUsedPageSetups")
            Case PreviewStringId.MenuCaption_HorizontalOrientation
                Return res.GetString("xtpMenuCaption_HorizontalOrientation")
            Case PreviewStringId.MenuCaption_VerticalOrientation
                Return res.GetString("xtpMenuCaption_VerticalOrientation")
            Case PreviewStringId.MenuCaption_OpenExportedFile
                Return res.GetString("xtpMenuCaption_OpenExportedFile")
            ' The MsgErr_ ids from InvalidExportUrl to BookmarkInvalidTarget follow the same rule
            ' of "xtp" plus the id name. The stored text is returned as it is, and nothing is
            ' formatted or appended to it here.
            Case PreviewStringId.MsgErr_InvalidExportUrl
                Return res.GetString("xtpMsgErr_InvalidExportUrl")
            Case PreviewStringId.MsgErr_WrongUrlFormat
                Return res.GetString("xtpMsgErr_WrongUrlFormat")
            Case PreviewStringId.MsgErr_InvalidPageRange
                Return res.GetString("xtpMsgErr_InvalidPageRange")
            Case PreviewStringId.MsgErr_InvalidMarginsValue
                Return res.GetString("xtpMsgErr_InvalidMarginsValue")
            Case PreviewStringId.MsgErr_InvalidPaperSize
                Return res.GetString("xtpMsgErr_InvalidPaperSize")
            Case PreviewStringId.MsgErr_BookmarkInvalidTarget
                Return res.GetString("xtpMsgErr_BookmarkInvalidTarget")
            ' The last-page button caption reads "xtpBarBtnCancel_Last", which does not follow the
            ' "xtpBarBtnCaption_" pattern of the captions below. The resource entry must carry
            ' that exact name.
            Case PreviewStringId.BarBtnCaption_Last
                Return res.GetString("xtpBarBtnCancel_Last")
            Case PreviewStringId.BarBtnHint_Last
                ' This key is also returned for NavigationAndZooming_LastPageButton_HintT further
                ' down. Both ids show the same text.
                Return res.GetString("xtpBarBtnHint_Last")
            ' Pin, Unpin and Edit each have a caption and a hint under separate keys, so the
            ' button text and its hint text can differ.
            Case PreviewStringId.BarBtnCaption_Unpin
                Return res.GetString("xtpBarBtnCaption_Unpin")
            Case PreviewStringId.BarBtnHint_Unpin
                Return res.GetString("xtpBarBtnHint_Unpin")
            Case PreviewStringId.BarBtnCaption_Edit
                Return res.GetString("xtpBarBtnCaption_Edit")
            Case PreviewStringId.BarBtnHint_Edit
                Return res.GetString("xtpBarBtnHint_Edit")
            Case PreviewStringId.BarBtnCaption_Pin
                Return res.GetString("xtpBarBtnCaption_Pin")
            Case PreviewStringId.BarBtnHint_Pin
                Return res.GetString("xtpBarBtnHint_Pin")
            ' The three bar captions read keys named "xtp" plus the id name.
            Case PreviewStringId.ToolBar_Caption
                Return res.GetString("xtpToolBar_Caption")
            Case PreviewStringId.DocumentMapBar_Caption
                Return res.GetString("xtpDocumentMapBar_Caption")
            Case PreviewStringId.SearchBar_Caption
                Return res.GetString("xtpSearchBar_Caption")
            ' MarginsControl_Extra reads a key containing "WndCtrl". This sets it apart from the
            ' "xtpPrvwWzrd_Margins" keys used by the other margin labels.
            Case PreviewStringId.MarginsControl_Extra
                Return res.GetString("xtpMarginsWndCtrl_Extra")
            Case PreviewStringId.MarginsWnd_ChangesApplyTo
                ' The key name "xtpPrvwWzrd_MarginsGroup5" does not mirror the id name. Searching
                ' the resource by the id's wording will not find it.
                Return res.GetString("xtpPrvwWzrd_MarginsGroup5")
            ' ThisSection reads "xtpPrvwWzrd_MarginsApply", while EntireDocument reads a key that
            ' does repeat its id wording. The two are separate entries.
            Case PreviewStringId.MarginsWnd_ChangesApplyTo_ThisSection
                Return res.GetString("xtpPrvwWzrd_MarginsApply")
            Case PreviewStringId.MarginsWnd_ChangesApplyTo_EntireDocument
                Return res.GetString("xtpPrvwWzrd_MarginsEntireDocument")
            ' The margins window OK and Cancel ids reuse the general button keys rather than
            ' entries of their own. Giving them distinct text means adding keys and changing these
            ' two lines.
            Case PreviewStringId.MarginsWnd_OK_Button
                Return res.GetString("xtpBtnOk")
            Case PreviewStringId.MarginsWnd_Cancel_Button
                Return res.GetString("xtpBtnCancel")
            ' Unlike OK and Cancel, Reset has a key of its own under "xtpMarginsWnd_".
            Case PreviewStringId.MarginsWnd_Reset_Button
                Return res.GetString("xtpMarginsWnd_BtnReset")
            Case PreviewStringId.NavigationAndZooming_FirstPageButton_HintT
                ' Each HintT/HintF pair reads two distinct keys, one without and one with an "F"
                ' suffix. The two entries can be translated independently, and both must be
                ' present.
                Return res.GetString("xtpBarBtnHint_First")
            Case PreviewStringId.NavigationAndZooming_FirstPageButton_HintF
                Return res.GetString("xtpBarBtnHint_FirstF")
            Case PreviewStringId.NavigationAndZooming_LastPageButton_HintT
                Return res.GetString("xtpBarBtnHint_Last")
            Case PreviewStringId.NavigationAndZooming_LastPageButton_HintF
                Return res.GetString("xtpBarBtnHint_LastF")
            ' The previous-page hint keys use "Prev", a shortened form of the id's PreviousPage.
            Case PreviewStringId.NavigationAndZooming_PreviousPageButton_HintT
                Return res.GetString("xtpBarBtnHint_Prev")
            Case PreviewStringId.NavigationAndZooming_PreviousPageButton_HintF
                Return res.GetString("xtpBarBtnHint_PrevF")
            Case PreviewStringId.NavigationAndZooming_NextPageButton_HintT
                Return res.GetString("xtpBarBtnHint_Next")
            Case PreviewStringId.NavigationAndZooming_NextPageButton_HintF
                Return res.GetString("xtpBarBtnHint_NextF")
            Case PreviewStringId.NavigationAndZooming_PageNumberEditor_NullText
                ' This key starts "xtpBar_" rather than "xtpBarBtnHint_" like its neighbours. It
                ' is a separate entry in the resource.
                Return res.GetString("xtpBar_PageNumberEdit_NullText")
            ' The page-count editor reads a hint and a suffix from two keys. The suffix key uses
            ' "BarBtnSuffix" where the hint key uses "BarBtnHint".
            Case PreviewStringId.NavigationAndZooming_PageCountEditor_Hint
                Return res.GetString("xtpBarBtnHint_PageCount")
            Case PreviewStringId.NavigationAndZooming_PageCountEditor_Suffix
                Return res.GetString("xtpBarBtnSuffix_PageCount")
            ' The zoom-out and zoom-in hints use the same T and F pairing as the page buttons
            ' above. The zoom editor hint below has only one key.
            Case PreviewStringId.NavigationAndZooming_ZoomOutButton_HintT
                Return res.GetString("xtpBarBtnHint_ZoomOut")
            Case PreviewStringId.NavigationAndZooming_ZoomOutButton_HintF
                Return res.GetString("xtpBarBtnHint_ZoomOutF")
            Case PreviewStringId.NavigationAndZooming_ZoomInButton_HintT
                Return res.GetString("xtpBarBtnHint_ZoomIn")
            Case PreviewStringId.NavigationAndZooming_ZoomInButton_HintF
                Return res.GetString("xtpBarBtnHint_ZoomInF")
            Case PreviewStringId.NavigationAndZooming_ZoomEditor_Hint
                Return res.GetString("xtpBarBtnHint_ZoomEdit")
            ' NotCachedPageError reads "xtpErr_NotCachedPage". NotCachedPageMessage further down
            ' reads a different key, "xtpMsgNotCachedPage", so the error and the message are
            ' translated separately.
            Case PreviewStringId.NotCachedPageError
                Return res.GetString("xtpErr_NotCachedPage")
            ' From here the export option keys mix format parts (HTML, CSV, Text, XLS, RTF, XLSX).
            ' The format part is only part of the key name; the id alone decides where the text is
            ' shown.
            Case PreviewStringId.ExportOptionsLink_ExportMode
                Return res.GetString("epexpHTML_ExportMode")
            Case PreviewStringId.ExportOptionsLink_ExportPageBreaks
                Return res.GetString("epexpCSV_PageBreaks")
            Case PreviewStringId.ExportOptionsLink_RemoveSecondarySymbols
                Return res.GetString("epexpText_RemoveSecondarySymbols")
            ' The XLS keys ("epexpXLS_") are distinct from the XLSX keys ("epexpXLSX_") above, and
            ' both groups must be present.
            Case PreviewStringId.ExportOptionsLink_ExportWatermarks
                Return res.GetString("epexpXLS_ExportWatermarks")
            Case PreviewStringId.ExportOptionsLink_ExportRtf
                Return res.GetString("epexpRTF_ExportRtf")
            ' RawDataMode reads "epexpCsv_RawData" with lower-case Csv. This matches PageBorders,
            ' not the upper-case CSV keys.
            Case PreviewStringId.ExportOptionsLink_RawDataMode
                Return res.GetString("epexpCsv_RawData")
            Case PreviewStringId.ExportOptionsLink_TableLayout
                Return res.GetString("epexpHTML_TblLayout")
            Case PreviewStringId.ExportOptionsLink_SkipEmptyRows
                Return res.GetString("epexpXLSX_SkipEmptyRows")
            Case PreviewStringId.ExportOptionsLink_Compatibility
                Return res.GetString("epexpHTML_Compatibility")
            Case PreviewStringId.ExportOptionsLink_ExportHyperlinks
                Return res.GetString("epexpXLS_ExportHyperlinks")
            Case PreviewStringId.ExportOptionsLink_SplitCellsByPages
                Return res.GetString("epexpHTML_SplitCellsByPages")
            Case PreviewStringId.ExportOptionsLink_ExportEmfFrames
                Return res.GetString("epexpXLS_ExportEmfFrames")
            ' TryToSaveImagesAsJpeg reads "epexpHTML_UseJPEG", whose wording differs from the id.
            Case PreviewStringId.ExportOptionsLink_TryToSaveImagesAsJpeg
                Return res.GetString("epexpHTML_UseJPEG")
            ' The parameters window caption and its error message read keys named "xtp" plus the
            ' id name.
            Case PreviewStringId.ParametersWnd_Caption
                Return res.GetString("xtpParametersWnd_Caption")
            Case PreviewStringId.MsgErr_InvalidParameterValue
                Return res.GetString("xtpMsgErr_InvalidParameterValue")
            ' The parameter Text_ ids read keys under "xtpParameters_". Text_Are_Empty reads
            ' "_MultiValueMessage" and Text_Is_Null reads "_NullValue", so these key names do not
            ' repeat the id wording.
            Case PreviewStringId.Text_Values
                Return res.GetString("xtpParameters_Values")
            Case PreviewStringId.Text_RequestParameters
                Return res.GetString("xtpParameters_Request")
            Case PreviewStringId.Text_Are_Empty
                Return res.GetString("xtpParameters_MultiValueMessage")
            Case PreviewStringId.Text_Is_Null
                Return res.GetString("xtpParameters_NullValue")
            ' The three SearchControl_ ids read keys named "xtp" plus the id name.
            Case PreviewStringId.SearchControl_NoMatchesFound
                Return res.GetString("xtpSearchControl_NoMatchesFound")
            Case PreviewStringId.SearchControl_SearchComplete
                Return res.GetString("xtpSearchControl_SearchComplete")
            Case PreviewStringId.SearchControl_Watermark
                Return res.GetString("xtpSearchControl_Watermark")
            ' The status bar ids read keys under "xtpPrint_StatusBar". The two scroll bar keys
            ' shorten Horizontal and Vertical to H and V.
            Case PreviewStringId.StatusBar_MarginsButton_Hint
                Return res.GetString("xtpPrint_StatusBarMarginsButton_Hint")
            Case PreviewStringId.StatusBar_PageSetupButton_Hint
                Return res.GetString("xtpPrint_StatusBarPageSetupButton_Hint")
            Case PreviewStringId.StatusBar_ScaleButton_Hint
                Return res.GetString("xtpPrint_StatusBarScaleButton_Hint")
            Case PreviewStringId.StatusBar_ZoomLabel_Text
                Return res.GetString("xtpPrint_StatusBarZoomLabel_Text")
            Case PreviewStringId.StatusBar_HorizontalScrollBar_Text
                Return res.GetString("xtpPrint_StatusBarHScrollBar_Text")
            Case PreviewStringId.StatusBar_VerticalScrollBar_Text
                Return res.GetString("xtpPrint_StatusBarVScrollBar_Text")
            ' The print tool titles read "xtpPrint_ToolStatus_" keys, each ending in the last word
            ' of its id.
            Case PreviewStringId.PrintTool_TitleWaiting
                Return res.GetString("xtpPrint_ToolStatus_Waiting")
            ' This id is listed but skips the resource and returns the base class text, so it
            ' keeps the built-in wording in every culture. Adding a resource entry for it has no
            ' effect while this line makes no lookup.
            Case PreviewStringId.PrintTool_TitleCalculatingPageCount
                Return MyBase.GetLocalizedString(id)
            Case PreviewStringId.PrintTool_TitlePrinting
                Return res.GetString("xtpPrint_ToolStatus_Printing")
            Case PreviewStringId.PrintTool_TitleCancelling
                Return res.GetString("xtpPrint_ToolStatus_Cancelling")
            Case PreviewStringId.PrintTool_TitleComplete
                Return res.GetString("xtpPrint_ToolStatus_Complete")
            ' The page range dialog ids read keys from two groups: "xtpPageRangeCtrl_" for the
            ' default range and "xtpPrint_" for the rest.
            Case PreviewStringId.Pages_ManyDialogDefaultRange
                Return res.GetString("xtpPageRangeCtrl_DefaultRng")
            Case PreviewStringId.Pages_ManyDialogRange
                Return res.GetString("xtpPrint_PageRangeLabelText")
            Case PreviewStringId.Pages_NumberedPagesNote
                Return res.GetString("xtpPrint_PageRangeText")
            Case PreviewStringId.Pages_AllDialogTitle
                Return res.GetString("xtpPrint_AllPages")
            Case PreviewStringId.Pages_CurrentDialogTitle
                Return res.GetString("xtpPrint_CurrentPage")
            Case PreviewStringId.Pages_PageNumbersDialogTitle
                Return res.GetString("xtpPrint_PageNumbers")
            Case PreviewStringId.Pages_PageNumbersDialogNote
                Return res.GetString("xtpPrint_PageNumbersText")
            ' The date part labels read "xtpCalendarLabelText_" keys that end in the same unit as
            ' the id, from Year through Minute.
            Case PreviewStringId.Param_DateLabelText_Year
                Return res.GetString("xtpCalendarLabelText_Year")
            Case PreviewStringId.Param_DateLabelText_Quarter
                Return res.GetString("xtpCalendarLabelText_Quarter")
            Case PreviewStringId.Param_DateLabelText_Month
                Return res.GetString("xtpCalendarLabelText_Month")
            Case PreviewStringId.Param_DateLabelText_Day
                Return res.GetString("xtpCalendarLabelText_Day")
            Case PreviewStringId.Param_DateLabelText_Hour
                Return res.GetString("xtpCalendarLabelText_Hour")
            Case PreviewStringId.Param_DateLabelText_Minute
                Return res.GetString("xtpCalendarLabelText_Minute")
            Case PreviewStringId.ExportFormatEXCEL_Name
                ' These keys supply the names of the export formats. The text returned here is
                ' only a label, so changing it does not change the format that is written.
                Return res.GetString("xtpExp_EXCEL")
            ' The HTML, MHT and Image names read "xtpExp_" plus the format. PDF, RTF, Text, CSV
            ' and XLSX instead read "xtpExp" followed by the format and "_Name", so both naming
            ' forms exist side by side.
            Case PreviewStringId.ExportFormatHTML_Name
                Return res.GetString("xtpExp_HTML")
            Case PreviewStringId.ExportFormatMHT_Name
                Return res.GetString("xtpExp_MHT")
            Case PreviewStringId.ExportFormatPDF_Name
                Return res.GetString("xtpExpPDF_Name")
            Case PreviewStringId.ExportFormatRTF_Name
                Return res.GetString("xtpExpRTF_Name")
            Case PreviewStringId.ExportFormatText_Name
                Return res.GetString("xtpExpText_Name")
            Case PreviewStringId.ExportFormatCSV_Name
                Return res.GetString("xtpExpCSV_Name")
            Case PreviewStringId.ExportFormatImage_Name
                Return res.GetString("xtpExp_Image")
            Case PreviewStringId.ExportFormatEXCELOPENXML_Name
                Return res.GetString("xtpExpXLSX_Name")
            ' Each Menu_ id reads an "xtpMenu_" key, while the items inside the menus read
            ' "xtpBarBtnCaption_" or "xtpBarSubItem" keys.
            Case PreviewStringId.Menu_File
                Return res.GetString("xtpMenu_File")
            ' ExportTo reads "xtpBarSubItemCaption_" and SendTo reads "xtpBarSubItemHCaption_".
            ' The extra H makes them two separate key families.
            Case PreviewStringId.File_MenuItem_ExportTo
                Return res.GetString("xtpBarSubItemCaption_ExportTo")
            Case PreviewStringId.File_MenuItem_SendTo
                Return res.GetString("xtpBarSubItemHCaption_SendTo")
            Case PreviewStringId.File_MenuItem_Save
                Return res.GetString("xtpBarBtnCaption_Save")
            Case PreviewStringId.File_MenuItem_Print
                Return res.GetString("xtpBarBtnCaption_Print")
            ' The two print submenu entries read "xtpPrint_" keys, separate from the plain Print
            ' item above, which reads "xtpBarBtnCaption_Print".
            Case PreviewStringId.File_MenuItem_PrintSubMenu_Print
                Return res.GetString("xtpPrint_PrintFileMenuCaption")
            Case PreviewStringId.File_MenuItem_PrintSubMenu_PrintDirect
                Return res.GetString("xtpPrint_PrintDirectFileMenuCaption")
            ' PageSetup reads "xtpBarBtnCaption_Pagesetup" with a lower-case s. Because the lookup
            ' is case-sensitive, the entry must match that casing.
            Case PreviewStringId.File_MenuItem_PageSetup
                Return res.GetString("xtpBarBtnCaption_Pagesetup")
            Case PreviewStringId.File_MenuItem_Printer
                Return res.GetString("xtpBarBtnCaption_Printer")
            Case PreviewStringId.Menu_Zoom
                Return res.GetString("xtpMenu_Zoom")
            ' The zoom-out and zoom-in captions read "xtpBarBtnCaption_" keys, distinct from the
            ' hint keys used for the same actions earlier.
            Case PreviewStringId.Zoom_MenuItem_ZoomOut
                Return res.GetString("xtpBarBtnCaption_ZoomOut")
            Case PreviewStringId.Zoom_MenuItem_ZoomIn
                Return res.GetString("xtpBarBtnCaption_ZoomIn")
            Case PreviewStringId.Zoom_MenuItem_Zoom_10
                ' The numeric suffix of each zoom key matches the suffix of its enum member, for
                ' example Zoom_MenuItem_Zoom_200 reads "xtpMenuItemCaption_Zoom_200". The percent
                ' sign or any other wording must come from the translated value, because nothing
                ' is appended here.
                Return res.GetString("xtpMenuItemCaption_Zoom_10")
            Case PreviewStringId.Zoom_MenuItem_Zoom_25
                Return res.GetString("xtpMenuItemCaption_Zoom_25")
            Case PreviewStringId.Zoom_MenuItem_Zoom_50
                Return res.GetString("xtpMenuItemCaption_Zoom_50")
            Case PreviewStringId.Zoom_MenuItem_Zoom_75
                Return res.GetString("xtpMenuItemCaption_Zoom_75")
            Case PreviewStringId.Zoom_MenuItem_Zoom_100
                Return res.GetString("xtpMenuItemCaption_Zoom_100")
            Case PreviewStringId.Zoom_MenuItem_Zoom_200
                Return res.GetString("xtpMenuItemCaption_Zoom_200")
            Case PreviewStringId.Zoom_MenuItem_Zoom_500
                Return res.GetString("xtpMenuItemCaption_Zoom_500")
            ' The View menu items read "xtpBarBtnCaption_" keys whose wording differs from some
            ' ids. For example, BookView reads "ShowAsBook".
            Case PreviewStringId.Menu_View
                Return res.GetString("xtpMenu_View")
            Case PreviewStringId.View_MenuItem_Pages_Single
                Return res.GetString("xtpBarBtnCaption_SinglePage")
            Case PreviewStringId.View_MenuItem_Pages_Facing
                Return res.GetString("xtpBarBtnCaption_FacingPages")
            Case PreviewStringId.View_MenuItem_Pages_BookView
                Return res.GetString("xtpBarBtnCaption_ShowAsBook")
            Case PreviewStringId.View_MenuItem_Multiplepages
                Return res.GetString("xtpBarBtnCaption_MultiplePages")
            Case PreviewStringId.View_MenuItem_ShowDocumentMapAlwaysVisible
                Return res.GetString("xtpBarBtnCaption_ShowDocumentMapAlwaysVisible")
            Case PreviewStringId.View_MenuItem_ShowParametersAlwaysVisible
                Return res.GetString("xtpBarBtnCaption_ShowParametersAlwaysVisible")
            Case PreviewStringId.Menu_Background
                Return res.GetString("xtpMenu_Background")
            ' Color reads "xtpBarSubItemHCaption_Color", and the next two read
            ' "xtpBarBtnHCaption_" keys. The H form appears in both families here.
            Case PreviewStringId.Background_MenuItem_Color
                Return res.GetString("xtpBarSubItemHCaption_Color")
            Case PreviewStringId.Background_MenuItem_FillEffects
                Return res.GetString("xtpBarBtnHCaption_FillEffects")
            Case PreviewStringId.Background_MenuItem_Watermark
                Return res.GetString("xtpBarBtnHCaption_Watermark")
            ' The color gallery entries read "xtpColorGallery_" keys. The id
            ' Color_MenuItem_Standart_Colors reads "StandardColors", so searching by the id's
            ' spelling will not find the entry.
            Case PreviewStringId.Color_MenuItem_Automatic
                Return res.GetString("xtpColorGallery_Automatic")
            Case PreviewStringId.Color_MenuItem_MoreColors
                Return res.GetString("xtpColorGallery_MoreColors")
            Case PreviewStringId.Color_MenuItem_Custom
                Return res.GetString("xtpColorGallery_Custom")
            Case PreviewStringId.Color_MenuItem_No_Color
                Return res.GetString("xtpColorGallery_NoColor")
            Case PreviewStringId.Color_MenuItem_Recent_Colors
                Return res.GetString("xtpColorGallery_RecentColors")
            Case PreviewStringId.Color_MenuItem_Theme_Colors
                Return res.GetString("xtpColorGallery_ThemeColors")
            Case PreviewStringId.Color_MenuItem_Standart_Colors
                Return res.GetString("xtpColorGallery_StandardColors")
            ' The watermark menu choices Text, Picture and None each read a key under
            ' "xtpWatermark_Menu".
            Case PreviewStringId.Watermark_MenuItem_Text
                Return res.GetString("xtpWatermark_MenuText")
            Case PreviewStringId.Watermark_MenuItem_Picture
                Return res.GetString("xtpWatermark_MenuPicture")
            Case PreviewStringId.Watermark_MenuItem_None
                Return res.GetString("xtpWatermark_MenuNone")
            ' The Watermark_Label_ ids read "xtpWatermarkDesign_" keys, and the Watermark_Bar_ ids
            ' below read "xtpWatermarkBar_" keys with the same five endings. The two sets are
            ' separate, so translating one leaves the other unchanged.
            Case PreviewStringId.Watermark_Label_Text
                Return res.GetString("xtpWatermarkDesign_Text")
            Case PreviewStringId.Watermark_Label_FillEffects
                Return res.GetString("xtpWatermarkDesign_FillEffects")
            Case PreviewStringId.Watermark_Label_Font
                Return res.GetString("xtpWatermarkDesign_Font")
            Case PreviewStringId.Watermark_Label_Transparency
                Return res.GetString("xtpWatermarkDesign_Transparency")
            Case PreviewStringId.Watermark_Label_Rotation
                Return res.GetString("xtpWatermarkDesign_Rotation")
            ' The page interior tab shares the "xtpBackgroundDialogTab_" prefix with the four fill
            ' effect tabs further down.
            Case PreviewStringId.Watermark_Page_Interior_TabText
                Return res.GetString("xtpBackgroundDialogTab_PageInterior")
            ' The text-view labels and radio buttons read "xtpWatermarkTextView_" keys, which drop
            ' the Label_ and Radio_ parts of the ids.
            Case PreviewStringId.Watermark_TextView_Label_Font
                Return res.GetString("xtpWatermarkTextView_Font")
            Case PreviewStringId.Watermark_TextView_Label_Placement
                Return res.GetString("xtpWatermarkTextView_Placement")
            Case PreviewStringId.Watermark_TextView_Radio_Front
                Return res.GetString("xtpWatermarkTextView_Front")
            Case PreviewStringId.Watermark_TextView_Radio_Behind
                Return res.GetString("xtpWatermarkTextView_Behind")
            Case PreviewStringId.Watermark_Bar_Text
                Return res.GetString("xtpWatermarkBar_Text")
            Case PreviewStringId.Watermark_Bar_FillEffects
                Return res.GetString("xtpWatermarkBar_FillEffects")
            Case PreviewStringId.Watermark_Bar_Font
                Return res.GetString("xtpWatermarkBar_Font")
            Case PreviewStringId.Watermark_Bar_Transparency
                Return res.GetString("xtpWatermarkBar_Transparency")
            Case PreviewStringId.Watermark_Bar_Rotation
                Return res.GetString("xtpWatermarkBar_Rotation")
            ' The three tooltip headers for text, picture and color read keys under
            ' "xtpToolTip_BackgroundDialogHeader_".
            Case PreviewStringId.ToolTip_Background_Dialog_Header_ForText
                Return res.GetString("xtpToolTip_BackgroundDialogHeader_ForText")
            Case PreviewStringId.ToolTip_Background_Dialog_Header_ForPicture
                Return res.GetString("xtpToolTip_BackgroundDialogHeader_ForPicture")
            Case PreviewStringId.ToolTip_Background_Dialog_Header_ForColor
                Return res.GetString("xtpToolTip_BackgroundDialogHeader_ForColor")
            ' The four fill effect tabs read "xtpBackgroundDialogTab_" keys ending in the tab
            ' name.
            Case PreviewStringId.FillEffects_Page_Gradient_TabText
                Return res.GetString("xtpBackgroundDialogTab_Gradient")
            Case PreviewStringId.FillEffects_Page_Texture_TabText
                Return res.GetString("xtpBackgroundDialogTab_Texture")
            Case PreviewStringId.FillEffects_Page_Picture_TabText
                Return res.GetString("xtpBackgroundDialogTab_Picture")
            Case PreviewStringId.FillEffects_Page_Solid_TabText
                Return res.GetString("xtpBackgroundDialogTab_Solid")
            ' The text and picture watermark dialogs read caption keys ending in "CaptionText" and
            ' "CaptionPicture".
            Case PreviewStringId.WatermarkDialog_Text_CaptionText
                Return res.GetString("xtpWatermarkDesignDialog_CaptionText")
            Case PreviewStringId.WatermarkDialog_Picture_CaptionText
                Return res.GetString("xtpWatermarkDesignDialog_CaptionPicture")
            ' Editing fields and find each have a menu key under "xtpMenu_" and item keys under
            ' "xtpBarBtnCaption_".
            Case PreviewStringId.Menu_EditingFields
                Return res.GetString("xtpMenu_EditingFields")
            Case PreviewStringId.EditingFields_MenuItem_EditingFields
                Return res.GetString("xtpBarBtnCaption_EditingFields")
            Case PreviewStringId.Menu_Find
                Return res.GetString("xtpMenu_Find")
            Case PreviewStringId.Find_MenuItem_Find
                Return res.GetString("xtpBarBtnCaption_Find")
            Case PreviewStringId.Find_MenuItem_FindNext
                Return res.GetString("xtpBarBtnCaption_FindNext")
            ' The four Exception_ ids read keys named "xtp" plus the id name. Only the message
            ' text comes from here.
            Case PreviewStringId.Exception_CannotLoadDocument
                Return res.GetString("xtpException_CannotLoadDocument")
            Case PreviewStringId.Exception_CannotLoadPage
                Return res.GetString("xtpException_CannotLoadPage")
            Case PreviewStringId.Exception_CannotLoadDocumentMap
                Return res.GetString("xtpException_CannotLoadDocumentMap")
            Case PreviewStringId.Exception_CannotLoadDocumentParameters
                Return res.GetString("xtpException_CannotLoadDocumentParameters")
            ' UnavailableParameterValue reads a key under "xtpDrillDown_", apart from the
            ' "xtpParameters_" keys around it.
            Case PreviewStringId.UnavailableParameterValue
                Return res.GetString("xtpDrillDown_UnavailableValue")
            ' The unnumbered cascading-empty text reads a key ending in "_Text" with no digit.
            Case PreviewStringId.Parameters_CascadingEmptyEditorText
                Return res.GetString("xtpParameters_CascadingEmptyEditor_Text")
            Case PreviewStringId.Parameters_CascadingEmptyEditorText0
                ' The unnumbered id and the ids numbered 0 to 6 each read their own key. Eight
                ' separate entries must exist for all of them to show text.
                Return res.GetString("xtpParameters_CascadingEmptyEditor_Text0")
            Case PreviewStringId.Parameters_CascadingEmptyEditorText1
                Return res.GetString("xtpParameters_CascadingEmptyEditor_Text1")
            Case PreviewStringId.Parameters_CascadingEmptyEditorText2
                Return res.GetString("xtpParameters_CascadingEmptyEditor_Text2")
            Case PreviewStringId.Parameters_CascadingEmptyEditorText3
                Return res.GetString("xtpParameters_CascadingEmptyEditor_Text3")
            Case PreviewStringId.Parameters_CascadingEmptyEditorText4
                Return res.GetString("xtpParameters_CascadingEmptyEditor_Text4")
            Case PreviewStringId.Parameters_CascadingEmptyEditorText5
                Return res.GetString("xtpParameters_CascadingEmptyEditor_Text5")
            Case PreviewStringId.Parameters_CascadingEmptyEditorText6
                Return res.GetString("xtpParameters_CascadingEmptyEditor_Text6")
            ' Select all, deselect all and the custom value item read "xtpParameters_" keys named
            ' after their ids.
            Case PreviewStringId.Parameters_SelectAll
                Return res.GetString("xtpParameters_SelectAll")
            Case PreviewStringId.Parameters_DeselectAll
                Return res.GetString("xtpParameters_DeselectAll")
            Case PreviewStringId.Parameters_CustomValueItem
                Return res.GetString("xtpParameters_CustomValueItem")
            ' ImageCaption_AsIs reads "xtpImage_PaperSize", a key that does not repeat the id
            ' wording. The other ImageCaption_ ids read "xtpImage_" plus their own ending.
            Case PreviewStringId.ImageCaption_AsIs
                Return res.GetString("xtpImage_PaperSize")
            Case PreviewStringId.ImageCaption_Clip
                Return res.GetString("xtpImage_Clip")
            Case PreviewStringId.ImageCaption_Stretch
                Return res.GetString("xtpImage_Stretch")
            Case PreviewStringId.ImageCaption_Zoom
                Return res.GetString("xtpImage_Zoom")
            ' The nine alignment captions, TopLeft through BottomRight, each read their own
            ' "xtpImage_" key, and none is derived from another.
            Case PreviewStringId.ImageCaption_TopLeft
                Return res.GetString("xtpImage_TopLeft")
            Case PreviewStringId.ImageCaption_TopCenter
                Return res.GetString("xtpImage_TopCenter")
            Case PreviewStringId.ImageCaption_TopRight
                Return res.GetString("xtpImage_TopRight")
            Case PreviewStringId.ImageCaption_MiddleLeft
                Return res.GetString("xtpImage_MiddleLeft")
            Case PreviewStringId.ImageCaption_MiddleCenter
                Return res.GetString("xtpImage_MiddleCenter")
            Case PreviewStringId.ImageCaption_MiddleRight
                Return res.GetString("xtpImage_MiddleRight")
            Case PreviewStringId.ImageCaption_BottomLeft
                Return res.GetString("xtpImage_BottomLeft")
            Case PreviewStringId.ImageCaption_BottomCenter
                Return res.GetString("xtpImage_BottomCenter")
            Case PreviewStringId.ImageCaption_BottomRight
                Return res.GetString("xtpImage_BottomRight")
            ' None and Tile complete the image captions and read keys in the same pattern.
            Case PreviewStringId.ImageCaption_None
                Return res.GetString("xtpImage_None")
            Case PreviewStringId.ImageCaption_Tile
                Return res.GetString("xtpImage_Tile")
            ' The designer's previous and next picture buttons read "xtpImageDesignerButtonText_"
            ' keys.
            Case PreviewStringId.ImageDesignerButton_PreviousPictureText
                Return res.GetString("xtpImageDesignerButtonText_PreviousPicture")
            Case PreviewStringId.ImageDesignerButton_NextPictureText
                Return res.GetString("xtpImageDesignerButtonText_NextPicture")
            Case PreviewStringId.Error_PasswordIsEmpty
                ' The same lookup serves error messages as well as captions. A missing key here
                ' leaves the user with a blank error text.
                Return res.GetString("xtpErrorPasswordIsEmpty")
            ' The two password errors read separate keys with no underscore after "xtpError".
            Case PreviewStringId.Error_PasswordIsWrong
                Return res.GetString("xtpErrorPasswordIsWrong")
            ' The open and save dialog captions read "xtpFileDlg_" keys ending in OpenCaption and
            ' SaveCaption.
            Case PreviewStringId.OpenFileDlg_CaptionText
                Return res.GetString("xtpFileDlg_OpenCaption")
            Case PreviewStringId.SaveFileDlg_CaptionText
                Return res.GetString("xtpFileDlg_SaveCaption")
            Case PreviewStringId.NotCachedPageMessage
                Return res.GetString("xtpMsgNotCachedPage")
            ' The date interval words Last, Next, This and All read "xtpCalendar_" keys. Last here
            ' is a different key from the last-page button keys above.
            Case PreviewStringId.Param_DateTimeIntervals_Last
                Return res.GetString("xtpCalendar_Last")
            Case PreviewStringId.Param_DateTimeIntervals_Next
                Return res.GetString("xtpCalendar_Next")
            Case PreviewStringId.Param_DateTimeIntervals_This
                Return res.GetString("xtpCalendar_This")
            Case PreviewStringId.Param_DateTimeIntervals_All
                Return res.GetString("xtpCalendar_All")
            ' Showing and hiding the parameters panel read "xtpOptions_Parameters" and the same
            ' key with "_Hide" added, so the show text has no suffix.
            Case PreviewStringId.Control_Show_Param_Panel
                Return res.GetString("xtpOptions_Parameters")
            Case PreviewStringId.Control_Hide_Param_Panel
                Return res.GetString("xtpOptions_Parameters_Hide")
            ' The page setup column label reads "xtpPageSetup_Column".
            Case PreviewStringId.PageSetupForm_Column
                Return res.GetString("xtpPageSetup_Column")
            ' The two border ids are the last Cases. An id listed after them must still come
            ' before End Select to be looked up; otherwise it gets the base text below.
            Case PreviewStringId.Borders_Box
                Return res.GetString("xtpBorders_Box")
            Case PreviewStringId.Borders_Grid
                Return res.GetString("xtpBorders_Grid")
        End Select
        ' Reached only for ids that no Case lists. These get the base class text. A listed id
        ' whose key is absent returns Nothing from GetString instead.
        Return MyBase.GetLocalizedString(id)
    End Function
End Class
