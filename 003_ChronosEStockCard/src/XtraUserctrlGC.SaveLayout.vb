' Saves the layout of gv for the signed-in user, picking the name to save it under from the active
' report type. SaveLayout relies on two pieces of state kept on the control: m_strReportType, a
' short code such as "ITEMS" or "ITEM_ST_3", and gv. Each listed code leads to one display name.
' That name, gv, UserInfo.UserID and modGeneratedCodes.DBConnString are then handed to
' modGeneratedCodes.SaveGridLayout, which does the storage. Both values must be set before the
' call, because an unset gv or an unlisted code makes the method return without calling
' SaveGridLayout.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars
Imports System.Math
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Layout functions"
    ''' <summary>
    ''' Takes no arguments and works only from m_strReportType and gv, so whatever code and object
    ''' are current when it is called decide which name is used. It returns nothing and reports no
    ''' outcome, so a caller cannot tell from here whether SaveGridLayout was reached.
    ''' </summary>
    Sub SaveLayout()

        ' Select Case compares m_strReportType against each Case string in order and runs only the
        ' first branch that matches, then leaves. There is no Case Else, so an unlisted code, an
        ' empty string or Nothing matches no branch and the method ends without saving.
        Select Case m_strReportType
            Case "ITEMS" ' "Stock Card"
                ' Every branch repeats the same guard: when gv is Nothing the SaveGridLayout call
                ' is skipped, so the method passes nothing on for it. For example, with
                ' m_strReportType = "ITEMS" and gv set, the call made is SaveGridLayout(gv, "Stock
                ' Card", UserInfo.UserID, DBConnString). With gv Nothing, the method returns
                ' having done nothing.
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Stock Card", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' The user ID and connection string are the same for every code, so the name string is
            ' the one argument here that varies with the report type.
            Case "RECEIPTS" ' "Receipt Vouchers"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Receipt Vouchers", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "ISSUES" ' "Issue Vouchers"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Issue Vouchers", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' PVG_R and PVG_I pass distinct names, so receipts by payee and issues by payee never
            ' hand SaveGridLayout the same name, even though both pass the same gv.
            Case "PVG_R" ' "Receipts by Payee"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Receipts by Payee", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "PVG_I" ' "Issues by Payee"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Issues by Payee", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' The ITEM_ST_n codes are matched by their whole value, not by their numeric suffix.
            ' Their position in this list, with ITEMS_R and ITEMS_I placed between them, has no
            ' effect on which name is chosen.
            Case "ITEM_ST_1" ' "Stocks At Hand by Item"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Stocks At Hand by Item", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_ST_2" ' "Stocks At Hand by Item (Detailed)"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Stocks At Hand by Item (Detailed)", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_ST_3" ' "Stocks At Hand by Item per Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Stocks At Hand by Item per Location", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_ST_4" ' "Expiry Trace Report"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Expiry Trace Report", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEMS_R" ' "Receipts by Item"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Receipts by Item", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_ST_5" ' "Expired Items"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Expired Items", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_ST_6" ' "Items Nearing Expiry"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items Nearing Expiry", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEMS_I" ' "Issues by Item"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Issues by Item", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_ST_7" ' "Quantity of Issues by Item"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Quantity of Issues by Item", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' The three ITEM_DLVR codes each send a different name, so the plain, by-location and
            ' by-item delivery lists give SaveGridLayout three separate names for whatever gv
            ' holds at the time.
            Case "ITEM_DLVR_1" ' "Delivery List"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Delivery List", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_DLVR_2" ' "Delivery List by Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Delivery List by Location", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_DLVR_3" ' "Delivery List by Item"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Delivery List by Item", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "LOC" ' "Locations"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Locations", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "LOC_ST_1" ' "Items at hand (Per Location)"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items at hand (Per Location)", UserInfo.UserID, modGeneratedCodes.DBConnString)


            ' The words "version 2" are part of the name string itself. SaveGridLayout receives
            ' them as they stand, so editing that text changes the name the PROG_LOC layout is
            ' passed under.
            Case "PROG_LOC" ' "Programs per Location version 2"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Programs per Location version 2", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM" ' "Items"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "ITEM_ST_C" '"Quantity of Consumed Items"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Quantity of Consumed Items", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_CAT" ' "Items per Category"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items per Category", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "ITEM_ROP" ' "Items at Re-order Point"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items at Re-order Point", UserInfo.UserID, modGeneratedCodes.DBConnString)


            ' The slash in this name is passed through unchanged; this method does no escaping or
            ' trimming of any name before the call.
            Case "PAYEE" ' "Supplier/Client"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Supplier/Client", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "RRF_PO_1" ' "Receiving and Inspection Report"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Receiving and Inspection Report", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "RRF_GP_1" ' "Received Gifts and Donations"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Received Gifts and Donations", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "RRF_GP_2" ' "Inspection and Damages Report"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Inspection and Damages Report", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_GP_1" ' "Issued to Programs"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Issued to Programs", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_PO" ' "Purchase Orders"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Purchase Orders", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_WASTE" '"Waste"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Waste", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_PO_R" '"Purchase Order Receipts"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Purchase Order Receipts", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "DRF_C" ' "Direct Receipts (Donations)"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Direct Receipts (Donations)", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_GP_3" ' "Issued to Beneficiaries"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Issued to Beneficiaries", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "LOC_ST_2" ' "Items Per Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items Per Location", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "LOC_ST_3" ' "Items Not Assigned Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items Not Assigned Location", UserInfo.UserID, modGeneratedCodes.DBConnString)


            ' PROG_LOC_ST_1 and ITEM_PROG_LOC below both pass the identical name "Items per
            ' Program per Location". For the same user, the two codes therefore cannot be told
            ' apart by the arguments this method passes.
            Case "PROG_LOC_ST_1" ' "Items per Program per Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items per Program per Location", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "PROG_LOC_ST_2" ' "Items At Hand per Program per Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items At Hand per Program per Location", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' Editing only one of the two matching name strings would give these two reports
            ' different names from then on.
            Case "ITEM_PROG_LOC" ' "Items per Program per Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items per Program per Location", UserInfo.UserID, modGeneratedCodes.DBConnString)


            ' PVG_PO sends "Suppliers", a different string from the one PAYEE sends, so the two
            ' supplier views are passed under separate names.
            Case "PVG_PO" ' "Suppliers"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Suppliers", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "CLIENT" ' "Clients" 
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Clients", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_CAT" ' "Items  Category"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items  Category", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' Several names from here on contain two spaces before the report reference, for
            ' example "Direct Receipts (Donations)  A15". The spacing is part of the string
            ' passed, so collapsing it to one space changes the name SaveGridLayout gets.
            Case "DRF_C_1" ' "Direct Receipts (Donations)  A15"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Direct Receipts (Donations)  A15", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_C" '  "Direct Receipts (Donations)  RPT A14"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Direct Receipts (Donations)  RPT A14", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_C_2" ' "Direct Receipts (Donations)  RPT A16"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Direct Receipts (Donations)  RPT A16", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "RRF_GP_1" ' "Received Gifts and Donations  RPT A13-1"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Received Gifts and Donations  RPT A13-1", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "RRF_PO_1" ' "Received Purchase Order Receipts  A13"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Received Purchase Order Receipts  A13", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' RRF_PO_1_1 is a separate code from RRF_PO_1 because matching is on the whole string,
            ' so the extra suffix selects its own "RPT A13-1" name.
            Case "RRF_PO_1_1" ' "Received Purchase Order Receipts  RPT A13-1"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Received Purchase Order Receipts  RPT A13-1", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_GP_1" '  "Issued to Beneficiaries  A14"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Issued to Beneficiaries  A14", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_GP_3" '  "Issued to Beneficiaries  RPT-A14"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Issued to Beneficiaries  RPT-A14", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' DRF_GP_1_1 and DRF_GP_3_S are whole-string matches too. A code that shares only a
            ' prefix with an earlier Case does not fall into that earlier branch.
            Case "DRF_GP_1_1" '"Issued to Beneficiaries  A15"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Issued to Beneficiaries  A15", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_GP_3_S" ' "Issued to Programs  RPT-A15"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Issued to Programs  RPT-A15", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_PO" ' "Returned to Supplier  RPT-A16"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Returned to Supplier  RPT-A16", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "DRF_WASTE" '  "Temporary Holding Area Transfer  RPT-A17"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Temporary Holding Area Transfer  RPT-A17", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' DRF_T appears only once in the list, so every transfer-between-locations save goes
            ' to this one name.
            Case "DRF_T" ' "Transfer Between Locations  RPT A18"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Transfer Between Locations  RPT A18", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "RRF_GP_2" ' "Inspection and Damages Report  RPT A13-2"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Inspection and Damages Report  RPT A13-2", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' RRF_GP_3 and RRF_GP_3_1 are distinct codes: the first sends a name with no RPT
            ' reference, and the second sends one with it.
            Case "RRF_GP_3" '  "Depreciation Report"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Depreciation Report", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "RRF_GP_3_1" '"Unit Price of Deperciated Items  RPT A13-3"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Unit Price of Deperciated Items  RPT A13-3", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' ITEM_DEP_1 and ITEM_DEP_2 split depreciation into two names, one for items not yet
            ' depreciated and one for those already depreciated, each behind the same gv check.
            Case "ITEM_DEP_1" '  "Items Not Yet Depreciated"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items Not Yet Depreciated", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "ITEM_DEP_2" '   "Items Depreciated"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Items Depreciated", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' RRF_D and DRF_I follow the same pattern as every other branch. Nothing here inspects
            ' the contents of gv, so an analysis grid is passed on exactly as a plain list would
            ' be.
            Case "RRF_D" '   "Item Receipts Analysis"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Item Receipts Analysis", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "DRF_I" '   "Program Issuances Analysis"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Program Issuances Analysis", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "ITEM_LC_S" ' "Program Items Summary Per Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Program Items Summary Per Location", UserInfo.UserID, modGeneratedCodes.DBConnString)

            Case "LOC_ST_HND" '  "Item Stocks on Hand Per Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Item Stocks on Hand Per Location", UserInfo.UserID, modGeneratedCodes.DBConnString)


            ' LOC_ST_HND2 is matched as a whole string, not as LOC_ST_HND plus a suffix, so it
            ' gets "Stock Card Per Location" rather than the LOC_ST_HND name.
            Case "LOC_ST_HND2" ' "Stock Card Per Location"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Stock Card Per Location", UserInfo.UserID, modGeneratedCodes.DBConnString)


            Case "RRF_GP_2C" '  "Itemized Donation/Inspection and Acceptance Report"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Itemized Donation/Inspection and Acceptance Report", UserInfo.UserID, modGeneratedCodes.DBConnString)

            ' This is the last branch, and End Select follows it to end the method. A new report
            ' type therefore needs its own Case added here, with its own name string, or its
            ' layout is never passed to SaveGridLayout.
            Case "DRF_GP_1A" '  "Itemized RCT per PS DBM"
                If IsNothing(gv) = False Then modGeneratedCodes.SaveGridLayout(gv, "Itemized RCT per PS DBM", UserInfo.UserID, modGeneratedCodes.DBConnString)
        End Select

    End Sub

#End Region

End Class
