' Fills a DevExpress combo-box editor's item list from a company-scoped lookup query chosen by a
' list name. ShowLookupListProgress shows the form modally as a wait dialog after storing the name
' and editor in the fields. Shown then starts a timer, and each tick runs WaitTiming until a query
' returns a table, after which the form closes. GetDataForLookup runs the same fill directly
' without showing the form. WaitTiming chooses the query, and LookupList runs the plain SQL ones.
Imports DevExpress.XtraEditors.Repository
Partial Public Class ClsShowProgress
    ''' <summary>
    ''' WaitTiming reads these two fields, so each entry point must set both before the load runs.
    ''' </summary>
    Private _TableName As String = String.Empty
    Private _lookup As RepositoryItemComboBox = Nothing

    ''' <summary>
    ''' Names of the stock IN screen's dynamic lists (its custom fields 2 to 7), each filled from
    ''' the records it is named after.
    ''' </summary>
    Public Shared ReadOnly strListMfgRef As String = "MfgRef"
    Public Shared ReadOnly strListMfgRem As String = "MfgRem"
    Public Shared ReadOnly strListVenRef As String = "VenRef"
    Public Shared ReadOnly strListVenCode As String = "VenCode"
    Public Shared ReadOnly strListSalesOrderRef As String = "SalesOrderRef"
    Public Shared ReadOnly strListSalesOrderDate As String = "SalesOrderDate"

    ''' <summary>
    ''' The caller's editor is stored in _lookup, so its items are filled in place. ShowDialog
    ''' blocks until the timer closes the form, which is then disposed.
    ''' </summary>
    Public Shared Sub ShowLookupListProgress(ByVal TableName As String, ByRef LookupList As RepositoryItemComboBox)
        Dim Splash As New ClsShowProgress()
        Splash.WindowState = FormWindowState.Normal
        Splash.StartPosition = FormStartPosition.CenterScreen
        Splash._TableName = TableName
        Splash._lookup = LookupList
        Splash.ShowDialog()
        Splash.Dispose()
    End Sub

    ''' <summary>
    ''' Loads synchronously on the calling thread and discards WaitTiming's result.
    ''' </summary>
    Public Sub GetDataForLookup(ByVal TableName As String, ByRef lookup As RepositoryItemComboBox)
        Me._TableName = TableName
        Me._lookup = lookup
        Me.WaitTiming()
    End Sub

    ''' <summary>
    ''' Returns True once a query yields a table, after clearing and refilling the editor. A name
    ''' that matches no branch leaves a DataSet with no tables, so it returns False and the items
    ''' stay unchanged.
    ''' </summary>
    Private Function WaitTiming() As Boolean
        Dim data As New DataSet()

        If Me._TableName = "Supplier" Then
            data = Common.LookupSupplier(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, False)

        ElseIf Me._TableName = "Customer" Then
            data = Common.LookupCustomer(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, False)

        ElseIf Me._TableName = "Packing" Then
            data = Common.LookupPacking(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, Nothing)

        ElseIf Me._TableName = "ItemGroup" Then
            data = Common.LookupItemGroup(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, True)

        ElseIf (Me._TableName = "ItemCategory") Then
            data = Common.LookupItemCategory(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, True)

        ElseIf (Me._TableName = "ProdStageHistory") Then
            data = Common.LookupProductStageHistory(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin)

        ElseIf Me._TableName = strListMfgRef Then
            ' The manufacturers the items name.
            data = LookupList("SELECT DISTINCT strItemManufacturer, strItemManufacturer FROM ITEM_MASTER_INFO WHERE intCompanyID = @CompanyID ORDER BY strItemManufacturer")

        ElseIf Me._TableName = strListMfgRem Then
            ' The remarks given on goods received.
            data = LookupList("SELECT DISTINCT strRemark, strRemark FROM m_GoodsReceivingRev WHERE intCompanyID = @CompanyID ORDER BY strRemark")

        ElseIf Me._TableName = strListVenRef Then
            ' The vendors' delivery order numbers on goods received.
            data = LookupList("SELECT DISTINCT strSupplierDoNo, strSupplierDoNo FROM m_GoodsReceivingRev WHERE intCompanyID = @CompanyID ORDER BY strSupplierDoNo")

        ElseIf Me._TableName = strListVenCode Then
            ' This query has no DISTINCT, so repeated codes are dropped by the Contains check when
            ' items are added.
            data = LookupList("SELECT supp_code, supp_code FROM supplier WHERE company_id = @CompanyID ORDER BY supp_code")

        ElseIf Me._TableName = strListSalesOrderRef Then
            data = Common.LookupSONo(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, False)

        ElseIf Me._TableName = strListSalesOrderDate Then
            ' Style 120 formats the date as yyyy-mm-dd, so this list shows dates rather than order
            ' numbers.
            data = LookupList("SELECT DISTINCT SONo, CONVERT(nvarchar(10), TxnDate, 120) FROM SalesOrder WHERE CompanyID = @CompanyID ORDER BY SONo")
        End If

        Dim drow As DataRow
        If data.Tables.Count > 0 Then
            Me._lookup.Items.Clear()
            For Each drow In data.Tables(0).Rows
                If Me._TableName = "Location" Then
                    If Not drow(0).ToString().Trim() = String.Empty Then
                        Me._lookup.Items.Add(drow(1).ToString())
                    End If
                ElseIf Me._TableName = "Batch" Then
                    If Not drow(0).ToString().Trim() = String.Empty Then
                        Me._lookup.Items.Add(drow(1).ToString())
                    End If
                ElseIf Me._TableName = "ItemGroup" Or Me._TableName = "ItemCategory" Or Me._TableName = "ProdStageHistory" Or Me._TableName = "Supplier" Or Me._TableName = "Customer" Or Me._TableName = "Packing" Then
                    If Not drow(0).ToString().Trim() = String.Empty Then
                        Me._lookup.Items.Add(drow(1).ToString())
                    End If
                ElseIf Me._TableName = "PrdStageBalance" Then
                    If Not drow(2).ToString().Trim() = String.Empty Then
                        Me._lookup.Items.Add(drow(2).ToString())
                    End If
                ElseIf Array.IndexOf({strListMfgRef, strListMfgRem, strListVenRef, strListVenCode, strListSalesOrderRef, strListSalesOrderDate}, Me._TableName) >= 0 Then
                    ' An item already present is not added again. For example, two sales orders
                    ' dated the same day produce a single date entry.
                    If Not drow(0).ToString().Trim() = String.Empty AndAlso Not Me._lookup.Items.Contains(drow(1).ToString()) Then
                        Me._lookup.Items.Add(drow(1).ToString())
                    End If
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>Rows of a two-column list query (value checked, value shown) for the company.</summary>
    Private Shared Function LookupList(ByVal sql As String) As DataSet
        Dim data As New DataSet()
        Using da As New SqlClient.SqlDataAdapter(sql, Common.ConnStrMySQL.DBConnection)
            ' @CompanyID takes Common.licUserInfo.GetUserLogin. WaitTiming reads the rows from the
            ' resulting List table as table 0.
            da.SelectCommand.Parameters.AddWithValue("@CompanyID", Common.licUserInfo.GetUserLogin)
            da.Fill(data, "List")
        End Using
        Return data
    End Function

    Private Sub ClsShowProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim locale As New clsChronosLocalization(Me, False)
        ' Captions are localized before the skin is applied.
        locale.Localize()
        Common.ApplyDefaultSkin(Me)
    End Sub

    Private Sub ClsShowProgress_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Starting the load from Shown rather than Load lets the dialog appear before the query
        ' runs on the UI thread.
        Me.TimerLookup.Start()
    End Sub

    Private Sub TimerLookup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLookup.Tick
        If Me.WaitTiming() Then
            ' The timer stops before Close so no further tick reloads the list. While WaitTiming
            ' returns False, the dialog stays open and retries on each tick.
            Me.TimerLookup.Stop()
            Me.Close()
        End If
    End Sub
End Class
