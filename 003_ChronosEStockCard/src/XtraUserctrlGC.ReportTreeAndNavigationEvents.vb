' Handlers for the stock-card report screen: clicking a grid cell drills into a detail dataset,
' and the report tree, date editors and navigation pane respond to mouse, keyboard and state
' events. RepButtonEdit_Click reads the current report type and the focused grid cell, builds a
' drill-down command text, asks clsReports to fill a DataSet and opens XtraFrmReportSub modally
' when rows come back. MouseDown on the tree sets m_bMouseClick before MouseClick reads it, so
' presses on gray nodes are ignored. AfterSelect clears any selection that lands on a gray node.
Imports System.Globalization
Imports System.IO
Imports System.Math
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraWizard
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout.Utils

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Created anew on each drill-down click; it fills the DataSet passed to each query method.
    ''' </summary>
    Private rptClsObj As clsReports
    ''' <summary>
    ''' Cleared whenever the payment filter changes.
    ''' </summary>
    Private strReportSQL As String
    ''' <summary>
    ''' Set by the tree's MouseDown when the pressed node is gray. MouseClick, which fires after it,
    ''' then exits at once.
    ''' </summary>
    Private m_bMouseClick As Boolean

#Region " Report "

    ''' <summary>
    ''' Branches on m_strReportType. Each branch builds a command string from the focused row, fills
    ''' strDrilDownDSName and shows the sub-report only when table 0 has rows. Report types not
    ''' listed here do nothing.
    ''' </summary>
    Private Sub RepButtonEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepButtonEdit.Click
        rptClsObj = New clsReports()
        ' Every branch fills and checks this one DataSet. When no query runs, it keeps zero tables
        ' and the Tables.Count test ends the click.
        Dim strDrilDownDSName As New DataSet
        Select Case m_strReportType
            Case enumReportName.rptPurchaseHistOrder.ToString
                ' The row's code is put inside single quotes, and each embedded quote is doubled.
                ' For example, O'Neil becomes 'O''Neil'.
                Dim strPath As String = "" & "LoadReportsDrillDown @strQueryType='GetSupplierItem'," & "@strSupp='" & (gv.GetRowCellValue(gv.FocusedRowHandle, "DocDtl_SuppCode")).ToString.Replace("'", "''") & "'"
                rptClsObj.GetSupplierItem(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath)
                If Not strDrilDownDSName Is Nothing Then
                    If strDrilDownDSName.Tables.Count = 0 Then Exit Sub
                    If strDrilDownDSName.Tables(0).Rows.Count = 0 Then Exit Sub
                    ' The dataset and report type go to the constructor and are then set again
                    ' through properties before the modal dialog opens.
                    Dim frmRptSub As New XtraFrmReportSub(strDrilDownDSName, m_strReportType, "", Nothing)
                    frmRptSub.MasterDataset = strDrilDownDSName
                    frmRptSub.ReportType = m_strReportType
                    frmRptSub.ShowDialog()
                End If

            Case enumReportName.rptSalesHistOrder.ToString
                Dim strPath As String = "" & "LoadReportsDrillDown @strQueryType='GetCustomerItem'," & "@strCust='" & (gv.GetRowCellValue(gv.FocusedRowHandle, "DocDtl_CustCode")).ToString.Replace("'", "''") & "'"
                rptClsObj.GetCustomerItem(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath)
                If Not strDrilDownDSName Is Nothing Then
                    If strDrilDownDSName.Tables.Count = 0 Then Exit Sub
                    If strDrilDownDSName.Tables(0).Rows.Count = 0 Then Exit Sub
                    Dim frmRptSub As New XtraFrmReportSub(strDrilDownDSName, m_strReportType, "", Nothing)
                    frmRptSub.MasterDataset = strDrilDownDSName
                    frmRptSub.ReportType = m_strReportType
                    frmRptSub.ShowDialog()
                End If

            Case enumReportName.rptInvMaster.ToString
                Dim strPath As String = "" & "LoadReportsDrillDown @strQueryType='GetLocationFixedItem'," & "@strLocn='" & (gv.GetRowCellValue(gv.FocusedRowHandle, "ItemLocn_LocnCode")).ToString.Replace("'", "''") & "'"
                rptClsObj.GetLocationFixedItem(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath)
                If Not strDrilDownDSName Is Nothing Then
                    If strDrilDownDSName.Tables.Count = 0 Then Exit Sub
                    If strDrilDownDSName.Tables(0).Rows.Count = 0 Then Exit Sub
                    Dim frmRptSub As New XtraFrmReportSub(strDrilDownDSName, m_strReportType, "", Nothing)
                    frmRptSub.MasterDataset = strDrilDownDSName
                    frmRptSub.ReportType = m_strReportType
                    frmRptSub.ShowDialog()
                End If

            Case enumReportName.rptInvNavPack.ToString
                Dim strPath As String = "" & "LoadReportsDrillDown @strQueryType='GetItemPacking'," & "@strItemCode='" & (gv.GetRowCellValue(gv.FocusedRowHandle, "Item_Code")).ToString.Replace("'", "''") & "'"
                ' The focused column picks the lookup: packing, UOM matrix or alternate items. For
                ' any other column no query runs, and the click ends at the table-count check.
                If gv.FocusedColumn.FieldName = "Item_PackDesc" Then
                    rptClsObj.GetItemPacking(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath)
                ElseIf gv.FocusedColumn.FieldName = "Item_UOM" Then
                    rptClsObj.GetItemUOMMatrix(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath)
                ElseIf gv.FocusedColumn.FieldName = "Item_AltCode1" Then
                    rptClsObj.GetAlternateItems(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath, -1)
                End If
                If Not strDrilDownDSName Is Nothing Then
                    If strDrilDownDSName.Tables.Count = 0 Then Exit Sub
                    If strDrilDownDSName.Tables(0).Rows.Count = 0 Then Exit Sub
                    Dim frmRptSub As New XtraFrmReportSub(strDrilDownDSName, m_strReportType, "", Nothing)
                    frmRptSub.MasterDataset = strDrilDownDSName
                    frmRptSub.ReportType = m_strReportType
                    frmRptSub.ShowDialog()
                End If

            Case enumReportName.rptAlertInventory.ToString
                Dim strPath As String = "" & "LoadReportsDrillDown @strQueryType='GetAlertItemDetailsReports'," & "@strItemCode='" & (gv.GetRowCellValue(gv.FocusedRowHandle, "Item_Code")).ToString.Replace("'", "''") & "'"
                ' Field names of six characters or fewer are turned into a date with CDate, and
                ' only the month goes as @intMonth. A name in dd/MM/yyyy form has 10 characters,
                ' so it takes the full-date branch.
                If gv.FocusedColumn.FieldName.Length <= 6 Then
                    strPath = strPath & ",@intMonth=" & CStr(CDate(gv.FocusedColumn.FieldName).Month)
                Else
                    Dim dtColumnDate As Date
                    ' Names that IsDate accepts must be in dd/MM/yyyy form, or ParseExact throws a
                    ' FormatException. Names IsDate rejects are not dates, so the click does
                    ' nothing.
                    If IsDate(gv.FocusedColumn.FieldName) Then
                        dtColumnDate = Date.ParseExact(gv.FocusedColumn.FieldName, "dd/MM/yyyy", CultureInfo.InvariantCulture.DateTimeFormat)
                    Else
                        Exit Sub
                    End If
                    ' The parsed column date is sent in the global display format, not as the
                    ' column name.
                    strPath = strPath & ",@dtDate='" & Format(dtColumnDate, gsDisplayFormat) & "'"
                End If

                ' The row's alert type picks the detail query. LOWSTK, OUTSTK and BEYOND share the
                ' inventory query, NRMLSL and EXPSL share the shelf-life query, and RESNS uses the
                ' reserve query. Any other code runs no query, so nothing opens.
                Select Case gv.GetRowCellValue(gv.FocusedRowHandle, "AlertType_Code").ToString
                    Case "LOWSTK"
                        rptClsObj.GetAlertInventoryDetailsReports(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath, -1)
                    Case "OUTSTK"
                        rptClsObj.GetAlertInventoryDetailsReports(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath, -1)
                    Case "BEYOND"
                        rptClsObj.GetAlertInventoryDetailsReports(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath, -1)
                    Case "NRMLSL"
                        rptClsObj.GetAlertShelfLifeDetailsReports(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath, -1)
                    Case "EXPSL"
                        rptClsObj.GetAlertShelfLifeDetailsReports(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath, -1)
                    Case "RESNS"
                        rptClsObj.GetAlertItemReserveDetailsReports(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath, -1)

                End Select

                If Not strDrilDownDSName Is Nothing Then
                    If strDrilDownDSName.Tables.Count = 0 Then Exit Sub
                    If strDrilDownDSName.Tables(0).Rows.Count = 0 Then Exit Sub
                    Dim frmRptSub As New XtraFrmReportSub(strDrilDownDSName, m_strReportType, "", Nothing)
                    frmRptSub.MasterDataset = strDrilDownDSName
                    frmRptSub.ReportType = m_strReportType
                    frmRptSub.ShowDialog()
                End If

            Case enumReportName.rptInvoiceSummary.ToString
                ' Here the value is passed through Common.parseNull rather than having quotes
                ' doubled, and a different procedure and parameter names are used.
                Dim strPath As String = "" & "XStr_LoadDrilDownReports @strQryTyp='GetInvoiceAndDOSummaryDetails'," & "@strQryCond='" & Common.parseNull((gv.GetRowCellValue(gv.FocusedRowHandle, "DocDtl_No_Ext")).ToString) & "'"
                ' First pass: loads invoice detail rows into the DataSet. These rows decide which
                ' stock documents the summary will include.
                rptClsObj.GetInvoiceAndDOSummaryDetails(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, strDrilDownDSName, strPath, -1)

                Dim selection As String
                ' The detail rows become an IN list on DocDtl_StkDocCode, taken from the
                ' gv_Ship_Qty column. With no detail rows, a fixed-literal equality filter is
                ' used, so the IN list is never built from an empty table.
                If strDrilDownDSName.Tables("TmpInvoiceDetails").Rows.Count > 0 Then
                    selection = "[DocDtl_StkDocCode] IN (" & rptClsObj.GetFilterStringByMasterTable(strDrilDownDSName.Tables("TmpInvoiceDetails"), "gv_Ship_Qty") & ")"
                Else
                    selection = "DocDtl_StkDocCode ='XXXXXXXXXX'"
                End If

                ' Second pass: fills the same DataSet with the summary for the current user using
                ' that filter. The TmpGRows and TmpFilter tables must both exist before the
                ' sub-report opens.
                rptClsObj.GetInvoiceAndDOSummary(Common.gsCurrentCompanyConStr, Common.gsCurrentBranchConStr, Common.gCurrentUser.UserID, strDrilDownDSName, selection, -1)
                If Not strDrilDownDSName Is Nothing Then
                    If strDrilDownDSName.Tables("TmpGRows") Is Nothing Then Exit Sub
                    If strDrilDownDSName.Tables("TmpFilter") Is Nothing Then Exit Sub
                    If Not strDrilDownDSName Is Nothing Then
                        If strDrilDownDSName.Tables.Count = 0 Then Exit Sub
                        If strDrilDownDSName.Tables(0).Rows.Count = 0 Then Exit Sub
                        Dim frmRptSub As New XtraFrmReportSub(strDrilDownDSName, m_strReportType, "", Nothing)
                        frmRptSub.MasterDataset = strDrilDownDSName
                        frmRptSub.ReportType = m_strReportType
                        frmRptSub.ShowDialog()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs when the grid loads a layout saved under an earlier version. It acts only when that
    ''' version is non-empty, a report type is set and the version is below gsReleaseNoCurrent.
    ''' </summary>
    Private Sub GridView_layoutupgrade(sender As Object, e As LayoutUpgadeEventArgs) Handles gv.LayoutUpgrade
        If e.PreviousVersion.Trim <> String.Empty Then
            If m_strReportType.Trim <> String.Empty Then
                If e.PreviousVersion < gsReleaseNoCurrent Then
                    ' For the invoice summary, the two amount columns are shown again even if the
                    ' saved layout hid them. Each exists-check keeps a missing column from being
                    ' touched.
                    If m_strReportType = "rptInvoiceSummary" Then
                        If Not gv.Columns.ColumnByFieldName("DocDtl_TxnAmt") Is Nothing Then
                            gv.Columns("DocDtl_TxnAmt").Visible = True
                            ' A VisibleIndex beyond the current visible count puts the column
                            ' after all visible ones, at the right-hand end.
                            gv.Columns("DocDtl_TxnAmt").VisibleIndex = gv.VisibleColumns.Count + 1
                        End If
                        If Not gv.Columns.ColumnByFieldName("DocDtl_PaidAmt") Is Nothing Then
                            gv.Columns("DocDtl_PaidAmt").Visible = True
                            gv.Columns("DocDtl_PaidAmt").DisplayFormat.FormatType = FormatType.Numeric
                            ' "n" is the standard numeric format: group separators and the
                            ' culture's default decimals.
                            gv.Columns("DocDtl_PaidAmt").DisplayFormat.FormatString = "n"
                            gv.Columns("DocDtl_PaidAmt").VisibleIndex = gv.VisibleColumns.Count + 1
                        End If
                    End If
                End If
            End If
        End If

    End Sub

#End Region

#Region " Navi Control Events "

    ''' <summary>
    ''' Hides every column whose field name starts with FromDtl or ToDtl. This happens only when an
    ''' ignore value is given and no saved XML layout exists for this report, user and level.
    ''' </summary>
    Private Sub SetIgnoreColumns(ByRef gv As GridView, ByVal sIgnoreColumn As String, ByVal sRept As String, ByVal sUSERID As String, ByVal UsernLevel As Integer)
        If gv Is Nothing Then Exit Sub

        If sIgnoreColumn Is Nothing = True Then Exit Sub
        If sIgnoreColumn.Trim = String.Empty Then Exit Sub

        ' The layout file name joins report name, user ID and level with no separator. An existing
        ' file makes the saved layout win over this column hiding.
        If System.IO.File.Exists(gsAppPath & "\Xml\" & sRept & sUSERID & UsernLevel.ToString) = True Then
            Exit Sub
        End If

        Dim sArr As String
        sArr = sIgnoreColumn.ToUpper.Trim

        ' The trimmed, upper-cased ignore value is compared with the text of the grouped-columns
        ' collection and of the first column. A match on either applies the same hiding, and any
        ' other value changes nothing.
        Select Case sArr
            Case gv.GroupedColumns.ToString
                Dim lColumn As DevExpress.XtraGrid.Columns.GridColumn
                For Each lColumn In gv.Columns
                    If lColumn.FieldName.StartsWith("FromDtl") = True Or lColumn.FieldName.StartsWith("ToDtl") = True Then
                        lColumn.Visible = False
                    End If
                Next

            Case gv.Columns.Item(0).ToString
                Dim lColumn As DevExpress.XtraGrid.Columns.GridColumn
                For Each lColumn In gv.Columns
                    If lColumn.FieldName.StartsWith("FromDtl") = True Or lColumn.FieldName.StartsWith("ToDtl") = True Then
                        lColumn.Visible = False
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Acts only on clicks that land on a node's label. Gray nodes and the root node are skipped;
    ''' any other label is selected and passed by its trimmed text to MenuReportClick under a wait
    ''' cursor.
    ''' </summary>
    Private Sub tvreport_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tvreport.MouseClick
        If m_bMouseClick = True Then Exit Sub

        Dim oldNode As TreeNode = Me.tvreport.SelectedNode
        Dim location As System.Windows.Forms.TreeViewHitTestInfo
        location = Me.tvreport.HitTest(e.X, e.Y)

        If System.Windows.Forms.TreeViewHitTestLocations.Label = location.Location Then
            If Not location.Node Is Nothing Then
                If location.Node.ForeColor = Color.Gray Then
                    Exit Sub
                End If

                ' Selecting before the root check means a click on the root still moves the
                ' selection there without loading a report.
                Me.tvreport.SelectedNode = location.Node

                If location.Node.Text.Equals(gc_RootTreeNode) Then
                    Exit Sub
                End If

                Me.Cursor = Cursors.WaitCursor
                MenuReportClick(location.Node.Text.Trim())
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter on a node with children toggles it, expanding when collapsed and collapsing the whole
    ''' subtree otherwise, and then loads the node's report. Leaf nodes just load. Gray nodes have
    ''' their selection cleared by the AfterSelect handler, so the null check stops them.
    ''' </summary>
    Private Sub tvreport_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tvreport.KeyDown
        If e.KeyCode = Keys.Return Then
            If Me.tvreport.SelectedNode Is Nothing Then Exit Sub
            If Me.tvreport.SelectedNode.GetNodeCount(True) > 0 Then
                If Me.tvreport.SelectedNode.IsExpanded = False Then
                    Me.tvreport.SelectedNode.Expand()
                Else
                    Me.tvreport.SelectedNode.Collapse(True)
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            MenuReportClick(Me.tvreport.SelectedNode.Text.Trim())
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the editor formats its value and applies gsDisplayFormat to the display
    ''' format, edit format and mask. A change to the global format shows up on the next format
    ''' pass.
    ''' </summary>
    Private Sub updEndDate_FormatEditValue(sender As Object, e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs) Handles updEndDate.FormatEditValue

        updEndDate.Properties.DisplayFormat.FormatString = gsDisplayFormat
        updEndDate.Properties.DisplayFormat.FormatType = FormatType.DateTime
        updEndDate.Properties.EditFormat.FormatString = gsDisplayFormat
        updEndDate.Properties.EditFormat.FormatType = FormatType.DateTime
        updEndDate.Properties.EditMask = gsDisplayFormat

    End Sub
    ''' <summary>
    ''' Does the same as the end-date handler, for the start-date editor.
    ''' </summary>
    Private Sub updStartDate_FormatEditValue(sender As Object, e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs) Handles updStartDate.FormatEditValue

        updStartDate.Properties.DisplayFormat.FormatString = gsDisplayFormat
        updStartDate.Properties.DisplayFormat.FormatType = FormatType.DateTime
        updStartDate.Properties.EditFormat.FormatString = gsDisplayFormat
        updStartDate.Properties.EditFormat.FormatType = FormatType.DateTime
        updStartDate.Properties.EditMask = gsDisplayFormat

    End Sub

    ''' <summary>
    ''' Only collapsing is handled: the pane gets a flat look with no border. Nothing here puts the
    ''' style back when it expands.
    ''' </summary>
    Private Sub NavBarControl_NavPaneStateChanged(sender As Object, e As System.EventArgs) Handles NavBarControl.NavPaneStateChanged
        If NavBarControl.OptionsNavPane.NavPaneState = NavPaneState.Collapsed Then
            NavBarControl.LookAndFeel.SetFlatStyle()
            NavBarControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        End If
    End Sub

#End Region

    Private Sub cbPayment_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPayment.EditValueChanged
        strReportSQL = ""
    End Sub

    ''' <summary>
    ''' Handles AfterSelect: any node drawn in gray is deselected at once, so it can never stay the
    ''' selected node.
    ''' </summary>
    Private Sub tvreport_NodeClick(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvreport.AfterSelect
        If e.Node.ForeColor = Color.Gray Then
            tvreport.SelectedNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs before MouseClick. A press on a gray node hides the selection highlight and sets the
    ''' flag that MouseClick checks. A press on any other node clears the flag, and a press on empty
    ''' space leaves both unchanged.
    ''' </summary>
    Private Sub tvReport_NodeMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tvreport.MouseDown

        Dim tree As TreeView = tvreport
        Dim node As TreeNode = tree.GetNodeAt(New Point(e.X, e.Y))
        If Not node Is Nothing Then
            If node.ForeColor = Color.Gray Then
                tvreport.HideSelection = True
                m_bMouseClick = True
            Else
                tvreport.HideSelection = False
                m_bMouseClick = False
            End If
        End If

    End Sub

#Region "ENUM"
    ''' <summary>
    ''' Payment filter choices.
    ''' </summary>
    Private Enum Payment
        All
        Outstanding
        FullPaid
    End Enum
    ''' <summary>
    ''' Date-range presets; Custom stands for a range that is not one of the fixed presets.
    ''' </summary>
    Private Enum Range
        Today
        Yesterday
        ThisWeek
        ThisWeekToDate
        LastWeek
        Last7Days
        ThisMonth
        ThisMonthToDate
        LastMonth
        ThisQuarter
        ThisQuarterToDate
        LastQuarter
        ThisYear
        ThisYearToDate
        LastYear
        Custom
    End Enum
#End Region

End Class
