' Voids the focused record of whichever master file the viewer is showing, chosen by _MasterFile,
' and keeps the local data in step with the result. Each branch builds the matching business
' object on gApp.DbServer and checks that a data row is focused. Some branches also check
' permission. The branch then passes the row's RUN_NO to Void and compares the returned text with
' that branch's own success string. Only on a match does it show an info message, copy the row
' into the matching table of xDataSet and remove it from the first table of xGridDataSet, calling
' AcceptChanges on both tables.
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.About
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports System.ServiceProcess
Imports System.Windows.Forms

Partial Class XtraUserCtrlGeneralViewer
    Inherits XtraUserControl

#Region "Activity List Menu"
    ''' <summary>
    ''' Returns at once when the void-list tab page is selected, so the command only acts while
    ''' another tab page of XtraTabCtrlViewer is showing.
    ''' </summary>
    Private Sub cmdVoid_Click(ByVal c As Object, ByVal e As EventArgs) Handles cmdVoid.Click
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then
            Return
        End If

        ' Of all the branches, only Company asks for confirmation first.
        If Me._MasterFile = Me.MasterFile.Company Then
            ' DataRowCount counts only data rows in the view, so the question appears when exactly
            ' one company row is listed; with two or more rows it is skipped, and answering No
            ' leaves the sub before anything is voided.
            If Me.GridViewData.DataRowCount = 1 Then
                If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_REMOVE_LAST_COMPANY, _
                                      My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, _
                                      MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            ' Each branch creates its business object before the focus check and sets it to
            ' Nothing on every way out of the branch, including the permission exit.
            Dim xCompBiz As New clsCompanyProfile(gApp.DbServer)
            ' GetDataRow gives Nothing when the focused handle is not a data row, for example when
            ' nothing is focused or a group row has focus, so Void is only called for a real
            ' record.
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                ' Checking_Permission is consulted only in the Company, Item, UOM, Supplier and
                ' Customer branches; when it returns False the sub exits without calling Void and
                ' without any message of its own.
                If Me.Checking_Permission(Me._MasterFile) = False Then
                    xCompBiz = Nothing
                    Exit Sub
                End If

                ' Success is recognised only by exact string equality with the text Void returns;
                ' any other text, even one differing in case or spacing, leaves both data sets
                ' untouched and shows no message.
                If xCompBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xCompBiz.Column.RUN_NO)) = "Successfully delete record." Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_COMPANY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The row is copied into the lookup table before it is removed from the grid,
                    ' because both steps read the focused row and after removal focus would move
                    ' to another row or to none.
                    Dim newRow As DataRow
                    newRow = Me.xDataSet.Tables(Tables.LookupCompany).NewRow()
                    ' Assigning ItemArray copies values by column position, so the grid table and
                    ' LookupCompany need the same column order with compatible types; more values
                    ' than the target has columns makes the assignment throw.
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables(Tables.LookupCompany).Rows.Add(newRow)
                    ' AcceptChanges leaves the added row Unchanged rather than Added, so the copy
                    ' is not treated as a pending insert.
                    Me.xDataSet.Tables(Tables.LookupCompany).AcceptChanges()

                    ' The focused row is fetched again here; nothing between the copy and this
                    ' line moves focus, so it is the same row that was copied.
                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    ' Rows.Remove already detaches the row. AcceptChanges on the whole table also
                    ' commits any other pending edits in the grid table.
                    Me.xGridDataSet.Tables(0).AcceptChanges()

                    newRow = Nothing
                End If
            End If
            xCompBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.Item Then
            ' The Item branch differs from the others: Void also receives the current user id and
            ' the time, and the local copy gets the same two facts.
            Dim xItemBiz As New clsItemMaster(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                ' A permission failure here exits without the "row must be highlighted" message,
                ' which is shown only when no data row is focused.
                If Me.Checking_Permission(Me._MasterFile) = False Then
                    xItemBiz = Nothing
                    Exit Sub
                End If

                ' Now is read once for Void and again when stamping the copied row, so the two
                ' times can differ by the short time spent in Void and in the message box.
                If xItemBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xItemBiz.Column.RUN_NO), _
                                   gApp.xGenBiz.UserID, Now) = "Data has been void" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_ITEM, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' The copy goes into LookupProduct, so that table must share the grid table's
                    ' column layout for the ItemArray copy to succeed.
                    newRow = Me.xDataSet.Tables(Tables.LookupProduct).NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    ' RejectedBy and RejectedDate must exist as columns in LookupProduct; they
                    ' overwrite whatever values the grid row carried in those positions.
                    newRow.Item("RejectedBy") = gApp.xGenBiz.UserID
                    newRow.Item("RejectedDate") = Now
                    Me.xDataSet.Tables(Tables.LookupProduct).Rows.Add(newRow)
                    Me.xDataSet.Tables(Tables.LookupProduct).AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                ' Reached when no data row is focused; nothing is voided and the user is told to
                ' highlight a row.
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            xItemBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.Packing Then
            ' The Packing branch calls Void without a permission check.
            Dim xPackingBiz As New clsPacking(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                ' The expected result begins with a space, and the comparison is exact, so the
                ' leading space is part of the success test.
                If xPackingBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xPackingBiz.Column.RUN_NO)) = " Packing Table is updated" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_PACKING, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' The voided packing row is copied into LookupPacking before its removal from
                    ' the grid, by the same position-based ItemArray copy.
                    newRow = Me.xDataSet.Tables(Tables.LookupPacking).NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables(Tables.LookupPacking).Rows.Add(newRow)
                    Me.xDataSet.Tables(Tables.LookupPacking).AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xPackingBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.PaymentTerm Then
            ' The Payment Term branch calls Void without a permission check; success needs the
            ' exact completion text below.
            Dim xPaymentTermBiz As New clsPaymentTerm(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                If xPaymentTermBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xPaymentTermBiz.Column.RUN_NO)) = "Delete payment term completed." Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_PAYMENT_TERM, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' LookupPayTerm receives the voided row and must match the grid table's column
                    ' order.
                    newRow = Me.xDataSet.Tables(Tables.LookupPayTerm).NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables(Tables.LookupPayTerm).Rows.Add(newRow)
                    Me.xDataSet.Tables(Tables.LookupPayTerm).AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xPaymentTermBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.TransactionTask Then
            ' The Transaction Task branch calls Void without a permission check; success is the
            ' exact text "OK".
            Dim xTxnTypeBiz As New clsSrTxnType(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                If xTxnTypeBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xTxnTypeBiz.Column.RUN_NO)) = "OK" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_TXN_TASK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' LookupSrTxnType receives the copy. AcceptChanges then clears its Added
                    ' state, as in the other branches.
                    newRow = Me.xDataSet.Tables(Tables.LookupSrTxnType).NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables(Tables.LookupSrTxnType).Rows.Add(newRow)
                    Me.xDataSet.Tables(Tables.LookupSrTxnType).AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xTxnTypeBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.UOM Then
            ' The UOM branch checks permission before Void, like Company, Item, Supplier and
            ' Customer.
            Dim xUOMBiz As New clsUOM(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                If Me.Checking_Permission(Me._MasterFile) = False Then
                    xUOMBiz = Nothing
                    Exit Sub
                End If

                ' Success is the exact word returned by the UOM business object; any other result
                ' leaves the grid as it was.
                If xUOMBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xUOMBiz.Column.RUN_NO)) = "Changed" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_UOM, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' LookupUom takes the copied row; its columns must line up with the grid table
                    ' by position.
                    newRow = Me.xDataSet.Tables(Tables.LookupUom).NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables(Tables.LookupUom).Rows.Add(newRow)
                    Me.xDataSet.Tables(Tables.LookupUom).AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xUOMBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.Supplier Then
            ' The Supplier branch checks permission before calling Void.
            Dim xSupplierBiz As New clsSupplier(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                If Me.Checking_Permission(Me._MasterFile) = False Then
                    xSupplierBiz = Nothing
                    Exit Sub
                End If

                ' A single-letter result is the success signal here, compared case-sensitively
                ' under the default Option Compare Binary.
                If xSupplierBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xSupplierBiz.Column.RUN_NO)) = "T" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_SUPPLIER, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' The target table is looked up by a literal name rather than a Tables
                    ' constant; if xDataSet has no table of that name, Tables returns Nothing and
                    ' NewRow throws.
                    newRow = Me.xDataSet.Tables("vew_TxData_32").NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables("vew_TxData_32").Rows.Add(newRow)
                    Me.xDataSet.Tables("vew_TxData_32").AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xSupplierBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.Customer Then
            ' The Customer branch checks permission before calling Void.
            Dim xCustomerBiz As New clsCustomer(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                If Me.Checking_Permission(Me._MasterFile) = False Then
                    xCustomerBiz = Nothing
                    Exit Sub
                End If

                ' Only the exact success sentence counts; on any other result the row stays in the
                ' grid and no message is shown.
                If xCustomerBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xCustomerBiz.Column.RUN_NO)) = "Void Customer Successful" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_CUSTOMER, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' LookupCustomer receives the copy before the row is removed from
                    ' xGridDataSet.
                    newRow = Me.xDataSet.Tables(Tables.LookupCustomer).NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables(Tables.LookupCustomer).Rows.Add(newRow)
                    Me.xDataSet.Tables(Tables.LookupCustomer).AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xCustomerBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.ItemCategory Then
            ' The Item Category branch calls Void without a permission check.
            Dim xItemCategoryBiz As New clsItemCategory(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                ' Success is the same single-letter result used by the Supplier, Tax Scheme and
                ' Cost Center branches.
                If xItemCategoryBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xItemCategoryBiz.Column.RUN_NO)) = "T" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_ITEM_CAT, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' As in the Supplier branch, the target table is named by a literal string and
                    ' must exist in xDataSet for NewRow to work.
                    newRow = Me.xDataSet.Tables("vew_TxData_62").NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables("vew_TxData_62").Rows.Add(newRow)
                    Me.xDataSet.Tables("vew_TxData_62").AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xItemCategoryBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.ItemGroup Then
            ' The Item Group branch calls Void without a permission check.
            Dim xItemGroupBiz As New clsItemGroup(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                ' Success is the exact word returned by the item group business object.
                If xItemGroupBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xItemGroupBiz.Column.RUN_NO)) = "Success" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_ITEM_GROUP, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' LookupGroup receives the voided row by position-based copy.
                    newRow = Me.xDataSet.Tables(Tables.LookupGroup).NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables(Tables.LookupGroup).Rows.Add(newRow)
                    Me.xDataSet.Tables(Tables.LookupGroup).AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xItemGroupBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.ShipMethod Then
            ' The Ship Method branch calls Void without a permission check.
            Dim xShipMethodBiz As New clsShippingMethod(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                If xShipMethodBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xShipMethodBiz.Column.RUN_NO)) = "" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_SHIP_METHOD, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' LookupShippingMethod receives the copy, and the grid row is then removed and
                    ' both tables accepted.
                    newRow = Me.xDataSet.Tables(Tables.LookupShippingMethod).NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables(Tables.LookupShippingMethod).Rows.Add(newRow)
                    Me.xDataSet.Tables(Tables.LookupShippingMethod).AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xShipMethodBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.ShipTerm Then
            ' The Ship Term branch calls Void without a permission check.
            Dim xShipTermBiz As New clsShippingTerm(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                ' Success is the exact result text compared here; anything else leaves both data
                ' sets unchanged.
                If xShipTermBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xShipTermBiz.Column.RUN_NO)) = "TR_OK" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_SHIP_TERM, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' LookupShippingTerm receives the voided row before its removal from the grid.
                    newRow = Me.xDataSet.Tables(Tables.LookupShippingTerm).NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables(Tables.LookupShippingTerm).Rows.Add(newRow)
                    Me.xDataSet.Tables(Tables.LookupShippingTerm).AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xShipTermBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.TaxScheme Then
            ' The Tax Scheme branch calls Void without a permission check.
            Dim xTaxSchemeBiz As New clsTaxScheme(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                If xTaxSchemeBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xTaxSchemeBiz.Column.RUN_NO)) = "T" Then
                    ' The message is joined from two resource parts with the company name in
                    ' brackets between them, so part1 "Voided for " and name ABC give "Voided for
                    ' (ABC)" followed by part2.
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_TAX_part1 & _
                                  "(" & gApp.CompanyName & ")" & My.Resources.Msg_GENERAL_VIEWER_VOID_TAX_part2, _
                                  My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' The target table is named by a literal string, so it must exist in xDataSet
                    ' or NewRow fails.
                    newRow = Me.xDataSet.Tables("vew_TxData_15").NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables("vew_TxData_15").Rows.Add(newRow)
                    Me.xDataSet.Tables("vew_TxData_15").AcceptChanges()

                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xTaxSchemeBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.CostCenter Then
            ' The Cost Center branch calls Void without a permission check and uses the same
            ' single-letter success result.
            Dim xCostCenterBiz As New clsCostCenter(gApp.DbServer)
            If Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle) IsNot Nothing Then
                If xCostCenterBiz.Void(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).Item(xCostCenterBiz.Column.RUN_NO)) = "T" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_VOID_COST_CENTER, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim newRow As DataRow
                    ' The cost center copy also goes to a table named by a literal string, which
                    ' xDataSet must contain.
                    newRow = Me.xDataSet.Tables("vew_TxData_113").NewRow()
                    newRow.ItemArray = Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle).ItemArray
                    Me.xDataSet.Tables("vew_TxData_113").Rows.Add(newRow)
                    Me.xDataSet.Tables("vew_TxData_113").AcceptChanges()

                    ' Removing the focused row from the first grid table takes it out of the grid,
                    ' and AcceptChanges commits the table state.
                    Me.xGridDataSet.Tables(0).Rows.Remove(Me.GridViewData.GetDataRow(Me.GridViewData.FocusedRowHandle))
                    Me.xGridDataSet.Tables(0).AcceptChanges()
                    newRow = Nothing
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                             My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
            End If
            xCostCenterBiz = Nothing

        ElseIf Me._MasterFile = Me.MasterFile.POSMachine Then

        End If
    End Sub

#End Region

End Class
