' Shows a caller-supplied DataSet in a DevExpress grid, shaped according to a report-type string,
' and offers print preview and close. The constructor or the properties store the dataset, report
' type, report name and an optional external grid, and Load reads them once. Load restores the
' saved form and grid layouts for the current user, localizes the form, binds a copy of the
' dataset, and then drops its reference to the original. Closing the form saves both layouts under
' keys built from the form name and the report type. Preview prints the external grid when one was
' given, otherwise this form's own grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI

Partial Public Class XtraFrmReportSub
    Dim rpt As clsReports = Nothing
    ''' <summary>
    ''' Source data read once by Load. Load sets it to Nothing after binding, so reading
    ''' MasterDataset after a successful load returns Nothing.
    ''' </summary>
    Private _MasterDataset As DataSet
    Private _ReportType As String
    Private _ReportName As String
    ''' <summary>
    ''' Optional grid owned by the caller. When it is set, cmdPreview_Click prints this grid instead
    ''' of the form's gc, and its own row count decides whether printing goes ahead.
    ''' </summary>
    Private _GridControl As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Only stores its arguments, so nothing is bound until Load runs. The report type picks the
    ''' binding branch in Load and also keys the saved grid layout, which lets each report type keep
    ''' its own column layout per user.
    ''' </summary>
    Public Sub New(ByVal ds As DataSet, ByVal strReportType As String, Optional ByVal strReportName As String = "", Optional ByVal GridControl As DevExpress.XtraGrid.GridControl = Nothing)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._MasterDataset = ds
        Me._ReportType = strReportType
        Me._GridControl = GridControl
        Me._ReportName = strReportName
    End Sub

    ''' <summary>
    ''' Leaves every field Nothing. Callers must set the properties before the form loads, or Load
    ''' binds nothing. With no report type, the grid layout key is just "InvGridLayout_".
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Only has an effect when set before Load, which copies it and then clears it.
    ''' </summary>
    Public Property MasterDataset As DataSet
        Get
            Return _MasterDataset
        End Get
        Set(ByVal value As DataSet)
            _MasterDataset = value
        End Set
    End Property

    Public Property ReportType As String
        Get
            Return _ReportType
        End Get
        Set(ByVal value As String)
            _ReportType = value
        End Set
    End Property

    Public Property ReportName As String
        Get
            Return _ReportName
        End Get
        Set(ByVal value As String)
            _ReportName = value
        End Set
    End Property

    ''' <summary>
    ''' Set this when a grid on another form should be printed instead of the rows shown here.
    ''' </summary>
    Public Property GridControl As DevExpress.XtraGrid.GridControl
        Get
            Return _GridControl
        End Get
        Set(ByVal value As DevExpress.XtraGrid.GridControl)
            _GridControl = value
        End Set
    End Property

    ''' <summary>
    ''' The references are cleared before the layouts are saved. The saves only use LayoutControl1,
    ''' gv and ReportType, none of which is cleared, so the order is harmless.
    ''' </summary>
    Private Sub XtraFrmReportSub_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me._GridControl = Nothing
        rpt = Nothing
        _MasterDataset = Nothing

        'save grid layout to the database
        Call SaveFormsLayout(Me.LayoutControl1, Me.Name & "_", CurrentUser.UserID, ConnectionString)
        ' The key includes ReportType, so a layout saved here is restored by the matching
        ' LoadGridLayout call in Load for the same report type and user.
        Call SaveGridLayout(Me.gv, "InvGridLayout_" & Me.ReportType, CurrentUser.UserID, ConnectionString)
    End Sub

    Private Sub XtraFrmReportSub_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter closes the form. The KeyPressEventArgs is passed on as plain EventArgs, which
        ' cmdClose_Click ignores.
        If e.KeyChar = vbCr Then Call cmdClose_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Order matters here: skin and layouts are applied before data is bound, and the grid skin is
    ''' applied last. The grid skin step is skipped if binding throws.
    ''' </summary>
    Private Sub XtraFrmReportSub_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Common.ApplyDefaultSkin(Me)
        Call Common.setActiveBackColor(Me)

        'load grid layout from the database
        Dim bLayoutLoaded As Boolean = LoadFormsLayout(Me.LayoutControl1, Me.Name & "_", CurrentUser.UserID, ConnectionString)
        ' The flag given to the localizer follows whether a saved form layout was found and
        ' restored.
        If bLayoutLoaded Then
            Dim clsLocal As New clsChronosLocalization(Me, True)
            clsLocal.Localize()
        Else
            ' With no saved layout, the form shows its default layout, so the padding-upgrade flag
            ' is cleared to make the upgrade below run again for it.
            If My.Settings.UpgFrmReportSubPad Then
                My.Settings.UpgFrmReportSubPad = False
            End If
            Dim clsLocal As New clsChronosLocalization(Me, False)
            clsLocal.Localize()
        End If

        Call LoadGridLayout(Me.gv, "InvGridLayout_" & Me.ReportType, CurrentUser.UserID, ConnectionString)
        ' The padding upgrade runs only while the setting is False and then sets it True, so it
        ' runs once per reset.
        If Not My.Settings.UpgFrmReportSubPad Then
            Call clsUpgradePadding.UpgradePad(Me.LayoutControl1, PaddingSetting)
            My.Settings.UpgFrmReportSubPad = True
        End If
        Try
            ' A missing dataset or one with no tables leaves the grid unbound, and the form opens
            ' empty.
            If Not (_MasterDataset Is Nothing) Then
                If Not _MasterDataset.Tables.Count = 0 Then
                    Dim ds2 As New DataSet
                    ' Works on a copy, so the relations and columns added below never change the
                    ' caller's dataset.
                    ds2 = _MasterDataset.Copy
                    Select Case Me._ReportType
                        Case "Last Inventory Date and No Purchases"
                            ' The branch depends on a "Purchase" table in the source dataset, but
                            ' all later lookups of "Purchase" go through ds2.
                            If Not _MasterDataset.Tables("Purchase") Is Nothing Then
                                ds2 = New DataSet
                                ds2.Tables.Add("OnHandDate")
                                ds2.Tables("OnHandDate").Columns.Add("ItemUPC")
                                ds2.Tables("OnHandDate").Columns.Add("LastOnHandDate")
                                ds2.Tables("OnHandDate").Columns.Add("BranchCode")

                                Dim ds1 As DataTable = _MasterDataset.Tables("OnHand")
                                ' For each OnHand row, the inner loop visits every ds2 "Purchase"
                                ' row. Rows are compared as text on ItemUPC and VendorBranchCode,
                                ' so DBNull and an empty string count as equal. The on-hand date
                                ' text becomes both a column name and the value written into it.
                                ' For example, two OnHand rows with the same date text share one
                                ' column, while a third row with a different date adds a second
                                ' column.
                                For i As Integer = 0 To ds1.Rows.Count - 1
                                    Dim fileExists As Boolean = False
                                    For future As Integer = 0 To ds2.Tables("Purchase").Rows.Count - 1
                                        If ds2.Tables("Purchase").Rows(future).Item("ItemUPC").ToString = ds1.Rows(i).Item("ItemUPC").ToString _
                                        And ds2.Tables("Purchase").Rows(future).Item("VendorBranchCode").ToString = ds1.Rows(i).Item("VendorBranchCode").ToString Then
                                            ' Checks the column by name before adding it, because
                                            ' Columns.Add throws if a column with that name
                                            ' already exists.
                                            If ds2.Tables("Purchase").Columns(ds1.Rows(i).Item("LastOnHandDate").ToString) Is Nothing Then
                                                ds2.Tables("Purchase").Columns.Add(ds1.Rows(i).Item("LastOnHandDate").ToString)
                                            End If
                                            ds2.Tables("Purchase").Rows(future)(ds1.Rows(i).Item("LastOnHandDate").ToString) = ds1.Rows(i).Item("LastOnHandDate").ToString
                                            ' Marks that at least one row matched. The loop keeps
                                            ' going, so every matching row gets the date, not only
                                            ' the first.
                                            fileExists = True
                                        End If
                                    Next
                                    ' OnHand rows with no match are appended as new rows. The new
                                    ' row carries the UPC, vendor branch, branch code and the date
                                    ' in its own date column, and every other column is left
                                    ' empty.
                                    If Not fileExists Then
                                        If ds2.Tables("Purchase").Columns(ds1.Rows(i).Item("LastOnHandDate").ToString) Is Nothing Then
                                            ds2.Tables("Purchase").Columns.Add(ds1.Rows(i).Item("LastOnHandDate").ToString)
                                        End If
                                        Dim dr As DataRow
                                        dr = ds2.Tables("Purchase").NewRow
                                        dr.Item("ItemUPC") = ds1.Rows(i).Item("ItemUPC").ToString
                                        dr.Item("VendorBranchCode") = ds1.Rows(i).Item("VendorBranchCode").ToString
                                        dr.Item("BranchCode") = ds1.Rows(i).Item("BranchCode").ToString
                                        dr(ds1.Rows(i).Item("LastOnHandDate").ToString) = ds1.Rows(i).Item("LastOnHandDate").ToString
                                        ds2.Tables("Purchase").Rows.Add(dr)
                                    End If
                                Next
                                ds1 = Nothing
                            End If
                            ' Binds the first table of ds2 through a DataView, so the grid's
                            ' sorting and filtering go through that view.
                            Dim MasterView = New DataViewManager(ds2)
                            Dim dv As DataView = MasterView.CreateDataView(ds2.Tables(0))
                            gc.DataSource = dv
                            gv.OptionsView.ColumnAutoWidth = False
                            gv.BestFitColumns()
                        Case "SMA"
                            ' SMA builds a master-detail grid. By default, Relations.Add also
                            ' creates a unique constraint on tMaster.ItemUPC and a foreign key on
                            ' tDetails.ItemUPC. Duplicate master UPCs, or detail UPCs with no
                            ' master, make it throw, and the Catch below then leaves the form
                            ' unbound.
                            Dim dtCol1 As DataColumn = ds2.Tables("tMaster").Columns("ItemUPC")
                            Dim dtCol2 As DataColumn = ds2.Tables("tDetails").Columns("ItemUPC")
                            ds2.Relations.Add("MasterDetails", dtCol1, dtCol2)

                            ' The master table is bound directly rather than through a DataView,
                            ' so the grid can follow the "MasterDetails" relation to the child
                            ' rows. ForceInitialize creates the master columns so the lookups
                            ' below can find them.
                            gc.DataSource = ds2.Tables("tMaster")
                            gc.ForceInitialize()
                            Dim gvDetails As New GridView(gc)
                            gvDetails.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
                            gvDetails.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
                            gvDetails.OptionsView.ColumnAutoWidth = False
                            gvDetails.OptionsBehavior.Editable = False
                            gvDetails.BestFitColumns()
                            gv.OptionsView.RowAutoHeight = True

                            ' The level name must equal the relation name "MasterDetails" for the
                            ' grid to use gvDetails for the child rows.
                            gc.LevelTree.Nodes.Add("MasterDetails", gvDetails)
                            ' Creates the detail columns from tDetails, so the detail formatting
                            ' lookups below find them.
                            gvDetails.PopulateColumns(ds2.Tables("tDetails"))

                            ' Loads a second, shared layout on top of the report-type layout
                            ' restored earlier, so this one wins for any setting both contain.
                            LoadGridLayout(Me.gv, "InvGridLayoutSub_ItemSelect", CurrentUser.UserID, ConnectionString)

                            If Not gv.Columns("Balance") Is Nothing Then
                                gv.Columns("Balance").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                                gv.Columns("Balance").DisplayFormat.FormatString = Currency_Format
                            End If

                            ' Positions 15 to 20 are formatted by index rather than by name, so
                            ' they depend on the column order of tMaster after the layout is
                            ' loaded.
                            If Not gv.Columns(15) Is Nothing Then
                                gv.Columns(15).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gv.Columns(15).DisplayFormat.FormatString = "{0:" & CurrFormat & "}"
                            End If
                            If Not gv.Columns(16) Is Nothing Then
                                gv.Columns(16).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gv.Columns(16).DisplayFormat.FormatString = "{0:" & CurrFormat & "}"
                            End If
                            If Not gv.Columns(17) Is Nothing Then
                                gv.Columns(17).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gv.Columns(17).DisplayFormat.FormatString = "{0:" & CurrFormat & "}"
                            End If
                            If Not gv.Columns(18) Is Nothing Then
                                gv.Columns(18).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gv.Columns(18).DisplayFormat.FormatString = "{0:" & CurrFormat & "}"
                            End If
                            If Not gv.Columns(19) Is Nothing Then
                                gv.Columns(19).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gv.Columns(19).DisplayFormat.FormatString = "{0:" & CurrFormat & "}"
                            End If
                            If Not gv.Columns(20) Is Nothing Then
                                gv.Columns(20).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gv.Columns(20).DisplayFormat.FormatString = "{0:" & CurrFormat & "}"
                            End If

                            If Not gv.Columns("Total") Is Nothing Then
                                gv.Columns("Total").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gv.Columns("Total").DisplayFormat.FormatString = "{0:" & CurrFormat & "}"

                            End If

                            If Not gvDetails.Columns("Quantity") Is Nothing Then
                                gvDetails.Columns("Quantity").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gvDetails.Columns("Quantity").DisplayFormat.FormatString = "{0:" & CurrFormat & "}"
                            End If

                            If Not gvDetails.Columns("ApprovedQty") Is Nothing Then
                                gvDetails.Columns("ApprovedQty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gvDetails.Columns("ApprovedQty").DisplayFormat.FormatString = "{0:" & CurrFormat & "}"
                            End If

                            If Not gvDetails.Columns("SupplyByInventory") Is Nothing Then
                                gvDetails.Columns("SupplyByInventory").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                ' The "{0:0}" format shows whole numbers. For example, 12.6
                                ' displays as 13, while sorting and totals still use the stored
                                ' value.
                                gvDetails.Columns("SupplyByInventory").DisplayFormat.FormatString = "{0:0}"
                            End If

                            If Not gvDetails.Columns(DetailQtyFieldName) Is Nothing Then
                                gvDetails.Columns(DetailQtyFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gvDetails.Columns(DetailQtyFieldName).DisplayFormat.FormatString = "{0:0}"
                            End If

                            If Not gvDetails.Columns("Variance") Is Nothing Then
                                gvDetails.Columns("Variance").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gvDetails.Columns("Variance").DisplayFormat.FormatString = "{0:" & CurrFormat & "}"
                            End If

                            If Not gvDetails.Columns("SupplyByInvDate") Is Nothing Then
                                gvDetails.Columns("SupplyByInvDate").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                                gvDetails.Columns("SupplyByInvDate").DisplayFormat.FormatString = Date_Format
                            End If

                            ' The footer totals use the same currency format as the cells they
                            ' sum.
                            gv.OptionsView.ShowFooter = True

                            If Not gv.Columns("Balance") Is Nothing Then
                                gv.Columns("Balance").SummaryItem.FieldName = "Balance"
                                gv.Columns("Balance").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                                gv.Columns("Balance").SummaryItem.DisplayFormat = "{0:" & CurrFormat & "}"
                            End If

                            gvDetails.OptionsView.ShowFooter = True

                            If Not gvDetails.Columns("Quantity") Is Nothing Then
                                gvDetails.Columns("Quantity").SummaryItem.FieldName = "Quantity"
                                gvDetails.Columns("Quantity").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                                gvDetails.Columns("Quantity").SummaryItem.DisplayFormat = "{0:" & CurrFormat & "}"
                            End If

                            If Not gvDetails.Columns("ApprovedQty") Is Nothing Then
                                gvDetails.Columns("ApprovedQty").SummaryItem.FieldName = "ApprovedQty"
                                gvDetails.Columns("ApprovedQty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                                gvDetails.Columns("ApprovedQty").SummaryItem.DisplayFormat = "{0:" & CurrFormat & "}"
                            End If

                            ' Saved immediately after the formats and summaries are applied, so
                            ' the shared layout stored for the next load includes them.
                            Call SaveGridLayoutSub(Me.gv, "InvGridLayoutSub_ItemSelect", CurrentUser.UserID, ConnectionString)
                        Case "Days Level of Stock", "Days Level of Stock Sub"
                            Dim MasterView = New DataViewManager(ds2)
                            Dim dv As DataView = MasterView.CreateDataView(ds2.Tables(0))
                            gc.DataSource = dv
                            gv.OptionsView.ColumnAutoWidth = False
                            gv.BestFitColumns()
                            ' The "Amount" column is looked up without a null check. If the first
                            ' table has no such column, the exception goes to the Catch and the
                            ' grid skin step is skipped.
                            gv.Columns("Amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                            gv.Columns("Amount").DisplayFormat.FormatString = CurrFormat
                        ' Any other report type is shown as a plain, best-fitted view of the first
                        ' table.
                        Case Else
                            Dim MasterView = New DataViewManager(ds2)
                            Dim dv As DataView = MasterView.CreateDataView(ds2.Tables(0))
                            gc.DataSource = dv
                            gv.OptionsView.ColumnAutoWidth = False
                            gv.BestFitColumns()
                    End Select
                End If
            End If
            ' The grid now holds ds2, so the original dataset is no longer needed here. This line
            ' is skipped if binding threw.
            _MasterDataset = Nothing
        Catch ex As Exception
            ' Failures are not reported: the form stays open with whatever was bound, and the grid
            ' skin is not applied.
            Exit Sub
        End Try
        If Not gc Is Nothing Then
            Common.ApplyDefaultSkinGridView(gv, gc, False, False)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both paths refuse to preview when there are no rows or printing is unavailable. Each case
    ''' shows its own resource message and exits. The external grid's row count comes from its first
    ''' view only.
    ''' </summary>
    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmdPreview.Click
        If Not _GridControl Is Nothing Then
            If _GridControl.Views(0).RowCount = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Not _GridControl.IsPrintingAvailable Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Call DisplayPrintPreview(Me._GridControl, Me._ReportName, Me._ReportType, False, False)
            End If
        Else
            If Not gv Is Nothing Then
                If gv.RowCount = 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If Not gc.IsPrintingAvailable Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    Call DisplayPrintPreview(Me.gc, Me._ReportName, Me._ReportType, False, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only applies to "Inventory Sheet - Warehouse". Non-empty ReOrderQty or UnitOrPack cells get
    ''' the memo editor, so long text can wrap. Empty cells, other columns and negative row handles,
    ''' such as group rows, keep the default editor.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        Select Case Me._ReportType
            Case "Inventory Sheet - Warehouse"
                If Not (e.Column.FieldName = "ReOrderQty" Or e.Column.FieldName = "UnitOrPack") Or e.RowHandle < 0 Then Exit Sub
                Dim g As GridView = sender
                Dim strValue As String
                strValue = g.GetRowCellValue(e.RowHandle, g.Columns(e.Column.FieldName)).ToString
                If Not strValue.Trim = String.Empty Then
                    e.RepositoryItem = Me.RepMemoEdit
                End If
        End Select
    End Sub
End Class
