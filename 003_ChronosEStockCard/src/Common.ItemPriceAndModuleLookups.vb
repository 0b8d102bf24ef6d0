' Shared lookup helpers each open the DBsetting connection, build a SELECT string filtered by
' company ID and, where given, an item, UOM, supplier or customer key, and fill a new DataSet
' under a fixed table name before closing the connection and returning it. String keys are
' trimmed, upper-cased and passed through SqlHelper.EscapeQuote before being spliced into the SQL,
' while CompanyID is concatenated as a number. Callers read results by the table names passed to
' Fill, which sometimes differ from the table queried. The two
' ReplaceGridColumnNameWithLookupSettingLabel overloads either reuse a label DataSet the caller
' already holds or fetch one through LookupSettingLabel. They then copy FieldCaption onto grid
' columns whose FieldName matches FieldSetting, and return the labels so a caller can pass them
' back on the next call and skip the query.
Imports System.Data.SqlClient
Imports System.IO.File

Partial Public Class Common
  Public Shared Function LookupItemUOMSupplier(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, Value As String, FromSupplier As Boolean) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter

    DbSet.OpenDB()

    da.SelectCommand = New SqlCommand
    da.SelectCommand.Connection = DbSet.DBConnection
    da.SelectCommand.CommandType = CommandType.Text
    ' Only the supplier branch sets a query, so with FromSupplier False the adapter is filled from
    ' a command with no text.
    If FromSupplier = True Then
      ' Joins UOM rows to the supplier's item list, keeping only rows where both tables belong to
      ' the company; a Value of " ab12 " is compared as 'AB12'.
      da.SelectCommand.CommandText = "Select * " & _
              "from TBUOM inner join TBItemSupplierList on TBItemSupplierList.UOM = TBUOM.UOMID " & _
              "and TBItemSupplierList.CompanyID = " & CompanyID & " and TBUOM.companyID = " & CompanyID & " " & _
              "and SupplierID = '" & SqlHelper.EscapeQuote(Value.ToUpper.Trim) & "'"
    End If
    ' The Finally block closes the connection even when Fill throws, and the exception still
    ' reaches the caller.
    Try
      da.Fill(ds, "TBINUsingUOM")
    Finally
      da.Dispose()

      DbSet.CloseDB()
    End Try

    Return ds
  End Function

  Public Shared Function LookupItemPurchasePrice(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, ItemCode As String, FromItem As Boolean) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter

    da.SelectCommand = New SqlCommand

    DbSet.OpenDB()
    da.SelectCommand.Connection = DbSet.DBConnection
    da.SelectCommand.CommandType = CommandType.Text

    ' True returns the single matching item row; False returns every item of the company, and
    ' ItemCode is then not read.
    If FromItem = True Then
      da.SelectCommand.CommandText = "Select * " & _
              "from TBItem " & _
              "where TBItem.CompanyID = " & CompanyID & " " & _
              "and ItemCode = '" & SqlHelper.EscapeQuote(ItemCode.Trim.ToUpper) & "'"
    Else
      da.SelectCommand.CommandText = "SELECT * FROM TBITEM WHERE CompanyID=" & CompanyID & ""
    End If
    ' The rows come from TBItem but are stored under this name, which is the name callers must use
    ' to read them.
    da.Fill(ds, "TBFormatPurchasePriceOpt")
    da.Dispose()
    DbSet.CloseDB()
    Return ds
  End Function

  Public Shared Function LookupItemUOMPurchasePrice(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, Optional ItemCode As String = Nothing, Optional UOM As String = Nothing) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter
    da.SelectCommand = New SqlCommand

    Try
      DbSet.OpenDB()
      da.SelectCommand.Connection = DbSet.DBConnection
      da.SelectCommand.CommandType = CommandType.Text

      ' Each of the four combinations of the two optional filters gets its own query, and only
      ' Nothing counts as absent. For example, ItemCode "abc" with no UOM gives a filter of
      ' ItemCode = 'ABC'.
      If ItemCode Is Nothing AndAlso UOM Is Nothing Then
        da.SelectCommand.CommandText = "Select * from TBItemUOM where CompanyID = " & CompanyID & ""
      Else
        If ItemCode IsNot Nothing AndAlso UOM Is Nothing Then
          ' Here the key is escaped first and then upper-cased and trimmed, the reverse of the
          ' order used for the supplier and item lookups.
          da.SelectCommand.CommandText = "Select * from TBItemUOM where CompanyID = " & CompanyID & " and ItemCode = '" & SqlHelper.EscapeQuote(ItemCode).ToUpper.Trim & "'"
        ElseIf ItemCode Is Nothing AndAlso UOM IsNot Nothing Then
          da.SelectCommand.CommandText = "Select * from TBItemUOM where CompanyID = " & CompanyID & " and UOMID = '" & SqlHelper.EscapeQuote(UOM).ToUpper.Trim & "'"
        ElseIf ItemCode IsNot Nothing AndAlso UOM IsNot Nothing Then
          da.SelectCommand.CommandText = "Select * from TBItemUOM where CompanyID = " & CompanyID & " and UOMID = '" & SqlHelper.EscapeQuote(UOM).ToUpper.Trim & "' and ItemCode = '" & SqlHelper.EscapeQuote(ItemCode).ToUpper.Trim & "'"
        End If
      End If

      da.Fill(ds, "TBUOM")
    Catch ex As Exception
      MsgBox(ex.Message)
    Finally
      da.Dispose()
      DbSet.CloseDB()
    End Try
    Return ds
  End Function

  Public Shared Function LookupItemPurchaseLabel(ByRef DbSet As DBsetting, ByRef CompanyID As Integer) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter
    da.SelectCommand = New SqlCommand
    DbSet.OpenDB()
    da.SelectCommand.Connection = DbSet.DBConnection
    da.SelectCommand.CommandType = CommandType.Text
    ' Returns every column and row of the inbound label table for the company, with no Active
    ' filter, unlike the OnlySr path of LookupSettingLabel.
    da.SelectCommand.CommandText = "Select * from TBSettingLabel where CompanyID = " & CompanyID
    da.Fill(ds, "TBSettingLabel")
    da.Dispose()
    DbSet.CloseDB()
    Return ds

  End Function

  Public Shared Function LookupItemSellingPrice(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, ItemCode As String, FromItem As Boolean) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter

    da.SelectCommand = New SqlCommand

    DbSet.OpenDB()
    da.SelectCommand.Connection = DbSet.DBConnection
    da.SelectCommand.CommandType = CommandType.Text

    If FromItem = True Then
      da.SelectCommand.CommandText = "Select * " & _
              "from TBItem " & _
              "where TBItem.CompanyID = " & CompanyID & " " & _
              "and ItemCode = '" & SqlHelper.EscapeQuote(ItemCode.Trim.ToUpper) & "'"
    Else
      da.SelectCommand.CommandText = "SELECT * FROM TBITEM WHERE CompanyID=" & CompanyID & ""
    End If
    ' This mirrors LookupItemPurchasePrice, reading the same TBItem rows but storing them under
    ' the selling-price table name.
    da.Fill(ds, "TBFormatSellingPriceOpt")
    da.Dispose()
    DbSet.CloseDB()
    Return ds
  End Function

  ''' <summary>
  ''' This follows the same four-way filter as LookupItemUOMPurchasePrice but reads
  ''' TBItemSellingUOM, and it still names the result table "TBUOM".
  ''' </summary>
  Public Shared Function LookupItemUOMSellingPrice(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, Optional ItemCode As String = Nothing, Optional UOM As String = Nothing) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter
    da.SelectCommand = New SqlCommand

    Try
      DbSet.OpenDB()
      da.SelectCommand.Connection = DbSet.DBConnection
      da.SelectCommand.CommandType = CommandType.Text

      If ItemCode Is Nothing AndAlso UOM Is Nothing Then
        da.SelectCommand.CommandText = "Select * from TBItemSellingUOM where CompanyID = " & CompanyID & ""
      Else
        If ItemCode IsNot Nothing AndAlso UOM Is Nothing Then
          da.SelectCommand.CommandText = "Select * from TBItemSellingUOM where CompanyID = " & CompanyID & " and ItemCode = '" & SqlHelper.EscapeQuote(ItemCode).ToUpper.Trim & "'"
        ElseIf ItemCode Is Nothing AndAlso UOM IsNot Nothing Then
          da.SelectCommand.CommandText = "Select * from TBItemSellingUOM where CompanyID = " & CompanyID & " and UOMID = '" & SqlHelper.EscapeQuote(UOM).ToUpper.Trim & "'"
        ElseIf ItemCode IsNot Nothing AndAlso UOM IsNot Nothing Then
          da.SelectCommand.CommandText = "Select * from TBItemSellingUOM where CompanyID = " & CompanyID & " and UOMID = '" & SqlHelper.EscapeQuote(UOM).ToUpper.Trim & "' and ItemCode = '" & SqlHelper.EscapeQuote(ItemCode).ToUpper.Trim & "'"
        End If
      End If

      da.Fill(ds, "TBUOM")
    Catch ex As Exception
      MsgBox(ex.Message)
    Finally
      da.Dispose()
      DbSet.CloseDB()
    End Try

    Return ds
  End Function

  Public Shared Function LookupItemUOMSelling(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, Value As String, FromCustomer As Boolean) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter

    DbSet.OpenDB()

    da.SelectCommand = New SqlCommand
    da.SelectCommand.Connection = DbSet.DBConnection
    da.SelectCommand.CommandType = CommandType.Text
    ' This mirrors LookupItemUOMSupplier with the customer list. When FromCustomer is False, no
    ' query text is set.
    If FromCustomer = True Then
      da.SelectCommand.CommandText = "Select * " & _
              "from TBUOM inner join TBItemCustomerList on TBItemCustomerList.UOM = TBUOM.UOMID " & _
              "and TBItemCustomerList.CompanyID = " & CompanyID & " and TBUOM.companyID = " & CompanyID & " " & _
              "and CustomerID = '" & SqlHelper.EscapeQuote(Value.ToUpper.Trim) & "'"
    End If
    Try
      da.Fill(ds, "TBINUsingUOM")
    Finally
      da.Dispose()

      DbSet.CloseDB()
    End Try

    Return ds
  End Function

  Public Shared Function LookupItemSellingLabel(ByRef DbSet As DBsetting, ByRef CompanyID As Integer) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter
    da.SelectCommand = New SqlCommand
    DbSet.OpenDB()
    da.SelectCommand.Connection = DbSet.DBConnection
    da.SelectCommand.CommandType = CommandType.Text
    ' This reads the outbound label table, which holds the counterpart labels to the
    ' TBSettingLabel rows read by LookupItemPurchaseLabel.
    da.SelectCommand.CommandText = "SELECT * FROM TBSETTINGLABELOUT WHERE COMPANYID = " & CompanyID
    da.Fill(ds, "TBSettingLabelOUT")
    da.Dispose()
    DbSet.CloseDB()
    Return ds
  End Function

  Public Shared Function LookupModule(ByRef DbSet As DBsetting) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter

    DbSet.OpenDB()
    da.SelectCommand = New SqlCommand
    da.SelectCommand.Connection = DbSet.DBConnection
    da.SelectCommand.CommandType = CommandType.Text
    ' Only rows flagged Active = 1 are returned.
    da.SelectCommand.CommandText = "select * from ADM_MODULE where Active = 1"
    da.Fill(ds, "ADM_MODULE")
    da.Dispose()
    DbSet.CloseDB()
    Return ds


  End Function


  Public Shared Function LookupModulePrivileges(ByRef DbSet As DBsetting) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter

    DbSet.OpenDB()
    da.SelectCommand = New SqlCommand
    da.SelectCommand.Connection = DbSet.DBConnection
    da.SelectCommand.CommandType = CommandType.Text

    ' The left join keeps ModuleDetail rows that have no ModuleList match, the Code filter drops
    ' rows whose Code is null, and rows come back in ModuleDetail.Priority order.
    da.SelectCommand.CommandText = "select  * from ModuleDetail " & _
                                        " left join ModuleList on ModuleList.ModuleDetailID = ModuleDetail.ID " & _
                                        " where Code is not null order by ModuleDetail.Priority"
    da.Fill(ds, "ModuleDetail")
    da.Dispose()
    DbSet.CloseDB()
    Return ds


  End Function

  ''' <summary>
  ''' This GridView overload passes srOnly and INOnly through to LookupSettingLabel. It also turns
  ''' on header word wrap for every column and forces captions visible on each renamed column.
  ''' </summary>
  Public Shared Function ReplaceGridColumnNameWithLookupSettingLabel(ByRef dbset As DBsetting, ByRef gv As DevExpress.XtraGrid.Views.Grid.GridView, _
                                                                     CompanyID As Integer, Optional ByVal dsLabel As DataSet = Nothing, Optional ByVal srOnly As Boolean = False, Optional INOnly As LabelSettingSet = LabelSettingSet.Both) As DataSet
    If dbset Is Nothing Then
      Return Nothing
    End If

    If gv Is Nothing Then
      Return Nothing
    End If

    If gv.Columns.Count = 0 Then
      Return Nothing
    End If

    Dim dtLabel As DataSet
    Dim col As DevExpress.XtraGrid.Columns.GridColumn
    Dim r As DataRow

    ' The caller's labels are reused only when their first table has at least one row; otherwise
    ' they are fetched again. The reused set is copied, so the returned DataSet is a separate
    ' instance from dsLabel.
    If dsLabel IsNot Nothing Then
      If dsLabel.Tables.Count > 0 Then
        If dsLabel.Tables(0).Rows.Count > 0 Then
          dtLabel = dsLabel.Copy
        Else
          dtLabel = LookupSettingLabel(dbset, CompanyID, srOnly, INOnly)
        End If
      Else
        dtLabel = LookupSettingLabel(dbset, CompanyID, srOnly, INOnly)
      End If
    Else
      dtLabel = LookupSettingLabel(dbset, CompanyID, srOnly, INOnly)
    End If

    ' These guards return Nothing when no usable label table exists, in which case no column
    ' captions are changed.
    If dtLabel Is Nothing Then Return Nothing
    If dtLabel.Tables.Count = 0 Then Return Nothing

    ' For each column, label rows are scanned in order and the first one whose FieldSetting
    ' matches FieldName wins. The match ignores case and surrounding spaces, so a FieldSetting of
    ' " qty " renames column "Qty". Only the first table of the label set is read.
    For Each col In gv.Columns
      col.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
      For Each r In dtLabel.Tables(0).Rows
        ' Deleted rows are skipped because reading field values from a deleted DataRow throws.
        If r.RowState <> DataRowState.Deleted Then
          If r("FieldSetting").ToString.ToUpper.Trim = col.FieldName.ToUpper.Trim Then
            col.Caption = r("FieldCaption").ToString
            col.OptionsColumn.ShowCaption = True
            Exit For
          End If
        End If
      Next
    Next

    Return dtLabel
  End Function

  ''' <summary>
  ''' This BandedGridView overload always fetches with LookupSettingLabel's defaults, meaning labels
  ''' from both tables whether active or not. It changes only the captions, leaving word wrap and
  ''' caption visibility as they were.
  ''' </summary>
  Public Shared Function ReplaceGridColumnNameWithLookupSettingLabel(ByRef dbset As DBsetting, ByRef gv As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView, _
                                                                     CompanyID As Integer, Optional ByVal dsLabel As DataSet = Nothing) As DataSet
    If dbset Is Nothing Then
      Return Nothing
    End If

    If gv Is Nothing Then
      Return Nothing
    End If

    If gv.Columns.Count = 0 Then
      Return Nothing
    End If

    Dim dtLabel As DataSet
    Dim col As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Dim r As DataRow

    If dsLabel IsNot Nothing Then
      If dsLabel.Tables.Count > 0 Then
        If dsLabel.Tables(0).Rows.Count > 0 Then
          dtLabel = dsLabel.Copy
        Else
          dtLabel = LookupSettingLabel(dbset, CompanyID)
        End If
      Else
        dtLabel = LookupSettingLabel(dbset, CompanyID)
      End If
    Else
      dtLabel = LookupSettingLabel(dbset, CompanyID)
    End If

    If dtLabel Is Nothing Then Return Nothing
    If dtLabel.Tables.Count = 0 Then Return Nothing

    For Each col In gv.Columns
      For Each r In dtLabel.Tables(0).Rows
        If r.RowState <> DataRowState.Deleted Then
          If r("FieldSetting").ToString.ToUpper.Trim = col.FieldName.ToUpper.Trim Then
            col.Caption = r("FieldCaption").ToString
            Exit For
          End If
        End If
      Next
    Next

    Return dtLabel
  End Function

  ''' <summary>
  ''' OnlySr True restricts the result to rows with Active = 1, and OnlyIN chooses the inbound
  ''' table, the outbound table or both. Each row carries a literal Fmt column of 'IN' or 'OUT' that
  ''' records its source table.
  ''' </summary>
  Public Shared Function LookupSettingLabel(ByRef DbSet As DBsetting, CompanyID As Integer, _
                                            Optional OnlySr As Boolean = False, Optional OnlyIN As LabelSettingSet = LabelSettingSet.Both) As DataSet
    Dim ds As New DataSet
    Dim da As New SqlDataAdapter

    DbSet.OpenDB()
    da.SelectCommand = New SqlCommand
    da.SelectCommand.Connection = DbSet.DBConnection
    da.SelectCommand.CommandType = CommandType.Text

    If OnlySr = True Then
      Select Case OnlyIN
        Case LabelSettingSet.Both
          ' UNION drops only identical rows, and Fmt differs between the two sources, so a field
          ' defined in both tables appears twice. With no ORDER BY, the order in which SQL Server
          ' returns those rows decides which caption the grid helpers apply first.
          da.SelectCommand.CommandText = "select * from ( " & _
          "Select FieldSetting,fieldcaption,CompanyID,'OUT' Fmt FROM TBSettingLabelOUT where CompanyID = " & CompanyID & " and Active = 1 " & _
          "union " & _
          "Select FieldSetting,fieldcaption,CompanyID,'IN' Fmt from TBSettingLabel where companyID = " & CompanyID & " and Active = 1) xx"
        Case LabelSettingSet.INONly
          da.SelectCommand.CommandText = "Select FieldSetting,fieldcaption,CompanyID,'IN' Fmt from TBSettingLabel where companyID = " & CompanyID & " and Active = 1"
        Case LabelSettingSet.OUTONly
          da.SelectCommand.CommandText = "Select FieldSetting,fieldcaption,CompanyID,'OUT' Fmt FROM TBSettingLabelOUT where CompanyID = " & CompanyID & " and Active = 1"
      End Select
    Else
      Select Case OnlyIN
        Case LabelSettingSet.Both
          da.SelectCommand.CommandText = "select * from ( " & _
              "Select FieldSetting,fieldcaption,CompanyID,'OUT' Fmt FROM TBSettingLabelOUT where CompanyID = " & CompanyID & " " & _
              "union " & _
              "Select FieldSetting,fieldcaption,CompanyID,'IN' Fmt from TBSettingLabel where companyID = " & CompanyID & ") xx"
        Case LabelSettingSet.INONly
          da.SelectCommand.CommandText = "Select FieldSetting,fieldcaption,CompanyID,'IN' Fmt from TBSettingLabel where companyID = " & CompanyID & ""
        Case LabelSettingSet.OUTONly
          da.SelectCommand.CommandText = "Select FieldSetting,fieldcaption,CompanyID,'OUT' Fmt FROM TBSettingLabelOUT where CompanyID = " & CompanyID & ""
      End Select
    End If


    ' Every branch fills the same "Label" table, and this is the first table that the grid helpers
    ' read.
    da.Fill(ds, "Label")
    da.Dispose()
    DbSet.CloseDB()
    Return ds
  End Function

End Class
