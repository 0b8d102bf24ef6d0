' Fills DevExpress lookup editors on the stock and document screens with pick lists read from the
' database, through Common, the document classes or one direct query. Nearly every routine runs
' the same way: it returns early when the settings object or the editor is Nothing, fetches a
' DataSet, and binds one of its tables as the editor's DataSource with display and value members.
' Most then put a blank or placeholder row at index 0 and recaption, hide or sort view columns.
' Some read shared state such as dbConn, CurrentCompanyId and piGlobal rather than their own
' arguments. Column names set here must match the tables the fetch routines return.
Imports eStockCard.CPMDB.PackageSolutionData
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class ResourceCommon

#Region "Lookup"

    ''' <summary>
    ''' Builds the stock transfer reason list for an in-grid repository editor, keyed and shown by
    ''' Code. dbset only gates the call; the query itself goes through dbConn for CurrentCompanyId.
    ''' </summary>
    Public Shared Sub PopulateStockTransferReason(ByRef dbset As CPMDB.DBsetting, ByRef LookupList As RepositoryItemGridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim ds As New DataSet
        ' The third argument is passed as True. The returned DataSet is used directly, with no
        ' fallback table when it comes back empty.
        ds = Common.LookupStockTransferReason(dbConn, CurrentCompanyId, True)

        ' A row whose Code is "" is put first, so the user can choose no reason and the editor
        ' value becomes an empty string.
        Dim dr As DataRow = ds.Tables(0).NewRow
        dr.Item("Code") = ""
        ds.Tables(0).Rows.InsertAt(dr, 0)

        ' Existing view columns are cleared before the new table is bound, so the grid does not
        ' keep columns from a table bound earlier.
        LookupList.View.Columns.Clear()
        LookupList.DataSource = ds.Tables(0)
        LookupList.DisplayMember = "Code"
        LookupList.ValueMember = "Code"

    End Sub

    ''' <summary>
    ''' Binds locations to a standalone grid lookup by Code. The column captions come from the
    ''' location descriptors configured in dbset, not from fixed text.
    ''' </summary>
    Public Shared Sub PopulateLocationLookup(ByRef dbset As CPMDB.DBsetting, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim ds As New DataSet
        ' The -1 argument is passed as the second parameter of LookupLocationBasic, and that call
        ' uses dbConn rather than dbset.
        ds = Common.LookupLocationBasic(dbConn, -1)

        Dim dr As DataRow = ds.Tables(0).NewRow
        ' The leading blank row gets Id 0 and empty Code and Description, so choosing it yields
        ' EditValue "".
        dr.Item("Id") = 0
        dr.Item("Code") = ""
        dr.Item("Description") = ""
        ds.Tables(0).Rows.InsertAt(dr, 0)
        ' EditValue "" matches the blank row's Code, so the editor opens on the empty choice
        ' rather than on a real location.
        LookupList.EditValue = ""
        LookupList.Properties.View.Columns.Clear()
        LookupList.Properties.DataSource = ds.Tables(0)
        LookupList.Properties.DisplayMember = "Code"
        LookupList.Properties.ValueMember = "Code"
        ' PopulateViewColumns builds the view columns from the bound table before the lines below
        ' look them up by name. Id, Code, Description and Description2 must all be in the table
        ' those lookups run against.
        LookupList.Properties.PopulateViewColumns()
        LookupList.Properties.View.Columns("Id").Visible = False
        ' The three descriptor settings caption Code, Description and Description2 in order, so
        ' the popup headers follow the site's own location terms.
        LookupList.Properties.View.Columns("Code").Caption = dbset.LocationDescriptor1
        LookupList.Properties.View.Columns("Description").Caption = dbset.LocationDescriptor2
        LookupList.Properties.View.Columns("Description2").Caption = dbset.LocationDescriptor3
        LookupList.Properties.PopupFormMinSize = New System.Drawing.Size(500, 400)

    End Sub

    ''' <summary>
    ''' Binds currencies to a repository grid lookup, keyed and shown by Code, with the Value column
    ''' captioned as the rate.
    ''' </summary>
    Public Shared Sub PopulateCurrencyLookup(ByRef dbset As CPMDB.DBsetting, ByRef LookupList As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim ds As New DataSet
        ds = Common.LookupCurrency(dbset)

        ' When no table comes back, an empty Currency table with Code, Description and Value is
        ' built, so the binding and the Value caption below still find their columns.
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            If ds Is Nothing Then ds = New DataSet
            ds.Tables.Add("Currency")
            ds.Tables("Currency").Columns.Add("Code")
            ds.Tables("Currency").Columns.Add("Description")
            ds.Tables("Currency").Columns.Add("Value")

        End If
        LookupList.DataSource = ds.Tables(0)
        LookupList.DisplayMember = "Code"
        LookupList.ValueMember = "Code"

        ' Value holds the currency rate, so it gets a readable header. The popup gets a minimum
        ' size of 500 by 400.
        LookupList.View.Columns("Value").Caption = "Currency Rate"
        LookupList.PopupFormMinSize = New System.Drawing.Size(500, 400)
    End Sub

    ''' <summary>
    ''' The plain LookUpEdit form of the currency list binds Code as both display and value and sets
    ''' no captions. Its fallback table carries only Code and Description.
    ''' </summary>
    Public Shared Sub PopulateCurrencyLookup(ByRef dbset As CPMDB.DBsetting, ByRef LookupList As DevExpress.XtraEditors.LookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim ds As New DataSet
        ds = Common.LookupCurrency(dbset)

        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            ds.Tables.Add("Currency")
            ds.Tables("Currency").Columns.Add("Code")
            ds.Tables("Currency").Columns.Add("Description")
        End If
        LookupList.Properties.DataSource = ds.Tables(0)
        LookupList.Properties.DisplayMember = "Code"
        LookupList.Properties.ValueMember = "Code"

    End Sub

    ''' <summary>
    ''' Hands the editor's Properties, a RepositoryItemGridLookUpEdit, to the repository overload,
    ''' so standalone and in-grid currency pickers share one setup.
    ''' </summary>
    Public Shared Sub PopulateCurrencyLookup(ByRef dbset As CPMDB.DBsetting, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        PopulateCurrencyLookup(dbset, LookupList.Properties)
    End Sub

    ''' <summary>
    ''' Binds customer groups for CompanyID. The editor shows Description and stores the group's
    ''' code under the column name CustomerGroupId. The fetched DataSet is also handed back to the
    ''' caller through dsCustomerGroup.
    ''' </summary>
    Public Shared Sub PopulateCustomerGroupLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.LookUpEdit, ByRef dsCustomerGroup As DataSet)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        dsCustomerGroup = New DataSet
        ' The DataSet created on the line above is replaced by the result of the lookup. Only the
        ' DataSet returned by Common reaches the caller.
        dsCustomerGroup = Common.LookupCustomerGroup(dbset, CompanyID, True)

        If dsCustomerGroup Is Nothing OrElse dsCustomerGroup.Tables.Count = 0 Then
            dsCustomerGroup.Tables.Add("CustomerGroup")
            dsCustomerGroup.Tables("CustomerGroup").Columns.Add("Code")
            dsCustomerGroup.Tables("CustomerGroup").Columns.Add("Description")
        End If

        LookupList.Properties.DataSource = dsCustomerGroup.Tables(0)
        ' The Code column is renamed after binding. Because the editor holds the same DataTable,
        ' the ValueMember set next can refer to the new name, CustomerGroupId.
        dsCustomerGroup.Tables(0).Columns("Code").ColumnName = "CustomerGroupId"
        LookupList.Properties.DisplayMember = "Description"
        LookupList.Properties.ValueMember = "CustomerGroupId"
    End Sub

    ''' <summary>
    ''' Binds salespeople for CompanyID, showing Description and storing the Id column. The DataSet
    ''' is returned through dsSalesInCharge for the caller's own use.
    ''' </summary>
    Public Shared Sub PopulateSalesInChargeLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByRef dsSalesInCharge As DataSet)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        dsSalesInCharge = New DataSet
        dsSalesInCharge = Common.LookupSalesInCharge(dbset, CompanyID, True)

        ' The fallback table has only Description, while the lines below rely on Id and Initial,
        ' so a usable list depends on the lookup returning its own table.
        If dsSalesInCharge Is Nothing OrElse dsSalesInCharge.Tables.Count = 0 Then
            dsSalesInCharge.Tables.Add("SalesInCharge")
            dsSalesInCharge.Tables("SalesInCharge").Columns.Add("Description")
        End If

        LookupList.Properties.DataSource = dsSalesInCharge.Tables(0)
        LookupList.Properties.DisplayMember = "Description"
        LookupList.Properties.ValueMember = "Id"

        ' Initial is captioned explicitly, and BestFitColumns then sizes the popup columns to
        ' their contents.
        LookupList.Properties.View.Columns("Initial").Caption = "Initial"

        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds supplier groups for CompanyID in the same way as customer groups: Description is shown
    ''' and the code, renamed to SupplierGroupId, is stored.
    ''' </summary>
    Public Shared Sub PopulateSupplierGroupLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.LookUpEdit, ByRef dsSupplierGroup As DataSet)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        dsSupplierGroup = New DataSet
        dsSupplierGroup = Common.LookupSupplierGroup(dbset, CompanyID, True)

        If dsSupplierGroup Is Nothing OrElse dsSupplierGroup.Tables.Count = 0 Then
            dsSupplierGroup.Tables.Add("SupplierGroup")
            dsSupplierGroup.Tables("SupplierGroup").Columns.Add("Code")
            dsSupplierGroup.Tables("SupplierGroup").Columns.Add("Description")
            dsSupplierGroup.Tables("SupplierGroup").Columns.Add("Delete")
        End If

        ' Here the rename happens before binding. The outcome matches the customer group routine:
        ' the value member must use the new column name.
        dsSupplierGroup.Tables(0).Columns("Code").ColumnName = "SupplierGroupId"
        LookupList.Properties.DataSource = dsSupplierGroup.Tables(0)
        LookupList.Properties.DisplayMember = "Description"
        LookupList.Properties.ValueMember = "SupplierGroupId"
    End Sub

    ''' <summary>
    ''' Binds payment terms to a grid lookup with Code as both display and value, and captions the
    ''' code column as Terms.
    ''' </summary>
    Public Shared Sub PopulatePaymentTermLookup(ByRef dbset As CPMDB.DBsetting, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim ds As New DataSet
        ds = Common.LookupPaymentTerm(dbset)

        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            ds.Tables.Add("PaymentTerm")
            ds.Tables("PaymentTerm").Columns.Add("Code")
            ds.Tables("PaymentTerm").Columns.Add("Description")
        End If

        LookupList.Properties.DataSource = ds.Tables(0)
        LookupList.Properties.DisplayMember = "Code"
        LookupList.Properties.ValueMember = "Code"
        ' The columns are best-fitted before they are recaptioned. Widths are therefore based on
        ' the contents and original headers, not on the new caption text.
        LookupList.Properties.View.BestFitColumns()

        LookupList.Properties.View.Columns("Code").Caption = "Terms"
        LookupList.Properties.View.Columns("Description").Caption = "Description"

    End Sub

    ''' <summary>
    ''' Binds customers of CurrentCompanyId, showing Description and storing Code, and hands the
    ''' DataSet back through dsCustomer. AddNew decides what the first row is.
    ''' </summary>
    Public Shared Sub PopulateCustomerLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByRef dsCustomer As DataSet, Optional ByVal AddNew As Boolean = True)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        dsCustomer = New DataSet
        dsCustomer = Common.LookupCustomerBasic(dbset, CurrentCompanyId, -1)

        If dsCustomer Is Nothing OrElse dsCustomer.Tables.Count = 0 Then
            dsCustomer.Tables.Add("Customer")
            dsCustomer.Tables("Customer").Columns.Add("Id")
            dsCustomer.Tables("Customer").Columns.Add("Code")
            dsCustomer.Tables("Customer").Columns.Add("Description")
        End If
        ' With AddNew, row 0 is a "-Create New-" entry with Id 0, so picking it sets EditValue to
        ' "-Create New-", and the screen can compare against that text. Without AddNew, row 0 is
        ' blank with Id 0 and empty texts.
        If AddNew Then
            Dim dr As DataRow = dsCustomer.Tables(0).NewRow
            dr.Item("Id") = 0
            dr.Item("Code") = "-Create New-"
            dr.Item("Description") = "-Create New-"
            dsCustomer.Tables(0).Rows.InsertAt(dr, 0)
        Else
            Dim dr As DataRow = dsCustomer.Tables(0).NewRow
            dr.Item("Id") = 0
            dr.Item("Code") = String.Empty
            dr.Item("Description") = String.Empty
            dsCustomer.Tables(0).Rows.InsertAt(dr, 0)
        End If


        LookupList.Properties.DataSource = dsCustomer.Tables(0)
        LookupList.Properties.DisplayMember = "Description"
        LookupList.Properties.ValueMember = "Code"

        ' Id stays in the table for the caller but is hidden in the popup, which shows only code
        ' and name columns.
        LookupList.Properties.View.Columns("Id").Visible = False
        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' The LookUpEdit form of the payment term list binds Code for both members and leaves the
    ''' columns as they come.
    ''' </summary>
    Public Shared Sub PopulatePaymentTermLookup(ByRef dbset As CPMDB.DBsetting, ByRef LookupList As DevExpress.XtraEditors.LookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim ds As New DataSet
        ds = Common.LookupPaymentTerm(dbset)

        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            ds.Tables.Add("PaymentTerm")
            ds.Tables("PaymentTerm").Columns.Add("Code")
            ds.Tables("PaymentTerm").Columns.Add("Description")
        End If

        LookupList.Properties.DataSource = ds.Tables(0)
        LookupList.Properties.DisplayMember = "Code"
        LookupList.Properties.ValueMember = "Code"

    End Sub

    ''' <summary>
    ''' Binds operation task codes for CompanyID, taken from the SR transaction type lookup with
    ''' False and an empty string as filters.
    ''' </summary>
    Public Shared Sub PopulateOperationTaskLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyId As Integer, ByRef Lookup As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If Lookup Is Nothing Then Exit Sub

        Dim ds As New DataSet
        ds = Common.LookupSRTxnType(dbset, CompanyId, False, String.Empty)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            ds.Tables.Add("SRTxnType")
            ds.Tables("SRTxnType").Columns.Add("Code")
            ds.Tables("SRTxnType").Columns.Add("Description")
        Else
            ' The fetched Description column is dropped, so the popup lists codes without their
            ' descriptions. The fallback branch still keeps its own Description column.
            ds.Tables(0).Columns.Remove("Description")
        End If
        ' AcceptChanges commits the schema change to the table. DataSource is then set to Nothing
        ' before the table is attached, so the editor resets its binding instead of keeping the
        ' previous source.
        ds.Tables(0).AcceptChanges()
        Lookup.Properties.DataSource = Nothing
        Lookup.Properties.DataSource = ds.Tables(0)
        Lookup.Properties.DisplayMember = "Code"
        Lookup.Properties.ValueMember = "Code"
    End Sub

    ''' <summary>
    ''' Binds the units of measure for one item code, shown and stored by the unit text. The DataSet
    ''' is handed back through dsUOM. Lookups run for CurrentCompanyId.
    ''' </summary>
    Public Shared Sub PopulateItemUOMLooKup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByVal ItemCode As String, ByRef dsUOM As DataSet, ByRef LookupUOM As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupUOM Is Nothing Then Exit Sub

        dsUOM = New DataSet
        dsUOM = Common.LookupItemUOM(dbset, CurrentCompanyId, ItemCode, False, Nothing)
        If dsUOM Is Nothing OrElse dsUOM.Tables.Count = 0 Then
            dsUOM.Tables.Add("UOM")
            dsUOM.Tables("UOM").Columns.Add("Description")
        Else
            ' The fetched Description column is removed and UOM is renamed into its place. The
            ' editor's Description member therefore carries the unit code itself.
            dsUOM.Tables(0).Columns.Remove("Description")
            dsUOM.Tables(0).Columns("UOM").ColumnName = "Description"
            ' When the item has no UOM rows, its sales unit is read from the item record and added
            ' as the only choice, trimmed. For example, " PCS " becomes "PCS". If the item record
            ' is not found, the list stays empty.
            If dsUOM.Tables(0).Rows.Count = 0 Then
                Dim drItem As DataRow = Common.LookupItem(dbConn, CurrentCompanyId, ItemCode, True)
                If drItem IsNot Nothing Then
                    Dim dr As DataRow = dsUOM.Tables(0).NewRow
                    dr("Description") = drItem("SalesUOM").ToString().Trim()
                    dsUOM.Tables(0).Rows.Add(dr)
                End If

            End If

        End If


        ' AcceptChanges marks the added fallback row as unchanged. DataSource is then cleared and
        ' reassigned, so the editor rebinds to the freshly built table.
        dsUOM.Tables(0).AcceptChanges()
        LookupUOM.DataSource = Nothing
        LookupUOM.DataSource = dsUOM.Tables(0)
        LookupUOM.DisplayMember = "Description"
        LookupUOM.ValueMember = "Description"
    End Sub

    ''' <summary>
    ''' Binds shipping terms for CompanyID, showing Code and storing Id, and returns the DataSet
    ''' through dsShippingTerm.
    ''' </summary>
    Public Shared Sub PopulateShippingTermLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByRef dsShippingTerm As DataSet, Optional ByVal AddNew As Boolean = True)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        dsShippingTerm = New DataSet
        dsShippingTerm = Common.LookupShippingTerm(dbset, CompanyID, False)

        If dsShippingTerm Is Nothing OrElse dsShippingTerm.Tables.Count = 0 Then
            ' A null result is replaced with a new DataSet, and a ShippingTerm table with Id,
            ' Code, Description and Delete is added, so the named-table access below has a target.
            If dsShippingTerm Is Nothing Then dsShippingTerm = New DataSet
            dsShippingTerm.Tables.Add("ShippingTerm")
            dsShippingTerm.Tables("ShippingTerm").Columns.Add("Id")
            dsShippingTerm.Tables("ShippingTerm").Columns.Add("Code")
            dsShippingTerm.Tables("ShippingTerm").Columns.Add("Description")
            dsShippingTerm.Tables("ShippingTerm").Columns.Add("Delete")
        End If

        ' With AddNew, a row passed through Common.AddDBNullValueIntoDataRow is put first as the
        ' no-selection entry. The table is then addressed by the name ShippingTerm, so a fetched
        ' table must carry that name.
        If AddNew Then
            Dim dr As DataRow = dsShippingTerm.Tables("ShippingTerm").NewRow
            Common.AddDBNullValueIntoDataRow(dr)
            dsShippingTerm.Tables("ShippingTerm").Rows.InsertAt(dr, 0)
        End If

        LookupList.Properties.DataSource = dsShippingTerm.Tables("ShippingTerm")
        LookupList.Properties.DisplayMember = "Code"
        ' The editor stores Id but shows Code. The Id column is hidden and the other captions are
        ' set explicitly.
        LookupList.Properties.ValueMember = "Id"

        LookupList.Properties.View.Columns("Id").Visible = False
        LookupList.Properties.View.Columns("Code").Caption = "Code"
        LookupList.Properties.View.Columns("Description").Caption = "Description"

        LookupList.Properties.View.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Binds shipping methods for CompanyID with the same layout as shipping terms: Code is shown,
    ''' Id is stored, and an optional leading row is added when AddNew is set.
    ''' </summary>
    Public Shared Sub PopulateShippingMethodLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByRef dsShippingMethod As DataSet, Optional ByVal AddNew As Boolean = True)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        dsShippingMethod = New DataSet
        dsShippingMethod = Common.LookupShippingMethod(dbset, CompanyID, False)

        ' The fallback ShippingMethod table is given Code, Description and Delete but no Id, while
        ' the members and column lines below use Id.
        If dsShippingMethod Is Nothing OrElse dsShippingMethod.Tables.Count = 0 Then
            dsShippingMethod.Tables.Add("ShippingMethod")
            dsShippingMethod.Tables("ShippingMethod").Columns.Add("Code")
            dsShippingMethod.Tables("ShippingMethod").Columns.Add("Description")
            dsShippingMethod.Tables("ShippingMethod").Columns.Add("Delete")

        End If

        If AddNew Then
            Dim dr As DataRow = dsShippingMethod.Tables("ShippingMethod").NewRow
            Common.AddDBNullValueIntoDataRow(dr)
            dsShippingMethod.Tables("ShippingMethod").Rows.InsertAt(dr, 0)
        End If

        LookupList.Properties.DataSource = dsShippingMethod.Tables("ShippingMethod")
        LookupList.Properties.DisplayMember = "Code"
        LookupList.Properties.ValueMember = "Id"

        LookupList.Properties.View.Columns("Id").Visible = False
        LookupList.Properties.View.Columns("Code").Caption = "Code"
        LookupList.Properties.View.Columns("Description").Caption = "Description"

        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds cost centres for CompanyID, storing Id and displaying DescriptionDP, and returns the
    ''' DataSet through dsCostCenter.
    ''' </summary>
    Public Shared Sub PopulateCostCenterLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByRef dsCostCenter As DataSet)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        dsCostCenter = New DataSet
        dsCostCenter = Common.LookupCostCenter(dbset, CompanyID, False)

        If dsCostCenter Is Nothing OrElse dsCostCenter.Tables.Count = 0 Then
            dsCostCenter.Tables.Add("CostCenter")
            dsCostCenter.Tables("CostCenter").Columns.Add("Id")
            dsCostCenter.Tables("CostCenter").Columns.Add("Level")
            dsCostCenter.Tables("CostCenter").Columns.Add("Code")
            dsCostCenter.Tables("CostCenter").Columns.Add("Description")
            dsCostCenter.Tables("CostCenter").Columns.Add("DescriptionDP")
            dsCostCenter.Tables("CostCenter").Columns.Add("Manager1")
            dsCostCenter.Tables("CostCenter").Columns.Add("Manager2")
            dsCostCenter.Tables("CostCenter").Columns.Add("Delete")
        End If

        LookupList.Properties.DataSource = dsCostCenter.Tables("CostCenter")
        ' DescriptionDP is the text shown in the edit box, although its popup column is hidden
        ' below. The popup lists Code, Id and the two manager columns, while the box shows
        ' DescriptionDP.
        LookupList.Properties.DisplayMember = "DescriptionDP"
        LookupList.Properties.ValueMember = "Id"

        ' Delete, Level, Description and DescriptionDP are hidden from the popup. DescriptionDP
        ' still gets a caption, which takes effect only if a caller makes it visible.
        LookupList.Properties.View.Columns("Delete").Visible = False
        LookupList.Properties.View.Columns("Level").Visible = False
        LookupList.Properties.View.Columns("Description").Visible = False
        LookupList.Properties.View.Columns("DescriptionDP").Visible = False
        LookupList.Properties.View.Columns("Code").Caption = "Code"
        LookupList.Properties.View.Columns("DescriptionDP").Caption = "Description"

        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds open picking sales orders for one customer code, keyed and shown by SO_No. The
    ''' PickingSO table comes straight from clsNewSalesPicking.
    ''' </summary>
    Public Shared Sub PopulateLookupPickingSO(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByVal CustomerCode As String, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewSalesPicking.Lookup_PickingSO(dbset, CompanyID, CustomerCode)
        LookupList.Properties.DataSource = ds.Tables("PickingSO")
        LookupList.Properties.DisplayMember = "SO_No"
        LookupList.Properties.ValueMember = "SO_No"
        ' The leading empty row is inserted after binding. Because the editor holds the same
        ' DataTable, the row still shows as the first choice.
        dr = ds.Tables("PickingSO").NewRow
        Common.AddDBNullValueIntoDataRow(dr)
        ds.Tables("PickingSO").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("SO_No").Caption = "Picking SO"
        LookupList.Properties.View.Columns("SO_Date").Caption = "Picking SO Date"
        LookupList.Properties.View.Columns("CustomerCode").Caption = "Customer Code"
        LookupList.Properties.View.Columns("DeliverTo").Visible = False
        LookupList.Properties.View.BestFitColumns()
        ' The popup is sorted by SO_Date ascending. The sort is set after BestFitColumns, so it
        ' does not affect the widths.
        LookupList.Properties.View.Columns("SO_Date").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds sales packing documents for CompanyID, keyed and shown by SP_No. CustomerCode is
    ''' hidden from the popup.
    ''' </summary>
    Public Shared Sub PopulateSalesPackListLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewSalesPack.Lookup_Pack_List(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("SalesPack")
        LookupList.Properties.DisplayMember = "SP_No"
        LookupList.Properties.ValueMember = "SP_No"
        dr = ds.Tables("SalesPack").NewRow
        ' The loop sets every column of the new row to DBNull, one index per value in ItemArray.
        ' This gives an empty first entry whatever columns the table has.
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("SalesPack").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("SP_No").Caption = "Sales Pack"
        LookupList.Properties.View.Columns("SP_Date").Caption = "Sales Pack Date"
        LookupList.Properties.View.Columns("SO_No").Caption = "SO No."
        LookupList.Properties.View.Columns("CustomerCode").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("SP_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds picking lists for CompanyID from the SalesPick table, keyed by SP_No, with SiteCode
    ''' captioned and the list sorted by SP_No.
    ''' </summary>
    Public Shared Sub PopulateSalesPickingLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewSalesPicking.Lookup_PickingList(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("SalesPick")
        LookupList.Properties.DisplayMember = "SP_No"
        LookupList.Properties.ValueMember = "SP_No"
        dr = ds.Tables("SalesPick").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("SalesPick").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("SP_No").Caption = "Picking List"
        LookupList.Properties.View.Columns("SP_Date").Caption = "Picking List Date"
        LookupList.Properties.View.Columns("SiteCode").Caption = "Site Code"
        LookupList.Properties.View.Columns("CustomerCode").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("SP_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds sales orders for CompanyID, keyed and shown by SO_No. The list is sorted by SO_Date,
    ''' and DeliverTo is hidden.
    ''' </summary>
    Public Shared Sub PopulateSalesOrderLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ' -1 is passed as the third argument to Lookup_SONO.
        ds = clsNewSalesOrder.Lookup_SONO(dbset, CompanyID, -1)
        LookupList.Properties.DataSource = ds.Tables("SO")
        LookupList.Properties.DisplayMember = "SO_No"
        LookupList.Properties.ValueMember = "SO_No"
        dr = ds.Tables("SO").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("SO").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("SO_No").Caption = "SO No."
        LookupList.Properties.View.Columns("SO_Date").Caption = "SO Date"
        LookupList.Properties.View.Columns("CustomerCode").Caption = "Cust Code"
        LookupList.Properties.View.Columns("DeliverTo").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("SO_Date").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds cash sales documents from the CSO table, keyed by CS_No and sorted by CS_Date.
    ''' DeliveryAddress is captioned and SalesmanName is hidden.
    ''' </summary>
    Public Shared Sub PopulateCashSalesOrderLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewCashSalesOrder.Lookup_CashNo(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("CSO")
        LookupList.Properties.DisplayMember = "CS_No"
        LookupList.Properties.ValueMember = "CS_No"
        dr = ds.Tables("CSO").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("CSO").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("CS_No").Caption = "CSO No."
        LookupList.Properties.View.Columns("CS_Date").Caption = "CSO Date"
        LookupList.Properties.View.Columns("DeliveryAddress").Caption = "Deliver To"
        LookupList.Properties.View.Columns("SalesmanName").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("CS_Date").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds quotations for CompanyID, keyed and shown by Quotation_No, sorted by Quotation_Date,
    ''' with DeliverTo hidden.
    ''' </summary>
    Public Shared Sub PopulateQuoteLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsSalesQuotation.Lookup_Quote(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("Quote")
        LookupList.Properties.DisplayMember = "Quotation_No"
        LookupList.Properties.ValueMember = "Quotation_No"
        dr = ds.Tables("Quote").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("Quote").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Quotation_No").Caption = "Quotation No."
        LookupList.Properties.View.Columns("Quotation_Date").Caption = "Quotation Date"
        LookupList.Properties.View.Columns("CustomerCode").Caption = "Cust Code"
        LookupList.Properties.View.Columns("DeliverTo").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("Quotation_Date").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub
    ''' <summary>
    ''' Binds tax schemes for CompanyID. Description is shown and Id is stored, so the editor value
    ''' is the scheme's Id. The DataSet is returned through dsTaxScheme.
    ''' </summary>
    Public Shared Sub PopulateTaxSchemeLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByRef dsTaxScheme As DataSet)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        dsTaxScheme = New DataSet
        dsTaxScheme = Common.LookupTaxScheme(dbset, CompanyID, False)

        If dsTaxScheme Is Nothing OrElse dsTaxScheme.Tables.Count = 0 Then
            dsTaxScheme.Tables.Add("TaxScheme")
            dsTaxScheme.Tables("TaxScheme").Columns.Add("Code")
            dsTaxScheme.Tables("TaxScheme").Columns.Add("Description")
            dsTaxScheme.Tables("TaxScheme").Columns.Add("Rate")
            dsTaxScheme.Tables("TaxScheme").Columns.Add("Delete")
        End If

        ' A leading row is added unconditionally before binding, so the list offers an empty
        ' choice at the top.
        Dim dr As DataRow = dsTaxScheme.Tables("TaxScheme").NewRow
        Common.AddDBNullValueIntoDataRow(dr)
        dsTaxScheme.Tables("TaxScheme").Rows.InsertAt(dr, 0)

        LookupList.Properties.DataSource = dsTaxScheme.Tables("TaxScheme")
        LookupList.Properties.DisplayMember = "Description"
        LookupList.Properties.ValueMember = "Id"

        LookupList.Properties.View.Columns("Id").Visible = False
        ' The caption prefix from piGlobal is joined directly to the fixed text. Any space between
        ' them has to be part of the prefix itself.
        LookupList.Properties.View.Columns("Code").Caption = piGlobal.TaxCaptionPrefix + "Tax Code"
        LookupList.Properties.View.Columns("Description").Caption = piGlobal.TaxCaptionPrefix + "Descriptor"
        LookupList.Properties.View.Columns("Rate").Caption = piGlobal.TaxCaptionPrefix + "Rate %"
        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds the same tax scheme list, but stores and shows Code instead of Id. Screens that save
    ''' the tax code rather than the scheme Id use this variant.
    ''' </summary>
    Public Shared Sub PopulateTaxSchemeLookupUsingTaxCode(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByRef dsTaxScheme As DataSet)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        dsTaxScheme = New DataSet
        dsTaxScheme = Common.LookupTaxScheme(dbset, CompanyID, False)

        If dsTaxScheme Is Nothing OrElse dsTaxScheme.Tables.Count = 0 Then
            dsTaxScheme.Tables.Add("TaxScheme")
            dsTaxScheme.Tables("TaxScheme").Columns.Add("Code")
            dsTaxScheme.Tables("TaxScheme").Columns.Add("Description")
            dsTaxScheme.Tables("TaxScheme").Columns.Add("Rate")
            dsTaxScheme.Tables("TaxScheme").Columns.Add("Delete")
        End If

        Dim dr As DataRow = dsTaxScheme.Tables("TaxScheme").NewRow
        Common.AddDBNullValueIntoDataRow(dr)
        dsTaxScheme.Tables("TaxScheme").Rows.InsertAt(dr, 0)

        LookupList.Properties.DataSource = dsTaxScheme.Tables("TaxScheme")
        ' Only the members differ from the Id-based version; the columns, captions and leading row
        ' are the same.
        LookupList.Properties.DisplayMember = "Code"
        LookupList.Properties.ValueMember = "Code"

        LookupList.Properties.View.Columns("Id").Visible = False
        LookupList.Properties.View.Columns("Code").Caption = piGlobal.TaxCaptionPrefix + "Tax Code"
        LookupList.Properties.View.Columns("Description").Caption = piGlobal.TaxCaptionPrefix + "Descriptor"
        LookupList.Properties.View.Columns("Rate").Caption = piGlobal.TaxCaptionPrefix + "Rate %"
        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Builds the price level list in memory from the company's selling label record instead of
    ''' binding a fetched table. The editor shows Description and stores PriceSchemeID.
    ''' </summary>
    Public Shared Sub PopulatePriceSchemeLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim drLabel As DataRow
        Dim dsItemSellingDefault As New DataSet
        Dim dsTemp As New DataSet
        ' The PriceScheme table has three columns: PriceSchemeID, Code (the label text) and
        ' Description.
        dsTemp.Tables.Add("PriceScheme")
        dsTemp.Tables("PriceScheme").Columns.Add("PriceSchemeID")
        dsTemp.Tables("PriceScheme").Columns.Add("Code")
        dsTemp.Tables("PriceScheme").Columns.Add("Description")
        drLabel = Nothing
        drLabel = dsTemp.Tables("PriceScheme").NewRow

        dsItemSellingDefault = Common.LookupItemSellingLabel(dbset, CompanyID)
        ' The five price levels are added only when a label record exists. Otherwise the list
        ' holds only the leading -1 row.
        If dsItemSellingDefault IsNot Nothing AndAlso dsItemSellingDefault.Tables.Count > 0 AndAlso dsItemSellingDefault.Tables(0).Rows.Count > 0 Then
            drLabel = dsTemp.Tables("PriceScheme").NewRow
            ' The level IDs are fixed at 6 to 10, with each Code taken from its own label column.
            ' For example, row 7 takes PriceSellingL1. Only the first row of the label table is
            ' read.
            drLabel.Item("PriceSchemeID") = 6
            drLabel.Item("Code") = dsItemSellingDefault.Tables(0).Rows(0).Item("PriceSellingMin").ToString()
            drLabel.Item("Description") = "Min. Selling"
            dsTemp.Tables("PriceScheme").Rows.Add(drLabel)
            drLabel = dsTemp.Tables("PriceScheme").NewRow
            drLabel.Item("PriceSchemeID") = 7
            drLabel.Item("Code") = dsItemSellingDefault.Tables(0).Rows(0).Item("PriceSellingL1").ToString()
            drLabel.Item("Description") = "Standard Selling"
            dsTemp.Tables("PriceScheme").Rows.Add(drLabel)
            drLabel = dsTemp.Tables("PriceScheme").NewRow
            drLabel.Item("PriceSchemeID") = 8
            drLabel.Item("Code") = dsItemSellingDefault.Tables(0).Rows(0).Item("PriceSellingL2").ToString()
            drLabel.Item("Description") = "Standard Selling"
            dsTemp.Tables("PriceScheme").Rows.Add(drLabel)
            drLabel = dsTemp.Tables("PriceScheme").NewRow
            drLabel.Item("PriceSchemeID") = 9
            drLabel.Item("Code") = dsItemSellingDefault.Tables(0).Rows(0).Item("PriceSellingL3").ToString()
            drLabel.Item("Description") = "Standard Selling"
            dsTemp.Tables("PriceScheme").Rows.Add(drLabel)
            drLabel = dsTemp.Tables("PriceScheme").NewRow
            drLabel.Item("PriceSchemeID") = 10
            drLabel.Item("Code") = dsItemSellingDefault.Tables(0).Rows(0).Item("PriceSellingL4").ToString()
            drLabel.Item("Description") = "Standard Selling"
            dsTemp.Tables("PriceScheme").Rows.Add(drLabel)
        End If

        ' The leading empty row gets PriceSchemeID -1. Choosing it gives the editor a value of -1
        ' rather than DBNull.
        dr = dsTemp.Tables("PriceScheme").NewRow
        Common.AddDBNullValueIntoDataRow(dr)
        dr.Item("PriceSchemeID") = -1
        dsTemp.Tables("PriceScheme").Rows.InsertAt(dr, 0)

        LookupList.Properties.DataSource = dsTemp.Tables(0)
        ' Four levels share the Description "Standard Selling", so the edit box text alone cannot
        ' tell them apart. The stored PriceSchemeID does.
        LookupList.Properties.DisplayMember = "Description"
        LookupList.Properties.ValueMember = "PriceSchemeID"
        LookupList.Properties.View.Columns("PriceSchemeID").Visible = False

        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds the company's items of one kind (ITEM_MASTER_INFO) by item code, for the document
    ''' screens' item and service pickers: inventory is merchandise, services are services,
    ''' non-inventory items are charges. Status selects the items (1 active, 0 void). The columns
    ''' carry the names the screens read: ITEM_CODE, ITEM_DESCRIPTION, ITEM_UOM_CODE.
    ''' </summary>
    Public Shared Sub PopulateItemLookup(ByRef dbset As CPMDB.DBsetting, ByVal Status As Integer, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByVal Type As ItemType)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        ' The query reads code, description, unit and type for one company and status, with both
        ' values passed as SQL parameters. The type filter is appended as literal text.
        Dim sql As New System.Text.StringBuilder
        sql.Append("SELECT strItemCode AS ITEM_CODE, strItemDesc AS ITEM_DESCRIPTION, strItemUOM AS ITEM_UOM_CODE, StrItemType AS ITEM_TYPE FROM ITEM_MASTER_INFO WHERE intCompanyID = @CompanyID AND intStatus = @Status")
        ' Each ItemType maps to a fixed type filter. For example, Services appends StrItemType =
        ' 'SERVICE', and NonInventoryAndServices accepts SERVICE or CHARGES. Any other value adds
        ' no filter and returns every type.
        Select Case Type
            Case ItemType.Inventory
                sql.Append(" AND StrItemType = 'MERCHANDISE'")
            Case ItemType.Services
                sql.Append(" AND StrItemType = 'SERVICE'")
            Case ItemType.NonInventoryItems
                sql.Append(" AND StrItemType = 'CHARGES'")
            Case ItemType.NonInventoryAndServices
                sql.Append(" AND StrItemType IN ('SERVICE', 'CHARGES')")
        End Select
        sql.Append(" ORDER BY strItemCode")

        Dim ds As New DataSet
        ' The connection is opened before the adapter fills and closed after the Using block,
        ' which disposes the adapter.
        dbset.OpenDB()
        Using da As New SqlDataAdapter(sql.ToString, dbset.DBConnection)
            da.SelectCommand.Parameters.AddWithValue("@CompanyID", CompanyID)
            da.SelectCommand.Parameters.AddWithValue("@Status", Status)
            ' The result table is named Item, and ITEM_CODE is bound below as both display and
            ' value.
            da.Fill(ds, "Item")
        End Using
        dbset.CloseDB()

        ' The old view columns are cleared, so the popup columns are rebuilt from this query's
        ' result rather than from a table bound earlier.
        LookupList.Properties.View.Columns.Clear()
        LookupList.Properties.DataSource = ds.Tables(0)
        LookupList.Properties.DisplayMember = "ITEM_CODE"
        LookupList.Properties.ValueMember = "ITEM_CODE"
        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>The services and charges picker: the item lookup of that kind.</summary>
    Public Shared Sub PopulateServicesLookup(ByRef dbset As CPMDB.DBsetting, ByVal Status As Integer, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByVal Type As ItemType)
        ' Type is forwarded unchanged, so the caller's value alone picks which item kinds are
        ' listed.
        PopulateItemLookup(dbset, Status, CompanyID, LookupList, Type)
    End Sub

    ''' <summary>
    ''' Binds serial numbers of CurrentCompanyId, keyed and shown by SN, with an empty SN row first.
    ''' The table comes back through dbConn, and the fetch is given -1 and False.
    ''' </summary>
    Public Shared Sub PopulateSerialNoLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow

        Dim ds As New DataSet
        ds = Common.LookupSerialNoBasic(dbConn, CurrentCompanyId, -1, False)

        ' The blank row sets only SN. Every other column of that row keeps whatever NewRow gives
        ' it.
        dr = ds.Tables(0).NewRow
        dr.Item("SN") = ""
        ds.Tables(0).Rows.InsertAt(dr, 0)
        ' "" matches the blank row's SN, so the editor starts on that row.
        LookupList.EditValue = ""
        LookupList.Properties.View.Columns.Clear()
        LookupList.Properties.DataSource = ds.Tables(0)
        LookupList.Properties.DisplayMember = "SN"
        LookupList.Properties.ValueMember = "SN"

    End Sub

    ''' <summary>
    ''' Binds sales shipments for CompanyID, keyed and shown by Ship_No, sorted by Ship_No, with
    ''' SiteCode captioned and CustomerCode hidden.
    ''' </summary>
    Public Shared Sub PopulateSalesShipListLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewSalesShip.Lookup_Ship_List(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("SalesShip")
        LookupList.Properties.DisplayMember = "Ship_No"
        LookupList.Properties.ValueMember = "Ship_No"
        dr = ds.Tables("SalesShip").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("SalesShip").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Ship_No").Caption = "Sales Ship No"
        LookupList.Properties.View.Columns("Ship_Date").Caption = "Sales Ship Date"
        LookupList.Properties.View.Columns("SiteCode").Caption = "Site Code"
        LookupList.Properties.View.Columns("CustomerCode").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("Ship_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Builds a fixed priority list without touching the database: an empty entry followed by the
    ''' strings "1", "2" and "3".
    ''' </summary>
    Public Shared Sub PopulatePriorityLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing

        ds = New DataSet
        ds.Tables.Add("Priority")
        ds.Tables(0).Columns.Add("Priority")

        LookupList.Properties.DataSource = ds.Tables("Priority")
        LookupList.Properties.DisplayMember = "Priority"
        LookupList.Properties.ValueMember = "Priority"


        ' The empty entry is inserted at index 0 first. The three levels are then appended, so the
        ' final order is blank, 1, 2, 3.
        dr = ds.Tables("Priority").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("Priority").Rows.InsertAt(dr, 0)

        ' The priorities are stored as text, so EditValue comes back as a string such as "2", not
        ' as a number.
        dr = ds.Tables("Priority").NewRow
        dr(0) = "1"
        ds.Tables("Priority").Rows.Add(dr)

        dr = ds.Tables("Priority").NewRow
        dr(0) = "2"
        ds.Tables("Priority").Rows.Add(dr)

        dr = ds.Tables("Priority").NewRow
        dr(0) = "3"
        ds.Tables("Priority").Rows.Add(dr)

        LookupList.Properties.View.Columns("Priority").Caption = "Priority Level"


        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds shipping methods to an in-grid repository editor, showing Code and storing Id, with an
    ''' optional leading row.
    ''' </summary>
    Public Shared Sub PopulateShippingMethodRepositoryEdit(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As RepositoryItemGridLookUpEdit, Optional ByVal AddNew As Boolean = True)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim ds As New DataSet
        ds = Common.LookupShippingMethod(dbset, CompanyID, False)

        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            ds.Tables.Add("ShippingMethod")
            ds.Tables("ShippingMethod").Columns.Add("Code")
            ds.Tables("ShippingMethod").Columns.Add("Description")
            ds.Tables("ShippingMethod").Columns.Add("Delete")
        End If

        LookupList.DataSource = ds.Tables("ShippingMethod")

        ' The leading row is added after binding. The repository item holds the same table, so the
        ' row still appears as the first choice.
        If AddNew Then
            Dim dr As DataRow = ds.Tables("ShippingMethod").NewRow
            Common.AddDBNullValueIntoDataRow(dr)
            ds.Tables("ShippingMethod").Rows.InsertAt(dr, 0)
        End If

        LookupList.DisplayMember = "Code"
        LookupList.ValueMember = "Id"
        LookupList.View.Columns("Id").Visible = False
        LookupList.View.Columns("Code").Caption = "Code"
        LookupList.View.Columns("Description").Caption = "Description"
        LookupList.View.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Binds sales delivery orders for CompanyID, keyed and shown by Delivery_No, sorted by
    ''' Delivery_No, with DeliverTo hidden.
    ''' </summary>
    Public Shared Sub PopulateSalesDeliveryOrderLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewSalesDeliveryOrder.Lookup_DeliveryOrder_List(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("SalesDeliveryOrder")
        LookupList.Properties.DisplayMember = "Delivery_No"
        LookupList.Properties.ValueMember = "Delivery_No"
        dr = ds.Tables("SalesDeliveryOrder").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("SalesDeliveryOrder").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Delivery_No").Caption = "Delivery No."
        LookupList.Properties.View.Columns("Delivery_Date").Caption = "Delivery Date"
        LookupList.Properties.View.Columns("CustomerCode").Caption = "Cust Code"
        LookupList.Properties.View.Columns("DeliverTo").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("Delivery_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

    End Sub

    ''' <summary>
    ''' Binds users for CompanyID. The editor shows Name but stores UserName, so EditValue is the
    ''' user ID and not the display name.
    ''' </summary>
    Public Shared Sub PopulateOperationUserLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = Common.LookupOperationUser(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("User")
        ' The user ID column is captioned as such, while Name is left with its original header.
        LookupList.Properties.DisplayMember = "Name"
        LookupList.Properties.ValueMember = "UserName"
        dr = ds.Tables("User").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("User").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("UserName").Caption = "User ID"

    End Sub
    ''' <summary>
    ''' Binds sales invoices for CompanyID, keyed and shown by Invoice_No, sorted by Invoice_No,
    ''' with DeliverTo hidden.
    ''' </summary>
    Public Shared Sub PopulateSalesInvoiceLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub
        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewSalesInvoice.Lookup_Invoice_List(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("SalesInvoice")
        LookupList.Properties.DisplayMember = "Invoice_No"
        LookupList.Properties.ValueMember = "Invoice_No"
        dr = ds.Tables("SalesInvoice").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("SalesInvoice").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Invoice_No").Caption = "Inv No"
        LookupList.Properties.View.Columns("Invoice_Date").Caption = "Inv Date"
        LookupList.Properties.View.Columns("CustomerCode").Caption = "Cust Code"
        LookupList.Properties.View.Columns("DeliverTo").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("Invoice_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

    End Sub

    ''' <summary>
    ''' Binds customer payment receipts for CompanyID. The data comes from the SalesRefund table and
    ''' is keyed by Refund_No.
    ''' </summary>
    Public Shared Sub PopulateSalesReceivePayLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewSalesReceivePayment.Lookup_Receive_Pay_List(dbset, CompanyID)
        ' This list reads table SalesRefund and columns Refund_No and Refund_Date, so those names
        ' must match what Lookup_Receive_Pay_List returns.
        LookupList.Properties.DataSource = ds.Tables("SalesRefund")
        LookupList.Properties.DisplayMember = "Refund_No"
        LookupList.Properties.ValueMember = "Refund_No"
        dr = ds.Tables("SalesRefund").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("SalesRefund").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Refund_No").Caption = "Ref No."
        LookupList.Properties.View.Columns("Refund_Date").Caption = "Ref Date"
        LookupList.Properties.View.Columns("CustomerCode").Caption = "Cust Code"
        LookupList.Properties.View.Columns("SalesmanInitial").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("Refund_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds sales returns for CompanyID, keyed and shown by Return_No, sorted by Return_No, with
    ''' the Description column hidden.
    ''' </summary>
    Public Shared Sub PopulateSalesReturnLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewSalesReturn.Lookup_SOReturn_List(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("SalesReturn")
        LookupList.Properties.DisplayMember = "Return_No"
        LookupList.Properties.ValueMember = "Return_No"
        dr = ds.Tables("SalesReturn").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("SalesReturn").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Return_No").Caption = "Return No."
        LookupList.Properties.View.Columns("Return_Date").Caption = "Return Date"
        LookupList.Properties.View.Columns("CustomerCode").Caption = "Cust Code"
        LookupList.Properties.View.Columns("Description").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("Return_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds suppliers of CurrentCompanyId, showing Description and storing Code, and returns the
    ''' DataSet through dsSupplier. It uses the same first-row rule as the customer list.
    ''' </summary>
    Public Shared Sub PopulateSupplierLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByRef dsSupplier As DataSet, Optional ByVal AddNew As Boolean = True)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub


        dsSupplier = New DataSet
        dsSupplier = Common.LookupSupplierBasic(dbset, CurrentCompanyId, -1)

        If dsSupplier Is Nothing OrElse dsSupplier.Tables.Count = 0 Then
            dsSupplier.Tables.Add("Supplier")
            dsSupplier.Tables("Supplier").Columns.Add("Id")
            dsSupplier.Tables("Supplier").Columns.Add("Code")
            dsSupplier.Tables("Supplier").Columns.Add("Description")
        End If

        ' With AddNew, row 0 reads "-Create New-" and carries Id 0, so choosing it sets EditValue
        ' to "-Create New-". Without AddNew, row 0 is blank.
        If AddNew Then
            Dim dr As DataRow = dsSupplier.Tables(0).NewRow
            dr("Id") = 0
            dr("Code") = "-Create New-"
            dr("Description") = "-Create New-"
            dsSupplier.Tables(0).Rows.InsertAt(dr, 0)
        Else
            Dim dr As DataRow = dsSupplier.Tables(0).NewRow
            dr.Item("Id") = 0
            dr.Item("Code") = String.Empty
            dr.Item("Description") = String.Empty
            dsSupplier.Tables(0).Rows.InsertAt(dr, 0)
        End If

        LookupList.Properties.DataSource = dsSupplier.Tables(0)
        LookupList.Properties.DisplayMember = "Description"
        LookupList.Properties.ValueMember = "Code"

        LookupList.Properties.View.Columns("Id").Visible = False
        LookupList.Properties.View.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Binds purchase orders for CompanyID, keyed and shown by PO_No, sorted by PO_No, with
    ''' DeliverTo hidden.
    ''' </summary>
    Public Shared Sub PopulatePurchaseOrderLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewPurchaseOrder.Lookup_PONO(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("PO")
        LookupList.Properties.DisplayMember = "PO_No"
        LookupList.Properties.ValueMember = "PO_No"
        dr = ds.Tables("PO").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("PO").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("PO_No").Caption = "PO No."
        LookupList.Properties.View.Columns("PO_Date").Caption = "PO Date"
        LookupList.Properties.View.Columns("SupplierCode").Caption = "Supp Code"
        LookupList.Properties.View.Columns("DeliverTo").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("PO_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds the purchase orders available for goods receiving from one supplier, keyed by
    ''' Purchase_Order_No, with Purchase_Deliver_to hidden.
    ''' </summary>
    Public Shared Sub PopulateLookupGRNPO(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByVal SupplierCode As String, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewGoodsReceiving.Lookup_GRN_PO(dbset, CompanyID, SupplierCode)
        LookupList.Properties.DataSource = ds.Tables("PurchaseOrder")
        LookupList.Properties.DisplayMember = "Purchase_Order_No"
        LookupList.Properties.ValueMember = "Purchase_Order_No"
        dr = ds.Tables("PurchaseOrder").NewRow
        Common.AddDBNullValueIntoDataRow(dr)
        ds.Tables("PurchaseOrder").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Purchase_Order_No").Caption = "PO No."
        LookupList.Properties.View.Columns("Purchase_Order_Date").Caption = "PO Date"
        LookupList.Properties.View.Columns("SupplierCode").Caption = "Supp Code"
        LookupList.Properties.View.Columns("Purchase_Deliver_to").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("Purchase_Order_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds goods received notes for CompanyID, keyed and shown by GRN_No, sorted by GRN_No, with
    ''' DeliverTo hidden.
    ''' </summary>
    Public Shared Sub PopulateGRNLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewGoodsReceiving.Lookup_GRN_NO(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("GRN")
        LookupList.Properties.DisplayMember = "GRN_No"
        LookupList.Properties.ValueMember = "GRN_No"
        dr = ds.Tables("GRN").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("GRN").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("GRN_No").Caption = "GRN No."
        LookupList.Properties.View.Columns("GRN_Date").Caption = "GRN Date"
        LookupList.Properties.View.Columns("SupplierCode").Caption = "Supp Code"
        LookupList.Properties.View.Columns("DeliverTo").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("GRN_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds debtor codes for CompanyID from the Debtor table, with Code as both display and value,
    ''' captioned Debtor.
    ''' </summary>
    Public Shared Sub PopulateDebtorLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = Common.LookupDebtor(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("Debtor")
        LookupList.Properties.DisplayMember = "Code"
        LookupList.Properties.ValueMember = "Code"
        dr = ds.Tables("Debtor").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("Debtor").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Code").Caption = "Debtor"
        LookupList.Properties.View.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Binds payment types for CompanyID from the PayType table, keyed and shown by the PayType
    ''' column.
    ''' </summary>
    Public Shared Sub PopulatePaymentTypeLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = Common.LookupPayType(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("PayType")
        LookupList.Properties.DisplayMember = "PayType"
        LookupList.Properties.ValueMember = "PayType"
        dr = ds.Tables("PayType").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("PayType").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("PayType").Caption = "Pay Type"
        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds banks for CompanyID, keyed and shown by Bank_Code, with an empty first entry.
    ''' </summary>
    Public Shared Sub PopulateBankNameLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = Common.LookupBkName(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("Bank")
        LookupList.Properties.DisplayMember = "Bank_Code"
        LookupList.Properties.ValueMember = "Bank_Code"
        dr = ds.Tables("Bank").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("Bank").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Bank_Code").Caption = "Bank Code"

        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds supplier payments for CompanyID, keyed and shown by Pay_No, sorted by Pay_No, with
    ''' BaseRate hidden.
    ''' </summary>
    Public Shared Sub PopulatePurchasePaymentLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewPurchasePayment.Lookup_Purchase_Pay(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("PurchasePay")
        LookupList.Properties.DisplayMember = "Pay_No"
        LookupList.Properties.ValueMember = "Pay_No"
        dr = ds.Tables("PurchasePay").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("PurchasePay").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Pay_No").Caption = "Pay No."
        LookupList.Properties.View.Columns("Pay_Date").Caption = "Pay Date"
        LookupList.Properties.View.Columns("SupplierCode").Caption = "Supp Code"
        LookupList.Properties.View.Columns("BaseRate").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("Pay_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Binds creditor codes for CompanyID from the Creditor table, with Code as both display and
    ''' value, captioned Creditor.
    ''' </summary>
    Public Shared Sub PopulateCreditorLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = Common.LookupCreditor(dbset, CompanyID)
        LookupList.Properties.DataSource = ds.Tables("Creditor")
        LookupList.Properties.DisplayMember = "Code"
        LookupList.Properties.ValueMember = "Code"
        dr = ds.Tables("Creditor").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("Creditor").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("Code").Caption = "Creditor"
        LookupList.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds the serial numbers that can be returned to one supplier, keyed and shown by SerialNo.
    ''' The fetch uses CurrentCompanyId and -1.
    ''' </summary>
    Public Shared Sub PopulateGoodsReturnSerialLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit, ByVal SuppCode As String)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = clsNewGoodsReturn.GetSerialNoList(dbset, -1, CurrentCompanyId, SuppCode)

        ' DataSource is cleared before the new table is attached. Repeated calls, for example
        ' after the supplier changes, therefore rebind cleanly.
        LookupList.Properties.DataSource = Nothing
        LookupList.Properties.DataSource = ds.Tables("SerialNo")
        LookupList.Properties.DisplayMember = "SerialNo"
        LookupList.Properties.ValueMember = "SerialNo"
        dr = ds.Tables("SerialNo").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("SerialNo").Rows.InsertAt(dr, 0)
        LookupList.Properties.View.Columns("SerialNo").Caption = "Serial No"
        LookupList.Properties.View.BestFitColumns()
        ' The popup size is set from the shared piGlobal.fcMaterialReq value, not a size chosen
        ' here.
        LookupList.Properties.PopupFormSize = piGlobal.fcMaterialReq
    End Sub

    ''' <summary>
    ''' Binds tax schemes to an in-grid repository editor, showing Description and storing Id, with
    ''' an empty row first. The captions are fixed and have no tax prefix.
    ''' </summary>
    Public Shared Sub PopulateTaxSchemeRepositoryEdit(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As New DataSet
        ds = Common.LookupTaxScheme(dbset, CompanyID, False)

        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            ds.Tables.Add("TaxScheme")
            ds.Tables("TaxScheme").Columns.Add("Code")
            ds.Tables("TaxScheme").Columns.Add("Description")
            ds.Tables("TaxScheme").Columns.Add("Rate")
            ds.Tables("TaxScheme").Columns.Add("Delete")
        End If

        ' The table is bound before the empty row is inserted. Since it is the same DataTable, the
        ' row still shows at the top.
        LookupList.DataSource = ds.Tables("TaxScheme")

        dr = ds.Tables("TaxScheme").NewRow
        Common.AddDBNullValueIntoDataRow(dr)
        ds.Tables("TaxScheme").Rows.InsertAt(dr, 0)

        LookupList.DisplayMember = "Description"
        LookupList.ValueMember = "Id"

        LookupList.View.Columns("Id").Visible = False
        LookupList.View.Columns("Code").Caption = "Tax Code"
        LookupList.View.Columns("Description").Caption = "Tax Description"
        LookupList.View.Columns("Rate").Caption = "Tax Rate %"
        LookupList.View.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Binds delivery driver names for CompanyID to a repository editor, with DriverName as both
    ''' display and value.
    ''' </summary>
    Public Shared Sub PopulateDriverNameLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = Common.LookupDriverName(dbset, CompanyID)
        LookupList.DataSource = ds.Tables("DeliveryDriver")
        LookupList.DisplayMember = "DriverName"
        LookupList.ValueMember = "DriverName"
        dr = ds.Tables("DeliveryDriver").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("DeliveryDriver").Rows.InsertAt(dr, 0)

        LookupList.View.Columns("DriverName").Caption = "Driver Name"

    End Sub

    ''' <summary>
    ''' Binds delivery truck numbers for CompanyID to a repository editor, with TruckNo as both
    ''' display and value.
    ''' </summary>
    Public Shared Sub PopulateTruckNoLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = Common.LookupTruckNo(dbset, CompanyID)
        LookupList.DataSource = ds.Tables("DeliveryTruck")
        LookupList.DisplayMember = "TruckNo"
        LookupList.ValueMember = "TruckNo"
        dr = ds.Tables("DeliveryTruck").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("DeliveryTruck").Rows.InsertAt(dr, 0)

        LookupList.View.Columns("TruckNo").Caption = "Truck No."

    End Sub

    ''' <summary>
    ''' Binds reason codes for CompanyID to a repository editor, keyed and shown by ReasonCode. The
    ''' popup's minimum size comes from piGlobal.
    ''' </summary>
    Public Shared Sub PopulateReasonLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByRef LookupList As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing
        ds = Common.LookupReason(dbset, CompanyID)
        LookupList.DataSource = ds.Tables("Reason")
        LookupList.DisplayMember = "ReasonCode"
        LookupList.ValueMember = "ReasonCode"
        dr = ds.Tables("Reason").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("Reason").Rows.InsertAt(dr, 0)

        LookupList.View.Columns("ReasonCode").Caption = "Reason"
        LookupList.PopupFormMinSize = piGlobal.DefaultPopupMinSize
    End Sub

    ''' <summary>
    ''' This payment type overload takes no company and reads Common.LookupPaymentType instead of
    ''' LookupPayType. When nothing comes back it binds a one-column Type table.
    ''' </summary>
    Public Shared Sub PopulatePaymentTypeLookup(ByRef dbset As CPMDB.DBsetting, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim ds As New DataSet
        ds = Common.LookupPaymentType(dbset)

        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            ds.Tables.Add("Type")
            ds.Tables("Type").Columns.Add("Code")
        End If

        LookupList.Properties.DataSource = ds.Tables(0)

        LookupList.Properties.DisplayMember = "Code"
        LookupList.Properties.ValueMember = "Code"
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("Code").Caption = "Pay Type"
    End Sub

    ''' <summary>
    ''' Binds purchase orders that can be billed, optionally narrowed to one supplier. It adds
    ''' foreign pricing, rate and amount columns to the popup.
    ''' </summary>
    Public Shared Sub PopulatePurchaseOrderForBillLookup(ByRef dbset As CPMDB.DBsetting, ByVal CompanyID As Integer, ByVal SupplierCode As String, ByRef LookupList As DevExpress.XtraEditors.GridLookUpEdit)
        If dbset Is Nothing Then Exit Sub
        If LookupList Is Nothing Then Exit Sub

        Dim dr As DataRow
        Dim ds As DataSet = Nothing

        ' A supplier code that is empty after trimming sends Nothing as the criteria. Otherwise
        ' the criteria object carries the code in strSupplier.
        If SupplierCode.Trim <> String.Empty Then
            Dim mySearchCriteria As New clsNewPurchaseOrder.SearchPurchaseOrderCriteria
            mySearchCriteria.strSupplier = SupplierCode
            ds = clsNewPurchaseOrder.Lookup_PONOForBill(dbset, CompanyID, mySearchCriteria)
        Else
            ds = clsNewPurchaseOrder.Lookup_PONOForBill(dbset, CompanyID, Nothing)
        End If

        LookupList.Properties.DataSource = ds.Tables("PO")
        LookupList.Properties.DisplayMember = "PO_No"
        LookupList.Properties.ValueMember = "PO_No"
        dr = ds.Tables("PO").NewRow
        For i As Integer = 0 To dr.ItemArray.Length - 1
            dr.Item(i) = DBNull.Value
        Next
        ds.Tables("PO").Rows.InsertAt(dr, 0)

        LookupList.Properties.View.Columns("PO_No").Caption = "PO No."
        LookupList.Properties.View.Columns("PO_Date").Caption = "PO Date"
        LookupList.Properties.View.Columns("SupplierCode").Caption = "Supp Code"
        LookupList.Properties.View.Columns("DeliverTo").Visible = False
        LookupList.Properties.View.BestFitColumns()
        LookupList.Properties.View.Columns("PO_No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

        ' These captions rely on Lookup_PONOForBill returning the foreign pricing and currency
        ' rate columns next to the basic PO columns.
        LookupList.Properties.View.Columns("Purchase_UseForeignCurrencyPricing").Caption = "Foreign Pricing"
        LookupList.Properties.View.Columns("Purchase_CurrencyRate").Caption = "Currency Rate"

        ' The foreign amount column is set to numeric formatting with the shared amount format
        ' string, so it shows in the same pattern as other amounts.
        LookupList.Properties.View.Columns("PurchaseBillForeignAmountNoGST").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        LookupList.Properties.View.Columns("PurchaseBillForeignAmountNoGST").DisplayFormat.FormatString = piGlobal.AmountDisplayFormat

    End Sub

#End Region

End Class
