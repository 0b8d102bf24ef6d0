' Fills the form's transaction-task, item and customer lookup combos from database lookups. Each
' loader fetches a DataSet, inserts a blank row at index 0 so the list starts with an empty
' choice, and binds the first table with "id" as the value column. The task and customer loaders
' then hand their combo to _lookupSession.SetCombo; the item loader does not. Customer rows come
' from GetCustomerList, which runs its own command on the session's connection.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient

Partial Public Class XtraFrmStkReserve
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub LoadTxnTaskCombo()
        Dim oRow As DataRow
        Dim oDS As New DataSet

        oDS = Common.LookupSRTxnType(_lookupSession.dbConnection, _lookupSession.UserID, True, "")
        ' The blank row is filled by position (id 0, then empty strings), so the lookup table must
        ' have at least three columns with a numeric first column.
        oRow = oDS.Tables(0).NewRow : oRow(0) = 0 : oRow(1) = "" : oRow(2) = ""
        oDS.Tables(0).Rows.InsertAt(oRow, 0)

        RepcboTxnTask.DataSource = oDS.Tables(0)
        RepcboTxnTask.DisplayMember = "txn_task" : RepcboTxnTask.ValueMember = "id"
        RepcboTxnTask.View.Columns("id").Visible = False : RepcboTxnTask.View.BestFitColumns()

        _lookupSession.SetCombo(RepcboTxnTask)
    End Sub

    Private Sub LoadItemCombo()
        Dim oRow As DataRow
        Dim oDS As New DataSet

        oDS = Common.LookupItem(_lookupSession.dbConnection, _lookupSession.UserID, False, -1)
        ' Renaming columns sets the grid's headers, so DisplayMember below must use the new "Item
        ' Code" name; "id" keeps its name for ValueMember.
        oDS.Tables(0).Columns("item_c").ColumnName = "Item Code"
        oDS.Tables(0).Columns("item_name").ColumnName = "Name"
        oDS.Tables(0).Columns("cat_c").ColumnName = "Category"
        oDS.Tables(0).Columns("grp_c").ColumnName = "Group"
        oDS.Tables(0).Columns("stock_unit").ColumnName = "Stock Unit"
        oDS.Tables(0).Columns("conv_unit").ColumnName = "Conversion Unit"
        oDS.Tables(0).Columns("selling_unit").ColumnName = "Selling Unit"

        ' Only the code is set; the blank row's other columns stay null.
        oRow = oDS.Tables(0).NewRow : oRow("Item Code") = "" : oDS.Tables(0).Rows.InsertAt(oRow, 0)

        cboItemCode.Properties.DataSource = oDS.Tables(0)
        cboItemCode.Properties.DisplayMember = "Item Code" : cboItemCode.Properties.ValueMember = "id"
        cboItemCode.Properties.View.Columns("id").Visible = False : cboItemCode.Properties.View.BestFitColumns()
    End Sub

    Private Function GetCustomerList(ByRef oDB As DBsetting, ByRef UserID As Integer, Optional ByVal CustomerID As Integer = -1) As DataSet
        Dim oDS As New DataSet
        Dim oDA As New SqlDataAdapter

        oDB.OpenDB()
        oDA.SelectCommand = New SqlCommand
        oDA.SelectCommand.Connection = oDB.DBConnection
        oDA.SelectCommand.CommandType = CommandType.Text

        Dim sFilter As String = ""
        ' -1 is the default meaning no customer filter; any other ID is appended to the command
        ' text.
        If CustomerID <> -1 Then
            sFilter = "" & CStr(CustomerID)
        End If

        With oDA.SelectCommand
            .CommandText = "" & sFilter & "" & CStr(UserID) & ""
        End With

        ' The adapter is disposed and the connection closed before returning; the filled DataSet
        ' stays usable without the connection.
        oDA.Fill(oDS, "")
        oDA.Dispose()
        oDB.CloseDB()

        Return oDS
    End Function

    Private Sub LoadCustomerCombo()
        Dim oRow As DataRow
        Dim oDS As New DataSet

        oDS = GetCustomerList(_lookupSession.dbConnection, _lookupSession.UserID, -1)

        ' Seven columns are set by position, so the customer query must return at least seven,
        ' with a numeric id first.
        oRow = oDS.Tables(0).NewRow : oRow(0) = 0 : oRow(1) = "" : oRow(2) = "" : oRow(3) = ""
        oRow(4) = "" : oRow(5) = "" : oRow(6) = "" : oDS.Tables(0).Rows.InsertAt(oRow, 0)

        ' The value and old columns are cleared before rebinding so none from an earlier data
        ' source remain.
        cboCustomerID.EditValue = ""
        cboCustomerID.Properties.View.Columns.Clear()

        cboCustomerID.Properties.DataSource = oDS.Tables(0)
        cboCustomerID.Properties.DisplayMember = "Name"
        cboCustomerID.Properties.ValueMember = "id"
        cboCustomerID.Properties.View.BestFitColumns()

        _lookupSession.SetCombo(cboCustomerID)
    End Sub

End Class
