' Shared helpers of Common cover three jobs: focus styling for DevExpress and WinForms editors and
' buttons, null-tolerant conversion of database values, and SQL Server queries over stock, label,
' location and ranking tables, plus Windows service control. Styling works by attaching the shared
' handlers below to control events; each handler gets the control as sender and restyles it
' whenever the event fires. The database methods open the DBsetting connection, run text commands
' built by string concatenation, and close it on their normal return paths. IsEnoughLocation
' instead opens its own connection from g_DbConnection's connection string. The Get* converters
' turn Nothing and DBNull into fixed defaults instead of raising.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ServiceProcess
Imports System.Data.SqlServerCe

Partial Public Class Common

    ''' <summary>
    ''' Walks only the direct children of Container in two passes. The first pass wires Enter and
    ''' Leave on editor controls and hands each nested GroupControl, LayoutControl, tab page or
    ''' Panel to its own helper. The second pass wires the button handlers, including
    ''' EnabledChanged, which the SetButtonFocusStyle overloads do not attach. AddHandler stacks, so
    ''' calling this twice on one container makes each handler run twice per event.
    ''' </summary>
    Public Shared Sub setActiveBackColor(ByRef Container As DevExpress.XtraEditors.XtraUserControl)
        For Each c As Control In Container.Controls
            If (TypeOf c Is TextEdit) Or (TypeOf c Is LookUpEdit) Or (TypeOf c Is MemoEdit) Or (TypeOf c Is DateEdit) Or (TypeOf c Is ComboBoxEdit) Or (TypeOf c Is TextBox) Or (TypeOf c Is SpinEdit) Then
                ' Enter and Leave fire when focus moves into or out of the control or any child
                ' inside it, so editors with an inner text box still get styled.
                AddHandler c.Enter, AddressOf Control_GotFocus
                AddHandler c.Leave, AddressOf Control_LostFocus
            ElseIf (TypeOf c Is GroupControl) Then
                Dim pnl As GroupControl
                pnl = CType(c, GroupControl)
                setActiveBackColorGroupControl(pnl)
            ElseIf (TypeOf c Is LayoutControl) Then
                Dim pnl As LayoutControl
                pnl = CType(c, LayoutControl)
                setActiveBackColorLayout(pnl)
            ElseIf (TypeOf c Is DevExpress.XtraTab.XtraTabPage) Then
                Dim pnl As DevExpress.XtraTab.XtraTabPage
                pnl = CType(c, DevExpress.XtraTab.XtraTabPage)
                setActiveBackColorTab(pnl)
            ElseIf (TypeOf c Is Panel) Then
                Dim pnl As Panel
                pnl = CType(c, Panel)
                setActiveBackColorPanel(pnl)
            End If
            ' Clearing the loop variable has no effect on the Controls collection or the control.
            c = Nothing
        Next

        For Each c As Control In Container.Controls
            If TypeOf c Is SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
                AddHandler c.EnabledChanged, AddressOf ButtonEnabledChanged
            End If
            c = Nothing
        Next
    End Sub

    Public Shared Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As Control
        c = sender

        ' Disabled controls keep their current color. Control_LostFocus, in contrast, resets the
        ' color whatever the Enabled state.
        If c.Enabled Then
            c.BackColor = g_clrInFocus
            c.Focus()
        End If
    End Sub

    Public Shared Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As Control
        c = sender

        ' This type test repeats the one in setActiveBackColor, so the reset only applies to
        ' editor types even if the handler is wired to other controls.
        If (TypeOf c Is TextEdit) Or (TypeOf c Is LookUpEdit) Or (TypeOf c Is MemoEdit) Or (TypeOf c Is DateEdit) Or (TypeOf c Is SpinEdit) Or (TypeOf c Is ComboBoxEdit) Or (TypeOf c Is TextBox) Then
            c.BackColor = g_clrTextOutFocus
        End If
    End Sub

    Public Shared Sub ButtonGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As SimpleButton
        c = sender

        ' The 50-pixel width decides the face. For example, a 75-pixel-wide button becomes bold
        ' Arial, while a 40-pixel one becomes bold Arial Narrow. The size is kept from the current
        ' appearance font.
        If c.Size.Width > 50 Then
            c.Appearance.Font = New Font("Arial", c.Appearance.Font.Size, FontStyle.Bold, GraphicsUnit.Point, 0)
        Else
            c.Appearance.Font = New Font("Arial Narrow", c.Appearance.Font.Size, FontStyle.Bold, GraphicsUnit.Point, 0)
        End If
    End Sub


    Public Shared Sub ButtonLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As SimpleButton
        c = sender

        ' A disabled wide button falls into the Arial Narrow branch, which matches the style
        ' ButtonEnabledChanged gives disabled buttons.
        If c.Size.Width > 50 And c.Enabled Then
            c.Appearance.Font = New Font("Arial", c.Appearance.Font.Size, FontStyle.Regular, GraphicsUnit.Point, 0)
        Else
            c.Appearance.Font = New Font("Arial Narrow", c.Appearance.Font.Size, FontStyle.Regular, GraphicsUnit.Point, 0)
        End If
    End Sub

    ''' <summary>
    ''' Nothing and DBNull both give an empty string, so callers cannot tell them apart from a real
    ''' empty value.
    ''' </summary>
    Public Shared Function GetString(ByVal value As Object) As String
        If value Is Nothing Then
            Return String.Empty
        End If

        If Convert.IsDBNull(value) Then
            Return String.Empty
        End If

        Return value.ToString
    End Function

    ''' <summary>
    ''' Missing values count as True, not False. Any value CBool cannot convert, such as the text
    ''' "abc", makes the Catch return False. Numeric zero gives False and other numbers give True.
    ''' </summary>
    Public Shared Function GetBoolean(ByVal value As Object) As Boolean
        If value Is Nothing Then
            Return True
        End If

        If Convert.IsDBNull(value) Then
            Return True
        End If

        Try
            If CBool(value) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function GetDateTime(ByVal value As Object) As Date
        If value Is Nothing Then
            ' 1970-01-01 is the fallback for Nothing, DBNull and any value IsDate rejects, so
            ' callers that test for a missing date must compare against it.
            Return CDate("1970-01-01")
        End If

        If Convert.IsDBNull(value) Then
            Return CDate("1970-01-01")
        End If

        If Not IsDate(value) Then
            Return CDate("1970-01-01")
        End If

        Return CDate(value)
    End Function
    Public Shared Function GetInteger(ByVal value As Object) As Integer
        If value Is Nothing Then
            Return 0
        End If

        If Convert.IsDBNull(value) Then
            Return 0
        End If

        ' The value is checked as text with IsInteger before CInt runs, so any value IsInteger
        ' rejects returns 0 instead of throwing.
        If Not IsInteger(value.ToString()) Then
            Return 0
        End If

        Return CInt(value)
    End Function

    Public Shared Function GetDouble(ByVal value As Object) As Double
        If value Is Nothing Then
            Return 0.0
        End If

        If Convert.IsDBNull(value) Then
            Return 0.0
        End If

        If IsNumeric(value) Then
            ' The value goes through CDbl, then to text, then back through Double.Parse. The text
            ' form and the parse both use the current culture.
            Return Double.Parse(CDbl(value).ToString())
        End If

        Return 0.0
    End Function

    ''' <summary>
    ''' Formats with "n" plus g_DecimalPlace. Example: 1234.5 with 2 places gives
    ''' "1,234.50" under en-US. Nothing, DBNull and non-numeric input give "".
    ''' </summary>
    Public Shared Function GetCurrencyString(ByVal value As Object) As String
        If value Is Nothing Then
            Return ""
        End If

        If Convert.IsDBNull(value) Then
            Return ""
        End If

        If IsNumeric(value) Then
            Dim decNumber As Double
            decNumber = CDbl(value)
            ' The format string is "n" followed by the place count, and it rounds. For example,
            ' 1234.567 with g_DecimalPlace 2 gives "1,234.57" under en-US.
            Return Double.Parse(decNumber.ToString()).ToString("n" & CStr(g_DecimalPlace))
        End If

        Return ""
    End Function


    Public Shared Sub ButtonEnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As SimpleButton
        c = sender

        If Not c.Enabled Then
            ' The size comes from the control's Font, while the focus handlers read
            ' Appearance.Font.
            c.Appearance.Font = New Font("Arial Narrow", c.Font.Size, FontStyle.Regular, GraphicsUnit.Point, 0)
            c.Appearance.ForeColor = Color.LightGray
        Else
            c.Appearance.Font = New Font("Arial", c.Font.Size, FontStyle.Regular, GraphicsUnit.Point, 0)
            ' Enabled buttons get regular Arial and the RGB color 16, 37, 127. Disabled ones get
            ' light gray Arial Narrow.
            c.Appearance.ForeColor = Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        End If

    End Sub
    ''' <summary>
    ''' All five overloads do the same thing for a different container type. Each wires only
    ''' GotFocus and LostFocus on the direct SimpleButton children; buttons inside nested containers
    ''' are not reached.
    ''' </summary>
    Public Shared Sub SetButtonFocusStyle(ByRef FormName As DevExpress.XtraEditors.XtraForm)
        For Each c As Control In FormName.Controls
            If TypeOf c Is SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
            End If
            c = Nothing
        Next
    End Sub
    Public Shared Sub SetButtonFocusStyle(ByRef LayoutControlName As DevExpress.XtraLayout.LayoutControl)
        For Each c As Control In LayoutControlName.Controls
            If TypeOf c Is SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
            End If
            c = Nothing
        Next
    End Sub
    Public Shared Sub SetButtonFocusStyle(ByRef FormName As DevExpress.XtraEditors.XtraUserControl)
        For Each c As Control In FormName.Controls
            If TypeOf c Is SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
            End If
            c = Nothing
        Next
    End Sub

    Public Shared Sub SetButtonFocusStyle(ByRef FormName As Form)
        For Each c As Control In FormName.Controls
            If TypeOf c Is SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
            End If
            c = Nothing
        Next
    End Sub
    Public Shared Sub SetButtonFocusStyle(ByRef GroupName As DevExpress.XtraEditors.GroupControl)
        For Each c As Control In GroupName.Controls
            If TypeOf c Is SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
            End If
            c = Nothing
        Next
    End Sub
    Public Shared Function GetSettings(ByRef dbset As DBsetting) As DataSet
        ' Returns the whole SystemSettings table through SelectCommand.
        Return SelectCommand(dbset, "SELECT * FROM SystemSettings", True)
    End Function


    ''' <summary>
    ''' Rebuilds setStockCountHitRanking from scratch. A hit is one row per item in the stock-count,
    ''' transfer and in/out item tables, counted together. If any of the four later steps makes
    ''' ExecuteNonQuery report -1, the table is emptied again and a step-specific code from -1 to -4
    ''' is returned. 0 means every step passed the check.
    ''' </summary>
    Public Shared Function ResetHitRankingTable(ByVal dbSet As DBsetting, ByVal CompanyID As Integer) As Integer
        Dim sqlCmd As New SqlCommand
        Dim iReturn As Integer

        dbSet.OpenDB()
        sqlCmd.CommandType = CommandType.Text
        sqlCmd.Connection = dbSet.DBConnection

        ' Clearing first means the counts below are never added to old ones.
        sqlCmd.CommandText = "DELETE FROM setStockCountHitRanking"
        sqlCmd.ExecuteNonQuery()

        ' Count(T.Qty) skips rows whose quantity is NULL. The company column is the literal 1, not
        ' CompanyID. For example, an item with two stock-count rows and one transfer row gets a
        ' hit count of 3.
        sqlCmd.CommandText = "INSERT INTO setStockCountHitRanking(fbintStockItemID, fbintHitCount, fbintDeleted, fbintCompanyID) " & _
                             "SELECT T.fbintStockItemID, Coalesce(Count(T.Qty),0) AS Hit, 0, 1  " & _
                             "FROM " & _
                             "(SELECT fbintStockItemID, fbintQty AS QTY FROM setStockCount " & _
                             "UNION ALL " & _
                             "SELECT fbintStockItemID, fbintQty AS QTY FROM trnStockTransferItem " & _
                             "UNION ALL " & _
                             "SELECT fbintStockItemID, fbintQty AS QTY FROM trnStockInOutItem " & _
                             ") AS T " & _
                             "GROUP BY T.fbintStockItemID"

        iReturn = sqlCmd.ExecuteNonQuery()

        If iReturn = -1 Then
            sqlCmd.CommandText = "DELETE FROM setStockCountHitRanking"
            sqlCmd.ExecuteNonQuery()
            dbSet.CloseDB()
            sqlCmd.Dispose()
            sqlCmd = Nothing
            Return -1
        End If
        ' Before each later step, the connection is reopened if it is no longer open.
        If dbSet.DBConnection.State <> ConnectionState.Open Then dbSet.OpenDB()
        ' Adds a zero-hit row for each item of CompanyID that had no transactions, so every
        ' current item of that company has a ranking row.
        sqlCmd.CommandText = "INSERT INTO setStockCountHitRanking (fbintStockItemID, fbintHitCount, fbintDeleted, fbintCompanyID) " & _
                          "SELECT fbintStockItemID, 0, 0, fbintCompanyID FROM setStockItem WHERE fbintStockItemID NOT IN (SELECT fbintStockItemID FROM setStockCountHitRanking) AND fbintCompanyID = " & CompanyID & ""

        iReturn = sqlCmd.ExecuteNonQuery()

        If iReturn = -1 Then
            sqlCmd.CommandText = "DELETE FROM setStockCountHitRanking"
            sqlCmd.ExecuteNonQuery()
            dbSet.CloseDB()
            sqlCmd.Dispose()
            Return -2
        End If

        If dbSet.DBConnection.State <> ConnectionState.Open Then dbSet.OpenDB()
        ' Flags ranking rows whose item no longer exists in setStockItem. Because this step and
        ' the next filter on CompanyID, rows from the first insert are only touched when CompanyID
        ' is 1.
        sqlCmd.CommandText = "UPDATE setStockCountHitRanking SET fbintDeleted = 1 " & _
                             "WHERE fbintStockItemID NOT IN (SELECT fbintStockItemID FROM setStockItem) AND fbintCompanyID = " & CompanyID & ""

        iReturn = sqlCmd.ExecuteNonQuery()

        If iReturn = -1 Then
            sqlCmd.CommandText = "DELETE FROM setStockCountHitRanking"
            sqlCmd.ExecuteNonQuery()
            dbSet.CloseDB()
            sqlCmd.Dispose()
            Return -3
        End If

        If dbSet.DBConnection.State <> ConnectionState.Open Then dbSet.OpenDB()
        sqlCmd.CommandText = "UPDATE setStockCountHitRanking SET fbintDeleted = 0 " & _
                             "WHERE fbintStockItemID IN (SELECT fbintStockItemID FROM setStockItem) AND fbintCompanyID = " & CompanyID & ""

        iReturn = sqlCmd.ExecuteNonQuery()
        If iReturn = -1 Then
            sqlCmd.CommandText = "DELETE FROM setStockCountHitRanking"
            sqlCmd.ExecuteNonQuery()
            dbSet.CloseDB()
            sqlCmd.Dispose()
            Return -4
        End If

        ' Item ID 0 is given a fixed hit count of 999999999. This step's result is not checked.
        sqlCmd.CommandText = "UPDATE setStockCountHitRanking SET fbintHitCount = 999999999 WHERE fbintStockItemID = 0"
        sqlCmd.ExecuteNonQuery()

        dbSet.CloseDB()
        sqlCmd.Dispose()

        Return 0

    End Function

    Public Shared Sub SendSignalToService(ByVal strServiceName As String, ByVal Action As String)
        Try
            Dim s As New ServiceController(strServiceName)

            ' Action must equal one of two fixed strings exactly; one starts the service and the
            ' other stops it. Any other value, and any exception, such as when no service has that
            ' name, ends without a sign to the caller.
            If Action = "<[FILLER]>èÖżŔâęćé" Then
                s.Start()
            ElseIf Action = "<[FILLER]>ÚæÙ" Then
                s.Stop()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Shared Function IsServiceAvailable(ByVal servicename As String) As Boolean
        Try

            Dim servController As ServiceController = New ServiceController(servicename)

            ' Only the Running status counts. Stopped, paused or pending states return False, and
            ' an exception, such as for an unknown name, also returns False.
            If servController.Status = ServiceProcess.ServiceControllerStatus.Running Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' True only while the service named by g_strServiceName is running on this machine.
    ''' </summary>
    Public Shared Function IsServer() As Boolean
        If IsServiceAvailable(g_strServiceName) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Shared Function IsLocationInUsed(ByRef DbSet As DBsetting, ByVal LocationCode As String) As Boolean
        Dim Sqlcmd As New SqlCommand
        DbSet.OpenDB()
        Sqlcmd.CommandType = CommandType.Text
        Sqlcmd.Connection = DbSet.DBConnection
        ' Only non-deleted items count. HasRows decides the result, so one matching item is enough
        ' to return True.
        Sqlcmd.CommandText = "SELECT fbintStockItemID FROM setStockItem WHERE fbstrLocation = " & QuotedStr(LocationCode) & " AND fbintDeleted = 0 "
        Dim dr As SqlDataReader
        dr = Sqlcmd.ExecuteReader
        If dr.HasRows Then
            dr.Close()
            Sqlcmd.Dispose()
            DbSet.CloseDB()
            Return True
        Else
            dr.Close()
            DbSet.CloseDB()
            Sqlcmd.Dispose()
            Return False
        End If

    End Function

    Public Shared Function IsRackingInUsed(ByRef DbSet As DBsetting, ByVal RackingName As String) As Boolean
        Dim Sqlcmd As New SqlCommand
        DbSet.OpenDB()
        Sqlcmd.CommandType = CommandType.Text
        Sqlcmd.Connection = DbSet.DBConnection
        ' Same test as IsLocationInUsed, applied to the racking column.
        Sqlcmd.CommandText = "SELECT fbintStockItemID FROM setStockItem WHERE fbstrRacking = " & QuotedStr(RackingName) & " AND fbintDeleted = 0 "
        Dim dr As SqlDataReader
        dr = Sqlcmd.ExecuteReader
        If dr.HasRows Then
            dr.Close()
            Sqlcmd.Dispose()
            DbSet.CloseDB()
            Return True
        Else
            dr.Close()
            DbSet.CloseDB()
            Sqlcmd.Dispose()
            Return False
        End If

    End Function

    Public Shared Function IsEnoughLocation(ByRef DbSet As DBsetting) As Boolean
        Dim Sqlcmd As New SqlCommand
        Dim dr As SqlDataReader
        ' The DbSet argument is not used; the query runs on a separate connection, so the shared
        ' DBsetting connection is left as it is.
        Dim Connection As New SqlConnection(g_DbConnection.DBConnectionString)

        Try
            Connection.Open()
            Sqlcmd.CommandType = CommandType.Text
            Sqlcmd.Connection = Connection
            Sqlcmd.CommandText = "SELECT Count(fbstrLocationID) AS CountLocation FROM setLocation WHERE fbintDeleted = 0"

            dr = Sqlcmd.ExecuteReader

            ' COUNT always returns one row, so the result depends only on the count. At least one
            ' non-deleted location gives True, and zero gives False.
            dr.Read()
            If dr.HasRows AndAlso GetInteger(dr(0)) > 0 Then
                dr.Close()
                Sqlcmd.Dispose()
                Connection.Close()
                Return True
            Else
                dr.Close()
                Connection.Close()
                Sqlcmd.Dispose()
                Return False
            End If
        Finally
            ' The Finally block disposes the connection even if opening it or running the query
            ' throws.
            If Not (Connection Is Nothing) Then Connection.Dispose()
        End Try

    End Function
    Public Shared Function GetDistinctRackingName(ByRef Dbset As DBsetting) As DataSet
        Dbset.OpenDB()
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = Dbset.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' The first branch adds a single empty-string row when at least one racking is non-blank.
        ' The second branch lists each distinct racking value, blank or NULL ones included. With
        ' no ORDER BY, the query does not fix the row order.
        da.SelectCommand.CommandText = "SELECT DISTINCT '' AS fbstrRacking " & _
                                       "FROM set3DModelLocation " & _
                                       "WHERE ISNULL(fbstrRacking,'') <> '' " & _
                                       "UNION ALL " & _
                                       "SELECT DISTINCT fbstrRacking AS fbstrRacking " & _
                                       "FROM set3DModelLocation"

        da.Fill(ds, "DistinctRackingName")

        Dbset.CloseDB()
        ds.Dispose()
        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns -1 when a non-deleted label with the upper-cased, trimmed name exists, and 0
    ''' otherwise. The company filter uses g_CompanyID, not the CompanyID
    ''' argument.
    ''' </summary>
    Public Shared Function CheckLabelNameDuplicate(ByRef Dbset As DBsetting, ByVal Value As String, ByVal CompanyID As Integer) As Integer
        Dim sqlcmd As New SqlCommand
        Dim dr As SqlDataReader
        Dbset.OpenDB()
        sqlcmd.CommandType = CommandType.Text
        sqlcmd.Connection = Dbset.DBConnection
        sqlcmd.CommandText = "Select count(*) from setLabel where fbstrLabelName = " &
            QuotedStr(Value.ToUpper.ToString.Trim) & "and fbintCompanyID = " & g_CompanyID & " and fbintDeleted = 0"
        dr = sqlcmd.ExecuteReader
        dr.Read()
        ' The count query returns one row, so HasRows alone never decides the result. For example,
        ' two matching labels give a count of 2 and a result of -1.
        If dr.HasRows AndAlso GetInteger(dr(0)) > 0 Then
            dr.Close()
            sqlcmd.Dispose()
            Dbset.CloseDB()
            Return -1
        Else
            dr.Close()
            Dbset.CloseDB()
            sqlcmd.Dispose()
            Return 0
        End If
    End Function
    ''' <summary>
    ''' The first branch lists labels of CompanyID. The second lists every non-deleted label as
    ''' company 1, with NULL fbintDeleted counted as 0. Labels of CompanyID therefore appear twice.
    ''' The final ORDER BY sorts the combined result. Each row also carries the label summary's
    ''' columns: the operation the label prints for, its event, name, display name, description and
    ''' last change.
    ''' </summary>
    Public Shared Function LookupLabelRelation(ByVal dbset As DBsetting, ByVal CompanyID As Integer) As DataSet
        dbset.OpenDB()
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbset.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' CompanyID is concatenated straight into the first branch as a number. The second branch
        ' takes no company filter.
        da.SelectCommand.CommandText = "SELECT fbintLabelID, fbstrLabelName, fbintCompanyID, fbintDeleted, OPERATION, EVENT, LABEL_NAME, DISPLAY_NAME, LABEL_DESC, LAST_MODIFIED FROM setLabel where fbintDeleted = 0 and fbintCompanyID = " & CompanyID & " " &
                                        "UNION ALL " &
                                        "SELECT top 100 percent fbintLabelID, fbstrLabelName, 1, fbintDeleted, OPERATION, EVENT, LABEL_NAME, DISPLAY_NAME, LABEL_DESC, LAST_MODIFIED FROM setLabel WHERE ISNULL(fbintDeleted,0) = 0 Order by fbintLabelID"

        da.Fill(ds, "LookupLabelRelation")

        dbset.CloseDB()
        ds.Dispose()
        da.Dispose()

        Return ds
    End Function
End Class
