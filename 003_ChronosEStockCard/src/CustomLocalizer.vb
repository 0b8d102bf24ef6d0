' Supplies translated captions for DevExpress grid and bar controls by overriding each localizer's
' string lookup. For every string id the control asks for, GetLocalizedString picks a resource
' key, reads that entry from a resource set compiled into the application's assembly, and returns
' it. Both the resource set's base name and every key are read from My.Resources properties, so
' the lookup has two steps: the project resources name what to read, and the named set supplies
' the text. Neither class keeps state between calls. Any id without its own Case comes back as an
' empty string, not the library's default wording.
Imports System.Text
Imports System.Resources
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraBars.Localization


''' <summary>
''' Replaces GridLocalizer text for the grid control. Only the GridStringId values listed in
''' GetLocalizedString get a caption; every other id produces an empty string. A new grid id
''' therefore needs its own Case and a matching resource entry before it shows any text.
''' </summary>
Public Class XtraGridLocalizer
    Inherits GridLocalizer
    ''' <summary>
    ''' Adds no setup of its own. All behaviour sits in the GetLocalizedString override, which the
    ''' grid framework calls once per string id it needs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Maps one GridStringId to a resource key and returns the text stored under that key.
    ''' ResourceManager.GetString(name) uses the current UI culture, falls back to the neutral
    ''' resources when that culture lacks the entry, and returns Nothing when the key exists in none
    ''' of them. A caption can therefore be Nothing as well as empty.
    ''' </summary>
    Public Overrides Function GetLocalizedString(ByVal id As GridStringId) As String
        ' The base name is taken from the My.Resources.res_gridcontrol string, not written inline.
        ' The manifest is searched in the assembly of the runtime type, so a subclass declared in
        ' another assembly would look there instead. A fresh manager is built on every call and
        ' nothing is kept in fields.
        Dim res As ResourceManager = New ResourceManager(My.Resources.res_gridcontrol, Me.GetType().Assembly)
        ' Each Case passes a key name that is itself a My.Resources string. For
        ' EditFormOKButtonText, the value of res_gridcontrol_editform_ok_text is the name looked
        ' up in the res_gridcontrol set. Editing that project string changes which entry is read,
        ' not the caption itself. VB runs only the first matching Case, so an id listed twice
        ' would never reach its later Case.
        Select Case id
            ' These edit-form button keys are separate from the print designer's OK and Cancel
            ' keys further down, so the two dialogs can word their buttons differently.
            Case GridStringId.EditFormOKButtonText
                Return res.GetString(My.Resources.res_gridcontrol_editform_ok_text)

            Case GridStringId.EditFormCancelButtonText
                Return res.GetString(My.Resources.res_gridcontrol_editform_cancel_text)

            ' The customization form's title and its description (CustomizationFormDescription)
            ' read two different keys in the same set.
            Case GridStringId.CustomizationFormText
                Return res.GetString(My.Resources.res_gridcontrol_customization_form_text)

            ' The edit form's column customization caption has its own key, distinct from the
            ' column header menu's customization entries read later.
            Case GridStringId.EditFormColumnCustomization
                Return res.GetString(My.Resources.res_gridcontrol_editform_customization_text)

            ' Find-panel captions start here. Each button, option and prompt of the find panel
            ' reads its own key, so translating one leaves the others untouched.
            Case GridStringId.FindControlClearButton
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_clear_button_text)
            Case GridStringId.FindControlClearAllButton
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_clear_all_button_text)
            Case GridStringId.FindControlFindButton
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_find_button_text)
            Case GridStringId.FindControlFindMode
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_find_mode_text)
            Case GridStringId.FindControlFindPrevButton
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_find_previous_button_text)
            Case GridStringId.FindControlHighlightAllOption
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_highlight_all_option_text)
            Case GridStringId.FindControlMatchCaseOption
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_match_case_option_text)
            ' FindNowButton reads the find_next key and FindPrevButton reads find_previous, so the
            ' forward and backward buttons take their text from one next/previous pair of entries.
            Case GridStringId.FindControlFindNowButton
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_find_next_button_text)
            ' The clear-find-filter and find-filter texts use two separate keys, even though both
            ' relate to the find filter.
            Case GridStringId.FindControlClearFindFilterText
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_clear_find_filter_text)
            Case GridStringId.FindControlFindFilterText
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_find_filter_text)
            ' The null prompt is the text shown inside an empty find box. A missing entry here
            ' yields Nothing, so the box shows no hint.
            Case GridStringId.FindControlFindNullPromptText
                Return res.GetString(My.Resources.res_gridcontrol_findcontrol_find_null_prompt)
            ' GridGroupPanelText reads grid_group_panel while ColumnViewGroupPanelText reads
            ' view_group_panel. These are two independent entries, so both must be translated to
            ' keep the group panel consistent across view types.
            Case GridStringId.GridGroupPanelText
                Return res.GetString(My.Resources.res_gridcontrol_grid_group_panel_text)


            ' First run of print designer captions. More print designer ids follow further down.
            ' Their order in the Select does not change any result, because each Case tests a
            ' single id value.
            Case GridStringId.PrintDesignerDescription
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_description)
            Case GridStringId.PrintDesignerFieldChooserText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_field_chooser_text)
            Case GridStringId.PrintDesignerFrameCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_frame_caption)
            Case GridStringId.PrintDesignerFrameText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_frame_text)
            Case GridStringId.PrintDesignerPreviewText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_preview_text)
            Case GridStringId.PrintDesignerReportTitle
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_report_title)


            ' Paired with CustomizationFormText above. The form's descriptive text lives under its
            ' own key.
            Case GridStringId.CustomizationFormDescription
                Return res.GetString(My.Resources.res_gridcontrol_customization_form_description)


            ' Card-view captions: the group row caption, new-card text and the quick customization
            ' button in its collapsed and expanded states each read separate keys.
            Case GridStringId.CardViewGroupRowCaption
                Return res.GetString(My.Resources.res_gridcontrol_card_view_group_row_caption)

            Case GridStringId.ColumnViewGroupPanelText
                Return res.GetString(My.Resources.res_gridcontrol_view_group_panel_text)
            Case GridStringId.CardViewNewCard
                Return res.GetString(My.Resources.res_gridcontrol_card_view_new_card_text)
            Case GridStringId.CardViewQuickCustomizationButton
                Return res.GetString(My.Resources.res_gridcontrol_card_view_quick_customization_button)
            Case GridStringId.CardViewQuickCustomizationButtonExpanded
                Return res.GetString(My.Resources.res_gridcontrol_card_view_quick_customization_button_expanded)
            ' File error messages for missing and oversized files share the res_gridcontrol set.
            ' The locked-file message near the end of the Select reads a key named outside the
            ' res_gridcontrol_ pattern but still comes from the same set.
            Case GridStringId.FileIsNotFoundErrorText
                Return res.GetString(My.Resources.res_gridcontrol_file_is_not_found_error_text)
            Case GridStringId.FileIsTooLargeErrorText
                Return res.GetString(My.Resources.res_gridcontrol_file_is_too_large_error_text)
            ' DataControllerFilterSubstringBetween reads the plain filter_condition_between key.
            ' Every filter condition word below follows the filter_condition_ naming, except the
            ' auto filter row.
            Case GridStringId.DataControllerFilterSubstringBetween
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_between)
            Case GridStringId.DataControllerFilterAny
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_any)
            Case GridStringId.DataControllerFilterNone
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_none)
            Case GridStringId.DataControllerFilterNotBetween
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_not_between)
            Case GridStringId.DataControllerFilterNotContains
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_not_contains)
            Case GridStringId.DataControllerFilterEndsWith
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_ends_with)
            Case GridStringId.DataControllerFilterEquals
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_equals)
            Case GridStringId.DataControllerFilterLike
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_like)
            ' NotLike reads the does_not_like key and NotEquals reads does_not_equal. Key names do
            ' not mirror the enum names word for word, so match them by these lines, not by
            ' guessing.
            Case GridStringId.DataControllerFilterNotLike
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_does_not_like)
            Case GridStringId.DataControllerFilterNotEquals
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_does_not_equal)
            ' DataControllerFilterRow takes its text from the auto_filter_row key, not from a
            ' filter_condition_ entry.
            Case GridStringId.DataControllerFilterRow
                Return res.GetString(My.Resources.res_gridcontrol_auto_filter_row_text)
            ' StartsWith maps to begins_with, and the IsBlank and IsNotBlank ids map to blank and
            ' non_blank.
            Case GridStringId.DataControllerFilterStartsWith
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_begins_with)
            Case GridStringId.DataControllerFilterIsBlank
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_blank)
            Case GridStringId.DataControllerFilterIsNotBlank
                Return res.GetString(My.Resources.res_gridcontrol_filter_condition_non_blank)
            ' Column header context menu entries start here. The sort commands are spread through
            ' the Select: ascending here, descending and the More/Less pair further down.
            Case GridStringId.MenuColumnClearFilter
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_clear_filter_text)
            Case GridStringId.MenuColumnColumnCustomization
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_column_customization_text)
            Case GridStringId.MenuColumnColumnCustomizationText
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_column_customization_form_text)
            Case GridStringId.MenuColumnBestFit
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_best_fit_text)
            Case GridStringId.MenuColumnBestFitAllColumns
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_best_fit_all_columns_text)
            Case GridStringId.MenuColumnFilter
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_filter_text)
            Case GridStringId.MenuColumnSelectColumn
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_select_column_text)
            Case GridStringId.MenuColumnSortAscending
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_sort_ascending_text)
            ' Footer summary menu. Each plain summary (average, count, max, min, none, sum) has
            ' one key, and the Group variants below use separate _group_ keys, so group footers
            ' can be worded differently from the total footer.
            Case GridStringId.MenuFooterAverage
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_average_text)
            Case GridStringId.MenuFooterCount
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_count_text)
            Case GridStringId.MenuFooterMax
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_max_text)
            Case GridStringId.MenuFooterMin
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_min_text)
            Case GridStringId.MenuFooterNone
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_none_text)
            Case GridStringId.MenuFooterSum
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_sum_text)
            Case GridStringId.MenuFooterCountGroup
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_count_group_text)
            Case GridStringId.MenuFooterMaxGroup
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_max_group_text)
            Case GridStringId.MenuFooterAverageGroup
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_average_group_text)
            Case GridStringId.MenuFooterMinGroup
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_min_group_text)
            Case GridStringId.MenuFooterSumGroup
                Return res.GetString(My.Resources.res_gridcontrol_menufooter_sum_group_text)
            ' Grouping, find-filter, group-box and remove-column menu items continue the column
            ' menu with their own menucolumn_ keys.
            Case GridStringId.MenuColumnGroup
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_group_text)
            Case GridStringId.MenuColumnFindFilter
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_find_filter_text)
            Case GridStringId.MenuColumnSortDescending
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_sort_descending_text)
            Case GridStringId.MenuColumnGroupBox
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_group_box_text)
            Case GridStringId.MenuColumnRemoveColumn
                Return res.GetString(My.Resources.res_gridcontrol_menucolumn_remove_column_text)
            ' The key for the group panel's column box repeats "text" in its name
            ' (column_box_text_text). It has to be used exactly as spelled in the project
            ' resources.
            Case GridStringId.MenuGroupPanelColumnBoxText
                Return res.GetString(My.Resources.res_gridcontrol_menugroup_panel_column_box_text_text)
            ' Entries of the column filter dropdown: all, blanks, custom and non-blanks each read
            ' one key.
            Case GridStringId.PopupFilterAll
                Return res.GetString(My.Resources.res_gridcontrol_popup_filter_all_text)
            Case GridStringId.PopupFilterBlanks
                Return res.GetString(My.Resources.res_gridcontrol_popup_filter_blanks_text)
            Case GridStringId.PopupFilterCustom
                Return res.GetString(My.Resources.res_gridcontrol_popup_filter_custom_text)
            Case GridStringId.PopupFilterNonBlanks
                Return res.GetString(My.Resources.res_gridcontrol_popup_filter_non_blanks_text)
            ' Second run of print designer captions, covering buttons, field boxes, value captions
            ' and the export frame.
            Case GridStringId.PrintDesignerApplyButtonText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_apply_button_text)
            Case GridStringId.PrintDesignerAvailableFieldsText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_available_fields_text)
            Case GridStringId.PrintDesignerBottomValueCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_bottom_value_caption)
            Case GridStringId.PrintDesignerColumnFieldsBoxText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_column_fields_box_text)
            ' Export entries for PDF, RTF, HTML, MHT and text all use keys under export_frame_,
            ' though they sit at different places in the Select.
            Case GridStringId.PrintDesignerExportToPdf
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_export_frame_export_to_pdf)
            Case GridStringId.PrintDesignerFooterContentCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_footer_content_caption)
            ' Footer totals and footer type texts: page total, report total and the current-page,
            ' group and report combinations each have their own key.
            Case GridStringId.PrintDesignerFooterPageTotalText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_footer_page_total_text)
            Case GridStringId.PrintDesignerFooterReportTotalText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_footer_report_total_text)
            Case GridStringId.PrintDesignerFooterTypeTextCurrentPage
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_footer_type_text_current_page)
            Case GridStringId.PrintDesignerFooterTypeTextCurrentPageReportTotal
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_footer_type_text_current_page_report_total)
            Case GridStringId.PrintDesignerFooterTypeTextGroupCurrentReport
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_footer_type_text_group_current_report)
            Case GridStringId.PrintDesignerFooterTypeTextGroupReportTotal
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_footer_type_text_group_report_total)
            Case GridStringId.PrintDesignerGroupBottomFooterText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_group_bottom_footer_text)
            Case GridStringId.PrintDesignerGroupFieldsBoxText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_group_fields_box_text)
            Case GridStringId.PrintDesignerGroupFooterTopText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_group_footer_top_text)
            ' Group level, no-group and top-value captions for the print designer's group
            ' settings.
            Case GridStringId.PrintDesignerGroupLevelCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_group_level_caption)
            Case GridStringId.PrintDesignerGroupNoGroup
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_group_no_group)
            Case GridStringId.PrintDesignerGroupTopValueCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_group_top_value_caption)
            Case GridStringId.PrintDesignerLeftValueCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_left_value_caption)
            Case GridStringId.PrintDesignerOptionsButtonText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_options_button_text)
            Case GridStringId.PrintDesignerOptionsCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_options_caption)
            ' Paper page captions: bins, copies, duplex, margins, organization, orientation, size,
            ' source, printer and type each read a separate paper_ key.
            Case GridStringId.PrintDesignerPaperBinsPageText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_bins_page_text)
            Case GridStringId.PrintDesignerPaperCopiesGroupText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_copies_group_text)
            Case GridStringId.PrintDesignerPaperCopiesText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_copies_text)
            Case GridStringId.PrintDesignerPaperDuplex
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_duplex)
            Case GridStringId.PrintDesignerPaperLeftMarginText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_left_margin_text)
            Case GridStringId.PrintDesignerPaperOrganizationText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_organization_text)
            Case GridStringId.PrintDesignerPaperOrientationText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_orientation_text)
            Case GridStringId.PrintDesignerPaperOtherPageText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_other_page_text)
            Case GridStringId.PrintDesignerPaperPageGroupText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_page_group_text)
            Case GridStringId.PrintDesignerPaperPageText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_page_text)
            Case GridStringId.PrintDesignerPaperPaperSourceText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_paper_source_text)
            Case GridStringId.PrintDesignerPaperPrinterText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_printer_text)
            Case GridStringId.PrintDesignerPaperRightMarginText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_right_margin_text)
            Case GridStringId.PrintDesignerPaperSizeText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_size_text)
            Case GridStringId.PrintDesignerPaperText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_text)
            Case GridStringId.PrintDesignerPaperTypeText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_type_text)
            ' Page indicator text for the designer preview, separate from the preview text and
            ' preview group captions.
            Case GridStringId.PrintDesignerPreviewPageIndicatorText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_preview_page_indicator_text)
            Case GridStringId.PrintDesignerPrintStyleFooterText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_print_style_footer_text)
            Case GridStringId.PrintDesignerRightValueCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_right_value_caption)
            Case GridStringId.PrintDesignerRowFieldsBoxText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_row_fields_box_text)
            Case GridStringId.PrintDesignerTopValueCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_top_value_caption)
            ' Ribbon print commands: page setup, preview-and-print, print and preview. The group
            ' caption that holds them reads the ribbon_items_group key a few Cases below.
            Case GridStringId.RibbonItemPageSetupText
                Return res.GetString(My.Resources.res_gridcontrol_ribbon_item_page_setup_text)
            Case GridStringId.RibbonItemPrintPreviewAndPrintText
                Return res.GetString(My.Resources.res_gridcontrol_ribbon_item_print_preview_and_print_text)
            Case GridStringId.RibbonItemPrintText
                Return res.GetString(My.Resources.res_gridcontrol_ribbon_item_print_text)
            Case GridStringId.RibbonItemPrintPreviewText
                Return res.GetString(My.Resources.res_gridcontrol_ribbon_item_print_preview_text)
            ' Print designer OK and Cancel read keys apart from the edit-form buttons at the top
            ' of the Select.
            Case GridStringId.PrintDesignerOK
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_ok_button_text)
            Case GridStringId.PrintDesignerCancel
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_cancel_button_text)
            ' The blank lines before the Return do not change flow. That Return still belongs to
            ' this Case.
            Case GridStringId.PrintDesignerColumnHeaderCaption


                Return res.GetString(My.Resources.res_gridcontrol_print_designer_column_header_caption)
            Case GridStringId.PrintDesignerRowHeaderCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_row_header_caption)
            Case GridStringId.PrintDesignerReportHeaderText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_report_header_text)
            ' The paper preview group and the general preview group are two captions with two
            ' keys.
            Case GridStringId.PrintDesignerPaperPreviewGroup
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_paper_preview_group_text)
            Case GridStringId.PrintDesignerPreviewGroup
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_preview_group_text)
            Case GridStringId.PrintDesignerExportToRtf
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_export_frame_export_to_rtf)
            Case GridStringId.RibbonItemGroupCaption
                Return res.GetString(My.Resources.res_gridcontrol_ribbon_items_group_text)
            Case GridStringId.PrintDesignerExportToHtml
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_export_frame_export_to_html)
            Case GridStringId.PrintDesignerExportToMht
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_export_frame_export_to_mht)
            Case GridStringId.PrintDesignerExportToText
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_export_frame_export_to_text)
            ' Open and save report commands of the print designer.
            Case GridStringId.PrintDesignerOpenReport
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_open_report)
            Case GridStringId.PrintDesignerSaveReport
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_save_report)
            ' The key name carries the upper-case ETS part as it stands, and the lookup has to
            ' match it exactly.
            Case GridStringId.PrintDesignerETSCaption
                Return res.GetString(My.Resources.res_gridcontrol_print_designer_ETS_text)
            ' From here the My.Resources names start with "Res_". VB resolves those property names
            ' regardless of letter case. The string each one returns is matched by ResourceManager
            ' case-sensitively unless IgnoreCase is set on the manager, and this code never sets
            ' it.
            Case GridStringId.MenuColumnSortMore
                Return res.GetString(My.Resources.Res_gridcontrol_menucolumn_More)
            Case GridStringId.MenuColumnSortLess
                Return res.GetString(My.Resources.Res_gridcontrol_menucolumn_Less)
            ' PrintDesignerHeaderText reads its own key, apart from PrintDesignerReportHeaderText
            ' above.
            Case GridStringId.PrintDesignerHeaderText
                Return res.GetString(My.Resources.Res_gridcontrol_PrintDesignerHeaderText)
            ' The printing-system exception message is looked up like any caption. If the key is
            ' missing, GetString gives Nothing instead of raising an error.
            Case GridStringId.PrintDesignerPrintingSystemUnknownException
                Return res.GetString(My.Resources.Res_gridcontrol_PrintDesignerPrintingSystemUnknownException)
            ' Print style adjust options: shrink, X-shrink, Y and Y-shrink each map to one key
            ' named after the enum member.
            Case GridStringId.PrintDesignerPrintStyleAdjustShrink
                Return res.GetString(My.Resources.Res_gridcontrol_PrintDesignerPrintStyleAdjustShrink)
            Case GridStringId.PrintDesignerPrintStyleAdjustXShrink
                Return res.GetString(My.Resources.Res_gridcontrol_PrintDesignerPrintStyleAdjustXShrink)
            Case GridStringId.PrintDesignerPrintStyleAdjustY
                Return res.GetString(My.Resources.Res_gridcontrol_PrintDesignerPrintStyleAdjustY)
            Case GridStringId.PrintDesignerPrintStyleAdjustYShrink
                Return res.GetString(My.Resources.Res_gridcontrol_PrintDesignerPrintStyleAdjustYShrink)

            ' Horizontal and vertical scale captions of the print style settings.
            Case GridStringId.PrintDesignerPrintStyleHorizontalScale
                Return res.GetString(My.Resources.Res_gridcontrol_PrintDesignerPrintStyleHorizontalScale)
            Case GridStringId.PrintDesignerPrintStyleVerticalScale
                Return res.GetString(My.Resources.Res_gridcontrol_PrintDesignerPrintStyleVerticalScale)

            ' This key carries no res_gridcontrol_ prefix but is read from the same grid resource
            ' set, so the entry must exist there under that name.
            Case GridStringId.FileIsLockedErrorText
                Return res.GetString(My.Resources.Res_File_is_locked_error_text)


            ' Every GridStringId not listed above lands here and yields an empty string. The base
            ' class wording is never consulted, so such captions appear blank.
            Case Else
                Return String.Empty
        End Select
    End Function

