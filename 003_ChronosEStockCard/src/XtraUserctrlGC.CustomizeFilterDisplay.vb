' Adapts a report filter panel to the report the caller names, or hides the navigation bar and
' split container. CustomizeFilterDisplay is the only method, and each call runs in a fixed order.
' First it optionally clears editor values and restores default dates. Then it hides every layout
' item and restores the start-date caption. A Select Case on the report name then shows the items
' that report uses, sets captions and seeds date defaults, and finally the find item is shown.
' Captions, word wrap, picker Enabled flags and, when clearing is skipped, editor values all live
' in the control and carry over from one call to the next. Report types 08 to 11 also read a reset
' date through Common.GetLastResetDate, using the connection and company code held on
' AppGlobals.Main.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraCharts

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Configures the filter panel for the report named in m_strReportType. With m_HideDockPanel
    ''' True it only hides the navigation bar and the split container, and changes nothing else.
    ''' Otherwise it optionally clears the filter values, hides every filter item, shows only the
    ''' items the report uses and sets their captions and default dates. Last, it shows lycFind.
    ''' </summary>
    Public Sub CustomizeFilterDisplay(ByVal m_strReportType As String, ByVal m_HideDockPanel As Boolean, Optional ByVal m_ClearString As Boolean = True)

        ' In this branch m_strReportType and m_ClearString are ignored. Filter values, visibility
        ' and lycFind are left exactly as they were.
        If m_HideDockPanel = True Then
            ' Allow user to customize but also close the dockpanel
            With Me
                ' Nothing in this method shows these two controls again. Calling it later with
                ' m_HideDockPanel False does not bring them back.
                .NavBarControl.Hide()
                ' Control.Hide sets Visible to False on the split container as a whole, so
                ' everything it holds goes out of view with it. The layout-item reset further down
                ' runs only in the Else branch, so the items keep their current visibility and
                ' captions while the container is hidden.
                .SplitContainerControl1.Hide()
            End With
        Else
            ' Values, the date range and the Enabled state of the date pickers are restored only
            ' when m_ClearString is True. With False, the previous report's selections stay. The
            ' start and end pickers also stay disabled if a reset-date report disabled them,
            ' unless the chosen Case enables them again.
            If m_ClearString = True Then
                ' The eight filter strings are emptied so that no filter text from the previous
                ' report is carried into the next one.
                FilterText1 = ""
                ' Nothing later in this method writes the eight FilterText fields. With
                ' m_ClearString False, each keeps the text from the previous call, and no Case
                ' below can reset them for the new report.
                FilterText2 = ""
                FilterText3 = ""
                FilterText4 = ""
                FilterText5 = ""
                FilterText6 = ""
                FilterText7 = ""
                FilterText8 = ""

                ' This block touches only editor properties. The matching layout items are hidden
                ' in the second With block whatever m_ClearString is, so an editor cleared here
                ' may sit inside an item that stays hidden for the report being set up.
                With Me
                    ' An empty NullText makes each cleared editor show a blank box instead of a
                    ' placeholder text.
                    .ItemLookupEdit.Properties.NullText = ""
                    ' NullText only controls what an editor shows while its EditValue is null. It
                    ' takes effect together with the Nothing assignments below, and an editor that
                    ' still holds a value shows that value whatever its NullText is.
                    .cboLctCode.Properties.NullText = ""
                    .cboSerialNo.Properties.NullText = ""
                    .cboSuppCust.Properties.NullText = ""
                    .cboCommon.Properties.NullText = ""
                    .cboTxnNo.Properties.NullText = ""
                    .cboEventCode.Properties.NullText = ""
                    .cboArea.Properties.NullText = ""
                    ' cboUnitCost is blanked here. Four report types later write
                    ' UnitCostXtraString into it after focusing it. DAILY SALES SHIFT BY SERIAL NO
                    ' PROFIT shows the unit-cost item without writing it, so it sees the value
                    ' left here.
                    .cboUnitCost.Properties.NullText = ""

                    ' Setting EditValue to Nothing drops the previous selection, so the next
                    ' report starts without item, location, serial, supplier/customer,
                    ' transaction, event, area or unit-cost filters.
                    .cboCommon.EditValue = Nothing
                    .cboTxnNo.EditValue = Nothing
                    .cboEventCode.EditValue = Nothing
                    ' This is the only line in the method that clears the item selection. With
                    ' m_ClearString False, an item picked for one report is still selected when
                    ' the next report shows lycItemFilter.
                    .ItemLookupEdit.EditValue = Nothing
                    ' The location editor is cleared only here. TRANSFER ANALYSIS, REPORT TYPE 09
                    ' and others show lycLctFilter without touching its value, so a skipped clear
                    ' carries the old location into them.
                    .cboLctCode.EditValue = Nothing
                    .cboSerialNo.EditValue = Nothing
                    ' The supplier/customer editor is cleared only here. When clearing is skipped,
                    ' its value stays even though the next report may recaption lycSuppCust as
                    ' Supplier(s), Customer(s), Payment Mode or blank.
                    .cboSuppCust.EditValue = Nothing
                    .cboUnitCost.EditValue = Nothing
                    .cboTxnNo.EditValue = Nothing
                    .cboArea.EditValue = Nothing
                    ' txtDay and monthEdit are set to Nothing, not to a number or a date, so any
                    ' code that reads their EditValue afterwards must accept null.
                    .txtDay.EditValue = Nothing
                    .monthEdit.EditValue = Nothing

                    ' Both dates are Now.Date, so the time part is midnight. The default range is
                    ' a single day, today, until a case below or a cbRange value changes it.
                    .updStartDate.EditValue = Now.Date
                    ' Now is read a second time for the end date. If the two calls fall on either
                    ' side of midnight, the start is the earlier day and the end the later one, so
                    ' the range covers two days instead of one.
                    .updEndDate.EditValue = Now.Date
                    ' The radio group goes back to its first option.
                    .radGroup.SelectedIndex = 0
                    ' This is the only unconditional re-enable of the pickers. The reset-date
                    ' report types and report type 28 switch them off again below.
                    .updStartDate.Enabled = True
                    ' With clearing on, a report that never touches Enabled always gets editable
                    ' pickers. REPORT TYPE 08 to 11 and REPORT TYPE 28 turn them off again within
                    ' the same call, so the user never sees them enabled for those reports.
                    .updEndDate.Enabled = True
                End With
            End If

            ' This reset runs on every call that reaches this branch, including when m_ClearString
            ' is False. Every layout item starts hidden, so the Case below decides alone which
            ' filters show. A layout item added to the screen must also be hidden here, or it will
            ' stay visible after a report that showed it.
            With Me
                ' Only lycStartDate gets its caption restored here, because several cases rename
                ' it. Captions of lycRange, lycItemCode, lycSuppCust, lycCommon, lycStatus,
                ' lycPayment, lycArea and lycAlertEvent are not reset, nor is any WordWrap
                ' setting. They keep whatever the last report set. A case that shows one of those
                ' items must set the caption itself if a particular text matters.
                .lycStartDate.Text = "Start Date :"
                ' Every item in this block gets LayoutVisibility.Never, and each Case below sets
                ' Always on the items it needs. Those two values are the only visibility values
                ' this method uses, so there is no partially visible state to track.
                .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' lycEndDate is hidden separately from lycStartDate. REPORT TYPE 01, REPORT TYPE
                ' 02 and DAILY SALES REPORT show only the start item, so the two items do not
                ' always appear together.
                .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' Hiding lycRange does not change cbRange. Cases that set cbRange overwrite it
                ' whatever is visible, and cases that don't leave the previous report's range
                ' selection in place.
                .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' lycExpiryDay and lycDays are switched to Always only by the SYNC ANALYSIS case.
                ' Every other report leaves them hidden from this reset.
                .lycExpiryDay.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycDays.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycMonth.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycTxnNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycTxnNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' In the cases below, each caption item is switched on together with its filter
                ' partner. That holds for supplier/customer, item, serial number, location and
                ' area, so changing one of a pair usually means changing the other.
                .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycSerialNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycSerialNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' lycCommon, lycStatus and lycPayment have no filter partner. Every case that
                ' shows lycCommon or lycPayment assigns its caption. REPORT TYPE 03 shows
                ' lycStatus without one, so it carries the caption of the last report that set it.
                .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycAlertEvent.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycArea.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycAreaFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' lycGrouping is made visible only by DAILY SALES BY STOCK GROUP.
                .lycGrouping.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' lycUnitCost is shown by five report types: the two daily profit-by-supplier
                ' layouts, the two monthly sales layouts and DAILY SALES SHIFT BY SERIAL NO
                ' PROFIT.
                .lycUnitCost.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                .lycPayment.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                ' The remark label is hidden and emptied on every call. No case below shows it
                ' again.
                .lblRemark.Visible = False
                .lblRemark.Text = ""
            End With

            ' Only the first Case whose label matches m_strReportType runs. A report type with no
            ' matching label keeps every filter hidden, and only lycFind is shown after the
            ' Select.
            Select Case m_strReportType
                ' The start date is captioned as the balance reset date. The range defaults to
                ' month to date, and only location is offered besides the dates.
                Case "PRODUCT BALANCE"
                    With Me
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' This overwrites the range from the previous report even when
                        ' m_ClearString is False, so PRODUCT BALANCE always opens on
                        ' Range.ThisMonthToDate. The two pickers themselves are not written in
                        ' this case.
                        .cbRange.EditValue = Range.ThisMonthToDate

                        .lycStartDate.Text = "Resetting Balance Date From:"
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Location is the only filter besides the dates. The item, supplier and
                        ' serial items stay hidden from the reset, and their editors keep old
                        ' values only if clearing was skipped.
                        .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' No date item is shown. The pickers keep today's date from the clearing block, or
                ' the values of the previous report when clearing was skipped.
                Case "PRODUCT BALANCE PER ITEM"
                    With Me
                        ' The lycItemCode caption is not assigned here. It shows the item
                        ' caption's last text, which is empty once any report that blanks it, such
                        ' as STOCK SHELF BALANCE, has run in this control.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "PRODUCT BALANCE PER SUPPLIER"
                    With Me
                        ' Same reset-date caption as PRODUCT BALANCE, without the location filter.
                        .lycStartDate.Text = "Resetting Balance Date From:"

                        ' Both date items are shown, but the pickers' Enabled state is not set
                        ' here. After REPORT TYPE 08 with m_ClearString False, this report would
                        ' show the dates locked.
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .cbRange.EditValue = Range.ThisMonthToDate

                    End With

                Case "PRODUCT BALANCE PER CUSTOMER"
                    With Me
                        ' Same layout as the supplier variant. Neither sets a caption on a party
                        ' filter, because no party filter is shown.
                        .lycStartDate.Text = "Resetting Balance Date From:"
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .cbRange.EditValue = Range.ThisMonthToDate

                    End With


                ' lycCommon and lycStatus are shared slots whose meaning comes only from the
                ' caption each report gives them. Here they become the bound flag and the
                ' expiry-item selector.
                Case "EXPIRED ITEM"
                    With Me
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .cbRange.EditValue = Range.ThisMonthToDate

                        ' "Date From:" lasts only until the next call, because the reset block
                        ' restores "Start Date :" before any Case runs.
                        .lycStartDate.Text = "Date From:"
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' The caption here is "Is Bound ?" with a space before the question mark.
                        ' DAILY SALES BY SUPPLIER writes "Is Bound?" without it, so the same slot
                        ' reads slightly differently between the two reports.
                        .lycCommon.Text = "Is Bound ?"
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycStatus.Text = "Expiry Item(s)"
                        ' Wrapping lets the longer status caption break across lines. The setting
                        ' stays in place for later reports that show lycStatus.
                        .lycStatus.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "ADJUSTMENT/TRANSFER PER STOCK"
                    With Me
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .cbRange.EditValue = Range.ThisMonthToDate

                        ' Same caption as EXPIRED ITEM. The item filter is shown alongside it, and
                        ' the shared slots are relabelled below.
                        .lycStartDate.Text = "Date From:"
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' The shared lycCommon and lycStatus slots are relabelled as adjustment
                        ' quantity and reason for this report.
                        .lycCommon.Text = "Adj Qty (+/-)"
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycStatus.Text = "Reason"
                        ' Nothing in this method sets lycStatus back to no wrapping. Once any
                        ' report has set Wrap, this line leaves the state unchanged, and it only
                        ' takes effect when no earlier call has set it.
                        .lycStatus.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "SALES ANALYSIS"
                    With Me
                        ' Only the item filter is shown. With no date item visible, the pickers
                        ' keep whatever the clearing block or the previous report put in them.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "PERFORMANCE ANALYSIS"
                    With Me
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' PERFORMANCE ANALYSIS is one of three report types that show the
                        ' serial-number pair. The other two are CONSIGNMENT OUT MONITORING and the
                        ' two DAILY SALES SHIFT BY SERIAL NO cases.
                        .lycSerialNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSerialNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "SALES ANALYSIS PER CUSTOMER"
                    With Me
                        ' Only the location pair is shown for this report. lycSuppCust stays
                        ' hidden from the reset, so the supplier/customer editor is not offered.
                        .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' Only the start date item is shown, with the default caption "Start Date :"
                ' restored above. The end date is hidden but keeps its value.
                Case "REPORT TYPE 01"
                    With Me
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 02"
                    With Me
                        ' PrepareFilterOptions runs after the reset above. Anything it changes is
                        ' not undone by that reset, but the lines after it in this case can still
                        ' override it.
                        .PrepareFilterOptions()
                        ' As in REPORT TYPE 01, only the start item is shown, with "Start Date :"
                        ' restored by the reset. PrepareFilterOptions has already run above, so
                        ' this line also overrides any visibility it gave lycStartDate.
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' lycCommon is shown with an empty caption, so the editor appears without
                        ' a label.
                        .lycCommon.Text = ""
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 03"
                    With Me
                        ' Same ordering as report type 02: PrepareFilterOptions first, then the
                        ' item, common and status fields are shown.
                        .PrepareFilterOptions()
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycCommon.Text = ""
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' lycStatus gets no caption or WordWrap here. It keeps the text and wrap
                        ' state from the last report that set them, so after ADJUSTMENT/TRANSFER
                        ' PER STOCK it reads "Reason", and after EXPIRED ITEM it reads "Expiry
                        ' Item(s)".
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 04"
                    With Me
                        ' Item pair only, the same layout as SALES ANALYSIS and several daily item
                        ' reports below.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 05"
                    With Me
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Same Range.ThisMonthToDate default as PRODUCT BALANCE. Here the start
                        ' keeps the default "Start Date :" caption, and the item pair replaces the
                        ' location pair.
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "TRANSFER ANALYSIS"
                    With Me
                        ' Location only, with no date items. TRANSFER INTO BRANCH ANALYSIS below
                        ' produces exactly the same layout.
                        .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "TRANSFER INTO BRANCH ANALYSIS"
                    With Me
                        .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' The expiry-day and days items are shown only for this report. The date items
                ' stay hidden.
                Case "SYNC ANALYSIS"
                    With Me
                        ' cbRange is set here, but lycRange stays hidden from the reset. The range
                        ' value is held without being shown for this report.
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycExpiryDay.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycDays.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                    End With

                Case "SALES MONITORING"
                    With Me
                        ' Only the range and date items are shown, with no filters. The pickers'
                        ' Enabled state is left as it is, so this report inherits disabled pickers
                        ' when clearing is skipped after a reset-date report.
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .cbRange.EditValue = Range.ThisMonthToDate

                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "TRANSFER INTO BRANCH MONITORING"
                    With Me
                        ' cbRange gets its value before lycRange becomes visible, the reverse of
                        ' PRODUCT BALANCE. Both orders end in the same visibility and range value.
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' The item pair is what distinguishes this layout from SALES MONITORING
                        ' above.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' This report defaults to the last seven days instead of month to date.
                Case "TRANSFER MONITORING"
                    With Me
                        ' Range.Last7Days is written before the range item is shown. The date
                        ' items are shown with their current Enabled state.
                        .cbRange.EditValue = Range.Last7Days
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' Uses the same seven-day default as TRANSFER MONITORING, with an item filter
                ' added.
                Case "REPORT TYPE 06"
                    With Me
                        .cbRange.EditValue = Range.Last7Days
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The only difference from TRANSFER MONITORING is the added item pair.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' Seven-day default with item, location and serial-number filters.
                Case "CONSIGNMENT OUT MONITORING"
                    With Me
                        .cbRange.EditValue = Range.Last7Days
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycSerialNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSerialNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                    End With

                ' Only the start date is shown, captioned "Date", so the user picks a single day.
                ' The hidden end date still holds its earlier value.
                Case "DAILY SALES REPORT"

                    With Me
                        ' The caption has no trailing colon, unlike the "Start Date :" default.
                        ' The next call restores that default before any Case runs.
                        .lycStartDate.Text = "Date"
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY SALES BY ITEM"
                    With Me
                        ' Item pair only, with no date item. DAILY SALES BY CATEGORY, REPORT TYPE
                        ' 07 and DAILY SALES PROFIT BY ITEM give the same layout.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                    End With

                Case "REPORT TYPE 07"
                    With Me
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' Only the grouping item is shown. No date or item filter is offered for this
                ' report.
                Case "DAILY SALES BY STOCK GROUP"
                    With Me
                        .lycGrouping.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY SALES BY CATEGORY"
                    With Me
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                    End With

                Case "DAILY SALES BY SUPPLIER"
                    With Me
                        ' The supplier/customer slot is captioned for suppliers, and lycCommon is
                        ' reused as a bound flag.
                        .lycSuppCust.Text = "Supplier(s)"
                        ' Every case in this Select that shows lycSuppCust assigns its caption
                        ' first, so the slot's text never depends on the previous report.
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' Compare EXPIRED ITEM, which writes "Is Bound ?" with a space. Either
                        ' text lasts only until another report writes lycCommon's caption.
                        .lycCommon.Text = "Is Bound?"
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY SALES BY CATEGORY BY SUPPLIER"
                    With Me
                        ' Example: Now.Date.AddDays(-30) is midnight 30 days ago, and the end is
                        ' midnight today. The range covers 31 calendar days including today.
                        ' cbRange is not assigned here, so it keeps whatever value it had before.
                        .updStartDate.EditValue = Now.Date.AddDays(-30)
                        .updEndDate.EditValue = Now.Date
                        ' lycRange is made visible, but the dates on the pickers were written
                        ' directly above, not derived from cbRange.
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' The supplier caption is set here too, because captions are not reset
                        ' between reports.
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                    End With

                Case "DAILY SALES BY CUSTOMER"

                    With Me
                        ' Same fixed 30-day window as above, set directly on the pickers rather
                        ' than through cbRange.
                        .updStartDate.EditValue = Now.Date.AddDays(-30)
                        ' Unlike DAILY SALES PROFIT BY CATEGORY, this case does not set the
                        ' pickers' Enabled state. After REPORT TYPE 08 with m_ClearString False,
                        ' the pickers receive the 30-day values but stay locked.
                        .updEndDate.EditValue = Now.Date
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' The party slot is captioned "Supplier(s)" in this report too, and the
                        ' caption alone sets the slot's label.
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                    End With

                Case "DAILY SALES BY INDIVIDUAL CUSTOMER"

                    With Me
                        ' lycCommon is shown with an empty caption and wrapping switched on.
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycCommon.Text = ""
                        ' Wrap is switched on for an empty caption. It stays on lycCommon for
                        ' later reports, since no case turns it off.
                        .lycCommon.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY SALES BY LINE DISCOUNT"

                    With Me
                        ' Range.ThisMonthToDate, with no picker assignment and no Enabled reset.
                        ' The dates follow the range selection or stay as left.
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The supplier/customer slot is shown with an empty caption.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY SALES BY GROSS MARGIN"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Identical to DAILY SALES BY LINE DISCOUNT, including the blank party
                        ' caption.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' Location and area filters only. No date item is shown for this report.
                Case "DAILY SALES BY SERIAL NO"
                    With Me
                        .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' lycArea's caption is never set in this case. It shows its original text
                        ' until PURCHASE MONITORING BY CATEGORY has run, and from then on it is
                        ' empty.
                        .lycArea.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycAreaFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY SALES PROFIT BY ITEM"
                    With Me
                        ' Item pair only. The profit reports that follow add dates, party or
                        ' unit-cost items on top of this.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY SALES PROFIT BY CATEGORY"
                    With Me
                        ' The pickers are enabled explicitly here as well. This matters when
                        ' m_ClearString is False and the previous report left them disabled.
                        .updStartDate.EditValue = Now.Date.AddDays(-30)
                        .updEndDate.EditValue = Now.Date
                        .updStartDate.Enabled = True
                        .updEndDate.Enabled = True
                        ' lycRange is shown, but cbRange is not written. The visible dates are the
                        ' 30-day window assigned above.
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycCommon.Text = ""
                        .lycCommon.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY SALES PROFIT BY SUPPLIER"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The party slot is captioned for suppliers, and the unit-cost item is
                        ' added below it.
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' lycUnitCost has no separate filter item to pair with. Its editor,
                        ' cboUnitCost, is handled directly in the next two lines.
                        .lycUnitCost.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The unit-cost editor receives focus and then its value from
                        ' UnitCostXtraString. Keep this order as written when editing these lines.
                        .cboUnitCost.Focus()
                        ' UnitCostXtraString overwrites the Nothing written by the clearing block.
                        ' With clearing on, the editor shows UnitCostXtraString for this report,
                        ' not blank.
                        .cboUnitCost.EditValue = UnitCostXtraString

                    End With

                Case "DAILY SALES PROFIT BY CATEGORY BY SUPPLIER"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Unlike DAILY SALES PROFIT BY SUPPLIER, no supplier slot is shown, though
                        ' the unit-cost preset is the same.
                        .lycUnitCost.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Same focus-then-value order for the unit-cost editor as in the supplier
                        ' variant.
                        .cboUnitCost.Focus()
                        .cboUnitCost.EditValue = UnitCostXtraString
                    End With

                Case "DAILY SALES SHIFT BY SERIAL NO"
                    With Me
                        ' The serial-number shift report defaults to seven days. Its profit
                        ' variant below uses month to date.
                        .cbRange.EditValue = Range.Last7Days
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSerialNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSerialNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY SALES SHIFT BY SERIAL NO PROFIT"
                    With Me
                        ' The profit variant uses Range.ThisMonthToDate where DAILY SALES SHIFT BY
                        ' SERIAL NO uses Range.Last7Days. The serial and item pairs are the same.
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSerialNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSerialNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Unit cost is shown here without assigning UnitCostXtraString. The editor
                        ' keeps the value left by the clearing block or by an earlier report.
                        .lycUnitCost.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycCommon.Text = ""
                        .lycCommon.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        ' lycCommon is added with an empty caption and wrapping on. It is the only
                        ' shared slot this report uses.
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 08"
                    With Me
                        ' The start date is taken from the last reset date returned for the
                        ' current company. Both pickers are then disabled, so the range runs from
                        ' that date to today and the user cannot change it. Report types 09, 10
                        ' and 11 repeat this block.
                        Dim dtResetDate As DateTime = Common.GetLastResetDate(AppGlobals.Main.Connection, AppGlobals.Main.CompanyCode)
                        If IsDate(dtResetDate) Then
                            .updStartDate.EditValue = dtResetDate
                        Else
                            .updStartDate.EditValue = Now.Date
                        End If
                        ' The end date is today at midnight in every reset-date report, so the
                        ' locked range always ends on the current day.
                        .updEndDate.EditValue = Now.Date
                        ' These pickers are re-enabled only by the clearing block above or by a
                        ' case that sets Enabled to True. A later call with m_ClearString False
                        ' for a report that does neither leaves them disabled.
                        .updStartDate.Enabled = False
                        .updEndDate.Enabled = False
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycExpiryDay.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        .lycDays.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        ' REPORT TYPE 08 and REPORT TYPE 10 pair the locked range with the item
                        ' filter. REPORT TYPE 09 and REPORT TYPE 11 use the location filter.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 09"
                    With Me
                        ' A Dim inside a Case block is scoped to that block, so each of REPORT
                        ' TYPE 08 to 11 can declare its own dtResetDate without a name clash.
                        Dim dtResetDate As DateTime = Common.GetLastResetDate(AppGlobals.Main.Connection, AppGlobals.Main.CompanyCode)
                        If IsDate(dtResetDate) Then
                            .updStartDate.EditValue = dtResetDate
                        Else
                            .updStartDate.EditValue = Now.Date
                        End If
                        .updEndDate.EditValue = Now.Date
                        .updStartDate.Enabled = False
                        ' Disabled here as in REPORT TYPE 08. A later report that sets neither
                        ' clearing nor Enabled inherits this state.
                        .updEndDate.Enabled = False
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Location pair in place of the item pair used by REPORT TYPE 08.
                        .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 10"
                    With Me
                        Dim dtResetDate As DateTime = Common.GetLastResetDate(AppGlobals.Main.Connection, AppGlobals.Main.CompanyCode)
                        If IsDate(dtResetDate) Then
                            .updStartDate.EditValue = dtResetDate
                        Else
                            .updStartDate.EditValue = Now.Date
                        End If
                        .updEndDate.EditValue = Now.Date
                        .updStartDate.Enabled = False
                        ' Same lock as REPORT TYPE 08, and the same item-pair layout.
                        .updEndDate.Enabled = False
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 11"
                    With Me
                        Dim dtResetDate As DateTime = Common.GetLastResetDate(AppGlobals.Main.Connection, AppGlobals.Main.CompanyCode)
                        If IsDate(dtResetDate) Then
                            .updStartDate.EditValue = dtResetDate
                        Else
                            .updStartDate.EditValue = Now.Date
                        End If
                        .updEndDate.EditValue = Now.Date
                        .updStartDate.Enabled = False
                        ' Same lock as REPORT TYPE 09, and the same location-pair layout.
                        .updEndDate.Enabled = False
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY PAYMENTMODE REPORT"
                    With Me
                        ' Explicit enabling keeps the dates editable even when the clearing block
                        ' was skipped after a reset-date report.
                        .updStartDate.Enabled = True
                        .updEndDate.Enabled = True
                        ' The range value is written after the pickers are enabled, so the range
                        ' can drive editable dates.
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The supplier/customer slot is reused for payment modes by captioning it
                        ' "Payment Mode".
                        .lycSuppCust.Text = "Payment Mode"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' lycCommon and lycStatus are both shown with empty captions. Only
                        ' lycStatus gets wrapping here, so lycCommon keeps whatever wrap mode an
                        ' earlier report left.
                        .lycCommon.Text = ""
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStatus.Text = ""
                        .lycStatus.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY PAYMENTMODE REPORT BY ITEM"
                    With Me
                        ' The 30-day window and the enabled pickers are set here whether or not
                        ' the clearing block ran.
                        .updStartDate.EditValue = Now.Date.AddDays(-30)
                        .updEndDate.EditValue = Now.Date
                        .updStartDate.Enabled = True
                        .updEndDate.Enabled = True
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The same "Payment Mode" caption is used for this slot by DAILY
                        ' PAYMENTMODE REPORT BY CATEGORY and by DAILY PAYMENTMODE REPORT.
                        .lycSuppCust.Text = "Payment Mode"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY PAYMENTMODE REPORT BY CATEGORY"
                    With Me
                        ' Same 30-day window and enabled pickers as the item variant above.
                        .updStartDate.EditValue = Now.Date.AddDays(-30)
                        .updEndDate.EditValue = Now.Date
                        .updStartDate.Enabled = True
                        .updEndDate.Enabled = True
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Differs from the item variant only by report name. The visible items and
                        ' values are identical.
                        .lycSuppCust.Text = "Payment Mode"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "WEEKLY SALES REPORT"
                    With Me
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The range editor receives focus before its value is set to the last
                        ' seven days.
                        .cbRange.Focus()
                        .cbRange.EditValue = Range.Last7Days
                        ' The range is set with the editor focused, and the date items are shown
                        ' after it. Enabled is not set, so the pickers keep their current state.
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "WEEKLY SALES REPORT BY LOCATION"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        ' The pickers are enabled here so that this report never inherits disabled
                        ' dates from a reset-date report.
                        .updStartDate.Enabled = True
                        .updEndDate.Enabled = True
                        ' Only the range and date items are shown. No location item is made
                        ' visible in this case.
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 12"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        ' Same enabling as above, for the same reason.
                        .updStartDate.Enabled = True
                        .updEndDate.Enabled = True
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' REPORT TYPE 12 is one of four cases that show the location pair together
                        ' with the date range. The others are REPORT TYPE 09, REPORT TYPE 11 and
                        ' CONSIGNMENT OUT MONITORING.
                        .lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 13"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Range plus a blank-captioned party slot. REPORT TYPE 14 below produces
                        ' the same layout.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 14"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Same layout as REPORT TYPE 13.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 15"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Range plus the item pair. REPORT TYPE 16 below is the same.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 16"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Same layout as REPORT TYPE 15.
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "DAILY HOURLY SALES REPORT"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The party slot is blank here, while the two shared slots below get
                        ' two-line captions.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' vbCrLf splits the caption into two lines. WordWrap is switched on so
                        ' both lines can be shown.
                        .lycCommon.Text = "Amount blocked in" & vbCrLf & "budget and forcast"
                        .lycCommon.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' lycAlertEvent is shown only for this report, with a two-line caption
                        ' built the same way.
                        .lycAlertEvent.Text = "Amount Sold By" & vbCrLf & "WMS"
                        .lycAlertEvent.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycAlertEvent.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "MONTHLY SALES REPORT"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Party slot captioned for suppliers, with the unit-cost item added after
                        ' it.
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycUnitCost.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The unit cost is preset from UnitCostXtraString after the editor
                        ' receives focus, as in the daily profit reports.
                        .cboUnitCost.Focus()
                        .cboUnitCost.EditValue = UnitCostXtraString
                    End With

                Case "MONTHLY SALES BY ITEM"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycUnitCost.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .cboUnitCost.Focus()
                        ' Same focus-then-value order as MONTHLY SALES REPORT. The item pair is
                        ' what this layout adds.
                        .cboUnitCost.EditValue = UnitCostXtraString
                    End With

                ' Month-to-date range with customer filter, and method and status captions on the
                ' shared slots.
                Case "CONSIGNMENT OUT MONITORING"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCust.Text = "Customer(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycCommon.Text = "Method"
                        .lycCommon.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStatus.Text = "Status"
                        .lycStatus.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "SALES MONITORING BY ITEM"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The party slot and both shared slots are shown with empty captions, and
                        ' wrapping is switched on for the shared slots.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycCommon.Text = ""
                        .lycCommon.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStatus.Text = ""
                        .lycStatus.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "SALES MONITORING BY CUSTOMER"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Party slot captioned for customers. The shared slots below keep the wrap
                        ' state earlier reports left, because WordWrap is not set in this case.
                        .lycSuppCust.Text = "Customer(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The shared slots are captioned "Sales Status" and "Method". Their order
                        ' differs from the consignment report, where lycCommon is "Method".
                        .lycCommon.Text = "Sales Status"
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStatus.Text = "Method"
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "PURCHASE MONITORING BY SUPPLIER"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' This purchase report captions the party slot "Customer(s)". The caption
                        ' alone sets the slot's label.
                        .lycSuppCust.Text = "Customer(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' Three shared slots are used at once here: lycCommon, lycStatus and
                        ' lycPayment, each given its own caption.
                        .lycCommon.Text = "Is Action Bound"
                        .lycCommon.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStatus.Text = "PO Ref No"
                        .lycStatus.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycPayment.Text = "Payment Term"
                        .lycPayment.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycPayment.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "PURCHASE MONITORING BY ITEM"
                    With Me
                        ' No date item is shown. Only the supplier and payment-term filters are
                        ' offered.
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' lycPayment is given its caption and wrapping here, as in PURCHASE
                        ' MONITORING BY SUPPLIER, so the slot reads the same in both reports.
                        .lycPayment.Text = "Payment Term"
                        .lycPayment.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycPayment.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "PURCHASE MONITORING BY CATEGORY"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Party slot captioned for customers, as in PURCHASE MONITORING BY
                        ' SUPPLIER.
                        .lycSuppCust.Text = "Customer(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The area slot is shown with an empty caption. No case or reset above
                        ' restores a text for it.
                        .lycArea.Text = ""
                        .lycArea.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycAreaFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 17"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' lycCommon's WordWrap is not set here, so it keeps the wrap mode the last
                        ' report left. That mode is Wrap once any case that sets it has run.
                        .lycCommon.Text = ""
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 18"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Range plus a blank party slot. REPORT TYPE 19 below produces the same
                        ' layout.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 19"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Same layout as REPORT TYPE 18.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 20"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' An empty lycItemCode caption stays in place for later reports that show
                        ' lycItemCode without setting a caption, such as the item-only reports
                        ' above.
                        .lycItemCode.Text = ""
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 21"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Same layout as REPORT TYPE 20, including the blank item caption.
                        .lycItemCode.Text = ""
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 22"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycCommon.Text = ""
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Both shared slots are blank, and neither gets WordWrap here. REPORT TYPE
                        ' 23 below differs only by wrapping lycStatus.
                        .lycStatus.Text = ""
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 23"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycCommon.Text = ""
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Only lycStatus gets wrapping in this case. lycCommon keeps the wrap
                        ' state earlier reports left.
                        .lycStatus.Text = ""
                        .lycStatus.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 24"
                    With Me
                        .lycPayment.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' lycPayment is shown with an empty caption. The order of visibility and
                        ' caption assignment does not matter here.
                        .lycPayment.Text = ""
                        ' No date or range item is shown for REPORT TYPE 24. Only the blank party
                        ' slot and the blank payment slot are offered.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 25"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' This empty caption is not restored by the reset above. Later reports
                        ' that show lycRange without setting its caption will show it empty.
                        .lycRange.Text = ""
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The party slot is blank as well, so this layout shows both range and
                        ' party with no captions.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 26"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' REPORT TYPE 26 and REPORT TYPE 27 share this layout, with the party slot
                        ' and both shared slots blank and wrapped.
                        .lycCommon.Text = ""
                        .lycCommon.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStatus.Text = ""
                        .lycStatus.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "REPORT TYPE 27"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Same as REPORT TYPE 26.
                        .lycCommon.Text = ""
                        .lycCommon.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStatus.Text = ""
                        .lycStatus.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycStatus.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' Month-to-date range with an item filter whose caption is left empty. The store
                ' and branch balance reports below repeat this exact layout.
                Case "STOCK SHELF BALANCE"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemCode.Text = ""
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "STOCK STORE BALANCE"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Identical to STOCK SHELF BALANCE.
                        .lycItemCode.Text = ""
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "TRANSFER INTO BRANCH BALANCE"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Identical to STOCK SHELF BALANCE.
                        .lycItemCode.Text = ""
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' The payment slot is shown with an empty caption, and wrapping is switched on.
                Case "INTER-DEPARTMENT STOCK TRANSFER ANALYSIS"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' An empty caption is written to lycPayment. That text stays for later
                        ' reports that show lycPayment without setting a caption, though every
                        ' case here that shows it sets one.
                        .lycPayment.Text = ""
                        .lycPayment.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                        .lycPayment.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "INTER-DEPARTMENT STOCK TRANSFER ANALYSIS BY ITEM"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Same as INTER-DEPARTMENT STOCK TRANSFER ANALYSIS without the payment
                        ' slot.
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "MONTHLY SALES TREND"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Range plus the party slot captioned for suppliers.
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "FAST SELLING ITEM REPORT"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Range plus a blank item caption, matching STOCK SHELF BALANCE.
                        .lycItemCode.Text = ""
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' Unlike the other range reports, this one starts at Range.Today.
                Case "REPORT TYPE 28"
                    With Me
                        .cbRange.EditValue = Range.Today
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' The pickers are disabled, so the dates can change only through the
                        ' cbRange selection, which starts at Range.Today.
                        .updEndDate.Enabled = False
                        .updStartDate.Enabled = False
                        ' The blank item caption matches the stock balance reports. Only the range
                        ' start and the locked pickers differ.
                        .lycItemCode.Text = ""
                        .lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "GROSS MARGIN ANALYSIS"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Range plus the party slot captioned for suppliers, the same as MONTHLY
                        ' SALES TREND.
                        .lycSuppCust.Text = "Supplier(s)"
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                Case "INVENTORY AGING"
                    With Me
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        ' Range plus a blank party slot.
                        .lycSuppCust.Text = ""
                        .lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

                ' Only the date range is offered. No party or item filter is shown.
                Case "SELF-BILLED SALES REPORT"
                    With Me
                        ' Range.ThisMonthToDate is written, and Enabled is not set. After a
                        ' reset-date report with clearing skipped, the dates shown here stay
                        ' locked.
                        .cbRange.EditValue = Range.ThisMonthToDate
                        .lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        .lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    End With

            End Select
            ' lycFind is shown for every report type that reaches this branch, including types
            ' with no matching Case.
            Me.lycFind.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End If
    End Sub

End Class
