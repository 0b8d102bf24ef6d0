' Turns the display name of a chosen report into an internal report code and a tab header, handing
' both back through ByRef parameters. The single method compares ReportName in a fixed order, and
' the first equal case wins: first localized menu labels from the resource file, then three
' literal English labels, then the member names of XtraFrmReportList.ReportNameList. Label cases
' write the code and usually append their label to the header root. Enum-name cases write only the
' code, and a check after the Select adds the name to the header. The caller needs to set
' ReportType beforehand, because it comes back unchanged when nothing matches.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Drawing.Printing
Partial Public Class XtraUserctrlGC
    Inherits XtraUserControl

    ''' <summary>
    ''' Maps the menu text a user picked to an internal report code and a tab header of the form
    ''' "&lt;report root&gt; &gt; &lt;menu text&gt;". ReportType is only written when a case
    ''' matches. If ReportName matches no case, ReportType keeps whatever the caller passed in and
    ''' ReportHeader becomes just the root text.
    ''' </summary>
    Public Sub ReturnProperReportTypeandHeaderCText(ByRef ReportType As String, ByRef ReportHeader As String, ByVal ReportName As String)
        ' The header is built here and copied to ReportHeader only once, after End Select, so the
        ' caller never sees a half-built value.
        Dim tmpText As String
        ' Every header starts from this root text. Each matching case then appends its own part.
        tmpText = My.Resources.String_FrmMain_strTabHeader_Report_Text
        ' Cases are tested top to bottom and the first match wins. Most labels come from resource
        ' strings, so if two of them resolve to the same text in some language, only the earlier
        ' case can ever be reached there. Check new labels against the existing ones.
        Select Case ReportName
            ' Worked example: with a root text R and this label reading L, passing L yields
            ' ReportType RegularSlsRpt and header R > L. Every case below that appends a label
            ' with the separator follows the same shape.
            Case My.Resources.String_FrmMain_tvReport_Node0_nd26_Text
                ReportType = "RegularSlsRpt"
                ' The suffix is the resource itself, not ReportName. The two are equal under the
                ' comparison Select Case uses whenever this case is reached, so the header shows
                ' the resource's own spelling.
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node0_nd26_Text
            Case My.Resources.String_FrmMain_tvReport_Node0_nd27_Text
                ReportType = "RegularSlsRtnRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node0_nd27_Text
            ' Each code is fixed by its case and is not derived from the label. Changing a
            ' resource text changes which input matches, but not the code that is returned.
            Case My.Resources.String_FrmMain_tvReport_Node0_nd28_Text
                ReportType = "RegularPurRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node0_nd28_Text
            Case My.Resources.String_FrmMain_tvReport_Node0_nd29_Text
                ReportType = "RegularPurRtnRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node0_nd29_Text
            ' RegularAdjRpt is returned for this label alone; no other case here yields it.
            Case My.Resources.String_FrmMain_tvReport_Node0_nd58_Text
                ReportType = "RegularAdjRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node0_nd58_Text
            Case My.Resources.String_FrmMain_tvReport_Node0_nd30_Text
                ReportType = "RegularCYCRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node0_nd30_Text
            ' No header suffix is appended here. The tab shows only the root text.
            Case My.Resources.String_FrmMain_tvReport_Node0_nd31_Text
                ' After End Select only the ReportNameList check could still lengthen this header,
                ' and only if this label's text happened to equal a member name of that enum.
                ReportType = "ProductsList"
            ' The match is on the Nd073 label, but the header shows the InvDaily label. The tab
            ' can therefore read differently from the menu entry that was picked.
            Case My.Resources.String_FrmMain_tvReport_Node0_Nd073_Text
                ' Example: picking the Nd073 entry returns rptSPsInvTrDaily with a header ending
                ' in the InvDaily label. Passing the InvDaily text itself matches no case here
                ' unless it also equals some other label.
                ReportType = "rptSPsInvTrDaily"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_InvDaily_Text
            Case My.Resources.String_FrmMain_tvReport_DailyStock_Text
                ' Here the DailyStock label is both the match and the suffix, unlike the Nd073
                ' case just above.
                ReportType = "rptSPsDailyStock_new"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_DailyStock_Text
            Case My.Resources.String_FrmMain_tvReport_Node1_nd33_Text
                ' Node1_nd33 and Node2_nd33 are separate resources. If both ever read the same,
                ' this earlier case takes the input and MonthlySlsRpt is never returned.
                ReportType = "DailySlsRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node1_nd33_Text
            ' No header suffix is appended here either, so the tab shows only the root text.
            Case My.Resources.String_FrmMain_tvReport_Node2_nd33_Text
                ' With no suffix, the header for MonthlySlsRpt is identical to the ones for
                ' ProductsList and for any unmatched name, so the header alone cannot tell these
                ' apart.
                ReportType = "MonthlySlsRpt"
            ' This entry and the Node2_nd63 entry below both yield Sls4LevelRpt_NEW. Only the
            ' header tells them apart, so code that branches on ReportType cannot distinguish the
            ' two.
            Case My.Resources.String_FrmMain_tvReport_Node2_nd34_Text
                ReportType = "Sls4LevelRpt_NEW"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_nd34_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_nd63_Text
                ReportType = "Sls4LevelRpt_NEW"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_nd63_Text
            Case My.Resources.String_FrmMain_tvReport_Node3_nd35_Text
                ReportType = "DailyPurRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node3_nd35_Text
            Case My.Resources.String_FrmMain_tvReport_Node3_nd36_Text
                ' The three purchase cases mirror the three sales cases above. Unlike
                ' MonthlySlsRpt, the monthly purchase case does append its label.
                ReportType = "MonthlyPurRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node3_nd36_Text
            Case My.Resources.String_FrmMain_tvReport_Node3_nd37_Text
                ReportType = "Pur4LevelRpt_NEW"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node3_nd37_Text
            ' The Exit Sub skips the ReportHeader assignment at the end. For this report
            ' ReportHeader keeps the caller's value, unlike every other case. Any work added after
            ' End Select will not run for this report either.
            Case My.Resources.String_tv_alert_details
                ' This is the only case that leaves the routine early. AlertSummary, further down,
                ' goes through the normal header path instead.
                ReportType = "AlertDetails"
                Exit Sub
            Case My.Resources.String_FrmMain_tvReport_Node4_nd39_Text
                ReportType = "LsgRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node4_nd39_Text
            Case My.Resources.String_FrmMain_tvReport_Node5_nd40_Text
                ' This code is spelled with a lower-case l, unlike Sls4LevelRpt_NEW and
                ' Pur4LevelRpt_NEW. Where code compares report codes case-sensitively, it must use
                ' this exact spelling.
                ReportType = "4levelRpt_NEW"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node5_nd40_Text
            Case My.Resources.String_FrmMain_tvReport_Node5_nd41_Text
                ' BatchCode and BatchCodeTransaction share a prefix, so a test on only the start
                ' of ReportType would catch both.
                ReportType = "BatchCode"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node5_nd41_Text
            Case My.Resources.String_FrmMain_tvReport_Node5_nd42_Text
                ReportType = "BatchCodeTransaction"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node5_nd42_Text
            Case My.Resources.String_FrmMain_tvReport_Node5_nd43_Text
                ReportType = "EPay"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node5_nd43_Text
            Case My.Resources.String_FrmMain_tvReport_Node5_nd44_Text
                ReportType = "ecPayHist_Grp"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node5_nd44_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_nd45_Text
                ' The two supplier aging labels sit among the Node5 cases. Aging and AgingDtl are
                ' separate from AgingDtl_DN and AgingDtl_RP further down, which are reached only
                ' through the supplier detail labels.
                ReportType = "Aging"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_nd45_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_nd46_Text
                ReportType = "AgingDtl"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_nd46_Text
            Case My.Resources.String_FrmMain_tvReport_Node5_nd47_Text
                ReportType = "ECard"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node5_nd47_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_nd48_Text
                ' ECard comes from a Node5 label and ECardDtl from a customer label. ECardDtl_Inv
                ' below is a third, separate code.
                ReportType = "ECardDtl"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_nd48_Text
            Case My.Resources.String_FrmMain_tvReport_Node5_nd49_Text
                ReportType = "Supplier"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node5_nd49_Text
            Case My.Resources.String_FrmMain_tvReport_Node5_nd50_Text
                ' MemberSalesReport here and MemberSales further down are different codes, reached
                ' through labels from different menu groups.
                ReportType = "MemberSalesReport"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node5_nd50_Text
            Case My.Resources.String_FrmMain_tvReport_Node6_nd51_Text
                ReportType = "RegularSO"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node6_nd51_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Nd072_Text
                ReportType = "CustAddon"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Nd072_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Nd071_Text
                ReportType = "CustAddonBal"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Nd071_Text
            Case My.Resources.String_FrmMain_tvReport_Node0_nd52_Text
                ReportType = "Table"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node0_nd52_Text
            Case My.Resources.String_FrmMain_tvReport_Node0_nd53_Text
                ' DO is contained in DOAging, so only an exact comparison on ReportType tells
                ' these two apart.
                ReportType = "DO"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node0_nd53_Text
            Case My.Resources.String_FrmMain_tvReport_Node6_nd54_Text
                ReportType = "DOAging"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node6_nd54_Text
            Case My.Resources.String_FrmMain_tvReport_Node6_nd55_Text
                ' DN is also contained in AgingDtl_DN, so a Contains test for DN would hit both
                ' codes.
                ReportType = "DN"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node6_nd55_Text
            Case My.Resources.String_FrmMain_tvReport_Node6_nd56_Text
                ReportType = "CN"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node6_nd56_Text
            Case My.Resources.String_FrmMain_tvReport_Node6_nd57_Text
                ReportType = "vendingcollection"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node6_nd57_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_nd069_Text
                ReportType = "I88CollectionList"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_nd069_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_nd067_Text
                ReportType = "I88Accumulation"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_nd067_Text
            ' These three detail cases append ReportName straight onto the root text without the "
            ' > " separator the other cases use. The header therefore reads as one run-on string.
            Case My.Resources.String_FrmMain_tvReport_ndCustomerDtl_Nd068_Text
                ' Example: with root R and a label reading D, the header becomes RD rather than R
                ' > D.
                ReportType = "ECardDtl_Inv"
                ' Unlike the label cases above, this appends ReportName rather than the resource,
                ' so the header carries the caller's own spelling of the label.
                tmpText &= ReportName
            Case My.Resources.String_FrmMain_tvReport_NdSupplierDtl_Nd074_Text
                ReportType = "AgingDtl_DN"
                tmpText &= ReportName
            Case My.Resources.String_FrmMain_tvReport_NdSupplierDtl_Nd075_Text
                ReportType = "AgingDtl_RP"
                tmpText &= ReportName
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node0_Text
                ReportType = "MemberSales"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node0_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node1_Text
                ' MemberSales, MemSales, MemPt and the MemNS codes all begin with Mem. Only the
                ' MemNS codes form a numbered run, and that run is assigned by case order.
                ReportType = "MemSales"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node1_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node2_Text
                ReportType = "MemPt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node2_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node3_Text
                ' Customer labels Node3 through Node11 map to MemNS200 through MemNS208, one step
                ' per node: Node3 gives 200, so Node7 gives 204 and Node11 gives 208.
                ReportType = "MemNS200"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node3_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node4_Text
                ReportType = "MemNS201"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node4_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node5_Text
                ReportType = "MemNS202"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node5_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node6_Text
                ReportType = "MemNS203"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node6_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node7_Text
                ReportType = "MemNS204"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node7_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node8_Text
                ReportType = "MemNS205"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node8_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node9_Text
                ReportType = "MemNS206"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node9_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node10_Text
                ReportType = "MemNS207"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node10_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node11_Text
                ReportType = "MemNS208"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node11_Text
            ' These supplier-menu entries return MemNS codes, the same code family as the customer
            ' entries above. Keep the numbers unique across both groups so each code still
            ' identifies one menu entry.
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_Node0_Text
                ' Supplier labels Node0 through Node6 map to MemNS210 through MemNS216, so
                ' supplier Node N gives 210 plus N. For example, Node4 gives 214.
                ReportType = "MemNS210"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_Node0_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_Node1_Text
                ReportType = "MemNS211"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_Node1_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_Node2_Text
                ReportType = "MemNS212"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_Node2_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_Node3_Text
                ReportType = "MemNS213"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_Node3_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_Node4_Text
                ReportType = "MemNS214"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_Node4_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_Node5_Text
                ReportType = "MemNS215"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_Node5_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_Node6_Text
                ReportType = "MemNS216"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_Node6_Text
            ' Numbering continues by position in this list, not by menu group. Customer Node12 and
            ' Node13 take 217 and 218, supplier Node7 and Node8 take 219 and 220, and customer
            ' Node14 takes 221.
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node12_Text
                ReportType = "MemNS217"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node12_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node13_Text
                ReportType = "MemNS218"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node13_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_Node7_Text
                ReportType = "MemNS219"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_Node7_Text
            Case My.Resources.String_FrmMain_tvReport_NdSupplier_Node8_Text
                ReportType = "MemNS220"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdSupplier_Node8_Text
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Node14_Text
                ReportType = "MemNS221"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_ndCustomer_Node14_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_Node0_Text
                ' Node2 child labels Node0 through Node8 map to seven Promo codes plus PrmPrdt and
                ' PvmPrdt. Each label gets its own code.
                ReportType = "PromoSales"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_Node0_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_Node1_Text
                ReportType = "PromoRpt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_Node1_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_Node2_Text
                ReportType = "PromoPurSls"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_Node2_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_Node3_Text
                ' PromoSls here and PromoSales above are separate codes, from Node3 and Node0
                ' respectively.
                ReportType = "PromoSls"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_Node3_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_Node4_Text
                ReportType = "PromoPlan"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_Node4_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_Node5_Text
                ReportType = "PromoSmry"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_Node5_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_Node6_Text
                ReportType = "PromoFocTl"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_Node6_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_Node7_Text
                ReportType = "PrmPrdt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_Node7_Text
            Case My.Resources.String_FrmMain_tvReport_Node2_Node8_Text
                ' PrmPrdt and PvmPrdt differ by one letter, so branching on them needs the exact
                ' string.
                ReportType = "PvmPrdt"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node2_Node8_Text
            Case My.Resources.String_FrmMain_tvReport_NdYear_nd106_Text
                ' The four replacement cases take their labels from four differently named
                ' resource groups. They yield a Sum and Dtl pair for plain replacement codes and
                ' another pair for Sundry replacement codes.
                ReportType = "PromoRplcSum"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdYear_nd106_Text
            Case My.Resources.String_FrmMain_tvReport_NdPromo_nd107_Text
                ReportType = "PromoRplcDtl"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdPromo_nd107_Text
            Case My.Resources.String_FrmMain_tvReport_NdPromoSum_nd108_Text
                ReportType = "PromoRplcSundrySum"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdPromoSum_nd108_Text

            Case My.Resources.String_FrmMain_tvReport_NdPromoDtl_nd109_Text
                ReportType = "PromoRplcSundryDtl"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_NdPromoDtl_nd109_Text

            ' These three labels are literal text rather than resources. They only match when the
            ' caller passes exactly this wording, so a translated menu entry would fall through to
            ' no match.
            Case "Batch Stock Aging Report"
                ' Example: passing exactly Batch Stock Aging Report gives BatchStockAging and the
                ' header R > Batch Stock Aging Report, where R is the root text. The suffix is the
                ' same literal, not ReportName.
                ReportType = "BatchStockAging"
                tmpText &= " > " & "Batch Stock Aging Report"

            Case "Daily Sell Batch Transaction Report"
                ' DSTR_NEW and DSTR_PRODUCT_TIME below share a prefix but come from different
                ' inputs: this literal and the nd24 list resource.
                ReportType = "DSTR_NEW"
                tmpText &= " > " & "Daily Sell Batch Transaction Report"

            Case "Time Product Level Report"
                ' 4LTR_NEW has an upper-case L and is a different code from 4levelRpt_NEW above.
                ReportType = "4LTR_NEW"
                tmpText &= " > " & "Time Product Level Report"
            ' This is the last label case. Every case after it matches an enum member name
            ' instead.
            Case My.Resources.String_FrmMain_tvReport_Node0_1_nd24_List_Text
                ReportType = "DSTR_PRODUCT_TIME"
                tmpText &= " > " & My.Resources.String_FrmMain_tvReport_Node0_1_nd24_List_Text
            ' The report tab's own tree names its reports by XtraFrmReportList.ReportNameList; each runs
            ' the RunReport routine that reads the clsReports query of its name.
            Case XtraFrmReportList.ReportNameList.InventoryOverview.ToString
                ' ToString on an enum member yields its identifier, so this matches only the exact
                ' text InventoryOverview, not a spaced or translated title. These cases set only
                ' ReportType; the header suffix is added after End Select. Example: StockCard
                ' yields SC001 and header R > StockCard. If two members shared one underlying
                ' value, ToString could return the other name, and one of the cases would never
                ' match.
                ReportType = "IV012"
            Case XtraFrmReportList.ReportNameList.InventoryBalanceSummary.ToString
                ' Because these cases come after all label cases, a resource label whose text
                ' equalled a member name would be caught by the earlier case. The check after End
                ' Select would then append the name again, giving R > Name > Name.
                ReportType = "IV001"
            Case XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByItem.ToString
                ReportType = "IV002"
            Case XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByLocation.ToString
                ReportType = "IV003"
            Case XtraFrmReportList.ReportNameList.InventoryAgingByQty.ToString
                ' IV codes are neither consecutive nor in numeric order here. Each code is fixed
                ' per case and cannot be derived from the case's position.
                ReportType = "IV004"
            Case XtraFrmReportList.ReportNameList.InventoryAgingByCost.ToString
                ReportType = "IV005"
            Case XtraFrmReportList.ReportNameList.InventoryHoldingSummary.ToString
                ReportType = "IV006"
            Case XtraFrmReportList.ReportNameList.DailyInventory.ToString
                ReportType = "IV009"
            Case XtraFrmReportList.ReportNameList.GoodsMovementDetails.ToString
                ReportType = "GM001"
            Case XtraFrmReportList.ReportNameList.LockUnlockTxnSummary.ToString
                ReportType = "SR001"
            Case XtraFrmReportList.ReportNameList.ItemLockedSummary.ToString
                ReportType = "SR002"
            Case XtraFrmReportList.ReportNameList.LockUnlockTxnDetails.ToString
                ReportType = "SR003"
            Case XtraFrmReportList.ReportNameList.ItemShelflifeSummary.ToString
                ReportType = "SL001"
            Case XtraFrmReportList.ReportNameList.StockCard.ToString
                ReportType = "SC001"
            Case XtraFrmReportList.ReportNameList.InventoryAdjustmentSummary.ToString
                ReportType = "ST037"
            Case XtraFrmReportList.ReportNameList.InventoryReorderAdvice.ToString
                ReportType = "ST038"
            Case XtraFrmReportList.ReportNameList.StockTransferSummary.ToString
                ' Stock transfer uses STRANS codes, while cycle counts below use ST codes.
                ' STRANS001 also begins with ST, so a prefix test for ST would catch both
                ' families.
                ReportType = "STRANS001"
            Case XtraFrmReportList.ReportNameList.StockTransferDetail.ToString
                ReportType = "STRANS002"
            Case XtraFrmReportList.ReportNameList.CycleCountStatisticsByTxn.ToString
                ReportType = "ST001"
            Case XtraFrmReportList.ReportNameList.CycleCountStatisticsByItem.ToString
                ReportType = "ST003"
            Case XtraFrmReportList.ReportNameList.InventoryEmptyLocation.ToString
                ReportType = "IV010"
            Case XtraFrmReportList.ReportNameList.InventoryLocationQuantity.ToString
                ReportType = "IV011"
            Case XtraFrmReportList.ReportNameList.StorageReport.ToString
                ReportType = "IV013"
            Case XtraFrmReportList.ReportNameList.SalesByCustomerSummary.ToString
                ' Summary and detail pairs follow no single pattern: NewRS007 and RS007Details,
                ' RS016 and RS016Details, RS014 and RS013, RS018 and RS019, RS024 and RS025. A
                ' detail code cannot be built from its summary code.
                ReportType = "NewRS007"
            Case XtraFrmReportList.ReportNameList.SalesByCustomerDetails.ToString
                ReportType = "RS007Details"
            Case XtraFrmReportList.ReportNameList.SalesByItemSummary.ToString
                ReportType = "RS016"
            Case XtraFrmReportList.ReportNameList.SalesByItemDetails.ToString
                ReportType = "RS016Details"
            Case XtraFrmReportList.ReportNameList.ProfitabilityByItemSummary.ToString
                ReportType = "RS014"
            Case XtraFrmReportList.ReportNameList.ProfitabilityByItemDetails.ToString
                ReportType = "RS013"
            Case XtraFrmReportList.ReportNameList.ProfitabilityByCustomerSummary.ToString
                ReportType = "RS018"
            Case XtraFrmReportList.ReportNameList.ProfitabilityByCustomerDetails.ToString
                ReportType = "RS019"
            Case XtraFrmReportList.ReportNameList.CustomerPaymentSummary.ToString
                ReportType = "RS024"
            Case XtraFrmReportList.ReportNameList.CustomerPaymentDetails.ToString
                ReportType = "RS025"
            Case XtraFrmReportList.ReportNameList.SalesQuotationSummary.ToString
                ReportType = "RS017"
            Case XtraFrmReportList.ReportNameList.SalesOrderSummary.ToString
                ' The sales order and picking summaries return PM codes, while their detail
                ' reports return RS codes (RS044 and RS039).
                ReportType = "PM001"
            Case XtraFrmReportList.ReportNameList.SalesOrderDetailsReport.ToString
                ReportType = "RS044"
            Case XtraFrmReportList.ReportNameList.SalesPickingSummary.ToString
                ReportType = "PM002"
            Case XtraFrmReportList.ReportNameList.SalesPickingDetail.ToString
                ReportType = "RS039"
            Case XtraFrmReportList.ReportNameList.PickSlip.ToString
                ReportType = "RS042"
            Case XtraFrmReportList.ReportNameList.SalesPickingLock.ToString
                ReportType = "RS037"
            Case XtraFrmReportList.ReportNameList.SalesPackingSummary.ToString
                ReportType = "RS020"
            Case XtraFrmReportList.ReportNameList.SalesShippingSummary.ToString
                ReportType = "RS021"
            Case XtraFrmReportList.ReportNameList.SalesInvoiceSummary.ToString
                ReportType = "RS023"
            Case XtraFrmReportList.ReportNameList.SalesDeliveryOrderSummary.ToString
                ReportType = "RS022"
            Case XtraFrmReportList.ReportNameList.SalesReturnSummary.ToString
                ReportType = "RS034"
            Case XtraFrmReportList.ReportNameList.SalesTaxSummary.ToString
                ReportType = "RS026"
            Case XtraFrmReportList.ReportNameList.CustomerList.ToString
                ReportType = "RS005"
            Case XtraFrmReportList.ReportNameList.SalesBySalespersonSummary.ToString
                ReportType = "RS015"
            Case XtraFrmReportList.ReportNameList.SalesBySalespersonDetails.ToString
                ReportType = "RS015Details"
            Case XtraFrmReportList.ReportNameList.SalesPriceHistory.ToString
                ReportType = "RS036"
            Case XtraFrmReportList.ReportNameList.PurchaseBySupplierSummary.ToString
                ' Purchase pairs mix both styles. RS027 and RS028 are two separate numbers, while
                ' RS029, RS032 and RS038 each pair with the same number plus a Details suffix.
                ReportType = "RS027"
            Case XtraFrmReportList.ReportNameList.PurchaseBySupplierDetails.ToString
                ReportType = "RS028"
            Case XtraFrmReportList.ReportNameList.PurchaseByItemSummary.ToString
                ReportType = "RS029"
            Case XtraFrmReportList.ReportNameList.PurchaseByItemDetails.ToString
                ReportType = "RS029Details"
            Case XtraFrmReportList.ReportNameList.PurchaseOrderSummary.ToString
                ReportType = "RS030"
            Case XtraFrmReportList.ReportNameList.PurchaseOrderDetailsReport.ToString
                ReportType = "RS045"
            Case XtraFrmReportList.ReportNameList.GoodsReceiveSummary.ToString
                ReportType = "RS031"
            Case XtraFrmReportList.ReportNameList.GRNCost.ToString
                ReportType = "RS043"
            Case XtraFrmReportList.ReportNameList.PurchaseBillSummary.ToString
                ReportType = "RS038"
            Case XtraFrmReportList.ReportNameList.PurchaseBillDetail.ToString
                ReportType = "RS038Details"
            Case XtraFrmReportList.ReportNameList.SupplierPaymentSummary.ToString
                ReportType = "RS032"
            Case XtraFrmReportList.ReportNameList.SupplierPaymentDetails.ToString
                ReportType = "RS032Details"
            Case XtraFrmReportList.ReportNameList.SupplierStatement.ToString
                ReportType = "RS041"
            Case XtraFrmReportList.ReportNameList.GoodsRejectSummary.ToString
                ReportType = "RS033"
            Case XtraFrmReportList.ReportNameList.SupplierList.ToString
                ReportType = "RS004"
            Case XtraFrmReportList.ReportNameList.PurchasePriceHistory.ToString
                ReportType = "RS035"
            Case XtraFrmReportList.ReportNameList.ItemMasterSummary.ToString
                ReportType = "RS010"
            Case XtraFrmReportList.ReportNameList.ItemUOMConversionSummary.ToString
                ReportType = "RS002"
            Case XtraFrmReportList.ReportNameList.ItemGroupingSummary.ToString
                ReportType = "RS001"
            Case XtraFrmReportList.ReportNameList.AlternateItemSummary.ToString
                ReportType = "RS009"
            Case XtraFrmReportList.ReportNameList.LocationList.ToString
                ReportType = "RS008"
            Case XtraFrmReportList.ReportNameList.ItemFixedLocationSummary.ToString
                ReportType = "RS003"
            Case XtraFrmReportList.ReportNameList.AlertSummary.ToString
                ' AlertSummary gets its header through the ReportNameList check after End Select.
                ' The AlertDetails case above exits early instead, so the two alert reports treat
                ' ReportHeader differently.
                ReportType = "AL002"
            Case XtraFrmReportList.ReportNameList.FrequencyOfOperationTask.ToString
                ReportType = "RS011"
            Case XtraFrmReportList.ReportNameList.FrequencyOfItemSummary.ToString
                ' HR001 to HR004 run in item, location, item-to-location and location-to-item
                ' order, and AuditTrail at the end takes HR005. FrequencyOfOperationTask takes
                ' RS011 rather than an HR code.
                ReportType = "HR001"
            Case XtraFrmReportList.ReportNameList.FrequencyOfLocationSummary.ToString
                ReportType = "HR002"
            Case XtraFrmReportList.ReportNameList.FrequencyOfItemToLocationSummary.ToString
                ReportType = "HR003"
            Case XtraFrmReportList.ReportNameList.FrequencyOfLocationToItemSummary.ToString
                ReportType = "HR004"
            Case XtraFrmReportList.ReportNameList.PurchaseAverageMovingReport.ToString
                ' PM005 belongs to the same PM family as the sales order and picking summary codes
                ' above.
                ReportType = "PM005"
            Case XtraFrmReportList.ReportNameList.CustomerStatement.ToString
                ReportType = "RS040"
            Case XtraFrmReportList.ReportNameList.AuditTrail.ToString
                ' After this last case, the check past End Select compares ReportName with the
                ' enum names using Array.IndexOf. That uses plain string equality, which is exact
                ' and case-sensitive, whereas Select Case follows the Option Compare setting in
                ' effect. Under Option Compare Text, a differently cased name could match a case
                ' here and still miss the header suffix. An enum member name with no case here
                ' gets the suffix while ReportType keeps the caller's value.
                ReportType = "HR005"

        End Select
        ' The report tab's tree names (ReportNameList) head their tab with their name as the cases
        ' above do, so MenuReportClick finds each report's own tab by its text. The tab's Load passes
        ' no name (m_strCaption), which names none.
        If Array.IndexOf([Enum].GetNames(GetType(XtraFrmReportList.ReportNameList)), ReportName) >= 0 Then tmpText &= " > " & ReportName
        ' This runs on every path except AlertDetails, including the no-match path, where the
        ' header is just the root text.
        ReportHeader = tmpText
    End Sub

End Class