End Class

''' <summary>
''' Replaces BarLocalizer text for bar, ribbon and customization UI, following the same scheme as
''' the grid localizer but reading a separate resource set.
''' </summary>
Public Class XtraBarsLocalizer
    Inherits BarLocalizer

    ''' <summary>
    ''' Calls the base constructor only. Text comes solely from the GetLocalizedString override.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Maps one BarString id to a key and returns the entry for the current UI culture, with the
    ''' same neutral-culture fallback and Nothing-on-missing behaviour as the grid lookup. Ids
    ''' without a Case give an empty string.
    ''' </summary>
    Public Overrides Function GetLocalizedString(ByVal id As DevExpress.XtraBars.Localization.BarString) As String
        ' The base name comes from My.Resources.res_barcontrol, so bar captions live in a resource
        ' set of their own, apart from the grid's. A new manager is created on every call.
        Dim res As ResourceManager = New ResourceManager(My.Resources.res_barcontrol, Me.GetType().Assembly)
        ' The fully qualified BarString names are the same enum values the imported namespace
        ' would give. The long form does not change matching.
        Select Case id
            ' Reset-related texts for bar edit items: the accessible name and the not-reset
            ' message read two keys.
            Case DevExpress.XtraBars.Localization.BarString.BarEditItemAccessibleNameReset
                Return res.GetString(My.Resources.res_barcontrol_BarEditItemAccessibleNameReset)
            Case DevExpress.XtraBars.Localization.BarString.BarEditItemNotReset
                Return res.GetString(My.Resources.res_barcontrol_BarEditItemNotReset)
            Case DevExpress.XtraBars.Localization.BarString.BarNotSelected
                Return res.GetString(My.Resources.res_barcontrol_BarNotSelected)
            Case DevExpress.XtraBars.Localization.BarString.ConvertTo
                Return res.GetString(My.Resources.res_barcontrol_ConvertTo)
            ' Several bar keys contain a doubled underscore after res_barcontrol. VB treats each
            ' underscore as part of the identifier, so these must match the My.Resources names
            ' exactly.
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormClose
                Return res.GetString(My.Resources.res_barcontrol__CustomizationFormClose)
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormRenameItemCaption
                Return res.GetString(My.Resources.res_barcontrol__CustomizationFormRenameItemCaption)
            ' Customization form texts run from here through the item caption and new-name keys,
            ' mixing single- and double-underscore key names.
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormResetContent
                Return res.GetString(My.Resources.res_barcontrol_CustomizationFormResetContent)
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormDescription
                Return res.GetString(My.Resources.res_barcontrol_CustomizationFormDescription)

            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormName
                Return res.GetString(My.Resources.res_barcontrol_CustomizationFormName)
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormToolBars
                Return res.GetString(My.Resources.res_barcontrol__CustomizationFormToolBars)
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormCommands
                Return res.GetString(My.Resources.res_barcontrol__CustomizationFormCommands)
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormColor
                Return res.GetString(My.Resources.res_barcontrol__CustomizationFormColor)
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormDefault
                Return res.GetString(My.Resources.res_barcontrol_CustomizationFormDefault)


            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormInstructions
                Return res.GetString(My.Resources.res_barcontrol__CustomizationFormInstructions)
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormItemCaption
                Return res.GetString(My.Resources.res_barcontrol__CustomizationFormItemCaption)
            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormNewName
                Return res.GetString(My.Resources.res_barcontrol_CustomizationFormNewName)
            ' The item name prefix reads its own key. An empty or missing entry gives an empty or
            ' Nothing prefix.
            Case DevExpress.XtraBars.Localization.BarString.BarNameItemNamePrefix
                Return res.GetString(My.Resources.res_barcontrol_BarNameItemNamePrefix)


            Case DevExpress.XtraBars.Localization.BarString.BarDoubleClickDragDrop
                Return res.GetString(My.Resources.res_barcontrol_BarDoubleClickDragDrop)

            ' Bar selector caption and its show options (categories, options, places, recent) read
            ' one key each.
            Case DevExpress.XtraBars.Localization.BarString.BarSelectorCaption
                Return res.GetString(My.Resources.res_barcontrol__BarSelectorCaption)
            Case DevExpress.XtraBars.Localization.BarString.BarSelectorShowCategories
                Return res.GetString(My.Resources.res_barcontrol__BarSelectorShowCategories)
            Case DevExpress.XtraBars.Localization.BarString.BarSelectorShowOptions
                Return res.GetString(My.Resources.res_barcontrol__BarSelectorShowOptions)
            Case DevExpress.XtraBars.Localization.BarString.BarSelectorShowPlaces
                Return res.GetString(My.Resources.res_barcontrol__BarSelectorShowPlaces)
            Case DevExpress.XtraBars.Localization.BarString.BarSelectorShowRecent
                Return res.GetString(My.Resources.res_barcontrol__BarSelectorShowRecent)
            ' Header caption of the gallery dropdown.
            Case DevExpress.XtraBars.Localization.BarString.GalleryDropDownHeaderCaption
                Return res.GetString(My.Resources.res_barcontrol_GalleryDropDownHeaderCaption)
            Case DevExpress.XtraBars.Localization.BarString.NewToolBarsCaption
                Return res.GetString(My.Resources.res_barcontrol__NewToolBarsCaption)

            ' The OK and Cancel captions for bar forms come from the bar set, independent of the
            ' grid's edit-form and print designer buttons.
            Case DevExpress.XtraBars.Localization.BarString.FormCancel
                Return res.GetString(My.Resources.res_barcontrol__FormCancel)
            Case DevExpress.XtraBars.Localization.BarString.FormOK
                Return res.GetString(My.Resources.res_barcontrol__FormOK)


            ' Accessible names for the five bar positions (bottom, floating, left, right, top).
            ' Each docking position has its own key, so all five need entries.
            Case DevExpress.XtraBars.Localization.BarString.BarAccessibleNameBottom
                Return res.GetString(My.Resources.res_barcontrol_BarAccessibleNameBottom)
            Case DevExpress.XtraBars.Localization.BarString.BarAccessibleNameFloating
                Return res.GetString(My.Resources.res_barcontrol_BarAccessibleNameFloating)
            Case DevExpress.XtraBars.Localization.BarString.BarAccessibleNameLeft
                Return res.GetString(My.Resources.res_barcontrol_BarAccessibleNameLeft)
            Case DevExpress.XtraBars.Localization.BarString.BarAccessibleNameRight
                Return res.GetString(My.Resources.res_barcontrol_BarAccessibleNameRight)
            Case DevExpress.XtraBars.Localization.BarString.BarAccessibleNameTop
                Return res.GetString(My.Resources.res_barcontrol_BarAccessibleNameTop)


            Case DevExpress.XtraBars.Localization.BarString.CustomizationFormVisible
                Return res.GetString(My.Resources.res_barcontrol__CustomizationFormVisible)
            ' Screen tip captions for cancelling an action and for pinning or unpinning recent
            ' files.
            Case DevExpress.XtraBars.Localization.BarString.BarScreenTipCancelActionCaption
                Return res.GetString(My.Resources.res_barcontrol_BarScreenTipCancelActionCaption)
            Case DevExpress.XtraBars.Localization.BarString.BarScreenTipPinToRecentFiles
                Return res.GetString(My.Resources.res_barcontrol_BarScreenTipPinToRecentFiles)
            Case DevExpress.XtraBars.Localization.BarString.BarScreenTipUnPinFromRecentFiles
                Return res.GetString(My.Resources.res_barcontrol_BarScreenTipUnPinFromRecentFiles)
            ' Backstage view print caption, kept in the bar set though it concerns printing.
            Case DevExpress.XtraBars.Localization.BarString.BackstageViewPrint
                Return res.GetString(My.Resources.res_barcontrol__BackstageViewPrint)


            ' Caption for adding to the ribbon's quick access toolbar.
            Case DevExpress.XtraBars.Localization.BarString.RibbonQATButtonAdd
                Return res.GetString(My.Resources.res_barcontrol__RibbonQATButtonAdd)

            ' Default name for a new customized menu bar.
            Case DevExpress.XtraBars.Localization.BarString.CustMenuBarNewName
                Return res.GetString(My.Resources.res_barcontrol_CustMenuBarNewName)


            ' Any BarString not listed above yields an empty string instead of the library's own
            ' text.
            Case Else
                Return String.Empty
        End Select
    End Function

End Class
