' What the additional-field setup dialog reads and nobody declared: the IN/OUT mode, the data
' sets its routines work on (joined to the public TableName, dsSelectedField and
' LayoutControlChangesList the callers set), where the user's layouts are kept, and the checks its
' grid handlers call.
Partial Public Class XtraFrmStorageAddInfoSetupScreen

    ''' <summary>The mode values of mAddInfo_FLAG.</summary>
    Private Const STK_ADDITIONAL_IN_FLAG As String = "IN"
    Private Const STK_ADDITIONAL_OUT_FLAG As String = "OUT"

    ''' <summary>
    ''' The table of a field list the grids bind: the first one, the only table
    ''' Common.LookupINField (CustomizeInTable) and LookupOUTField (CustomizeOutTable) fill.
    ''' </summary>
    Private Const IN_TABLE As Integer = 0
    Private Const OUT_TABLE As Integer = 0

    ''' <summary>The padding the layout gets on its first load.</summary>
    Private LCIList As Integer = 2

    ''' <summary>The key the dialog's window layout is kept under.</summary>
    Private NotInheritable Class clsGBSTable
        Public Const frmStorageAddInfoSetupScreen As String = "frmStorageAddInfoSetupScreen"
    End Class

    ''' <summary>The signed-in user, the database and the folder of kept layouts.</summary>
    Private NotInheritable Class SetupScreenSession
        Public ReadOnly Property CurrentUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property sSQLConnectionString As String
            Get
                Return g_DbConnection.DBConnectionString
            End Get
        End Property

        ''' <summary>The folder the layout customization form opens and saves in, ending in a separator.</summary>
        Public ReadOnly Property LayoutDatabase As String
            Get
                Return Application.LocalUserAppDataPath & IO.Path.DirectorySeparatorChar
            End Get
        End Property
    End Class

    Private ReadOnly dbSettings As New SetupScreenSession

    ''' <summary>The user's layouts of the dialog and of each of its two grids, per user and company.</summary>
    Private NotInheritable Class clsUserLayoutManagment
        Public Shared Sub SaveLayoutToDatabase(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As Object, ByVal connection As String)
            MasterDataLayout.Save(layout, key, userID, g_CompanyID)
        End Sub

        Public Shared Function ApplyLayoutFromDatabase(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As Object, ByVal connection As String) As Boolean
            Return MasterDataLayout.Load(layout, key, userID, g_CompanyID)
        End Function

        Public Shared Sub SaveLayoutGridToDatabase(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As Object, ByVal connection As String)
            MasterDataLayout.SaveGrid(view, key & "." & view.Name, userID, g_CompanyID)
        End Sub

        Public Shared Function ApplyLayoutGridFromDatabase(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As Object, ByVal connection As String) As Boolean
            Return MasterDataLayout.LoadGrid(view, key & "." & view.Name, userID, g_CompanyID)
        End Function
    End Class

    ''' <summary>Text made safe between single quotes.</summary>
    Private NotInheritable Class clsGeneral
        Public Shared Function ConvertDBSafeString(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class

    Private ReadOnly Property gClsDBUtil As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company the saved field layout belongs to.</summary>
    Private ReadOnly Property gintCurrentLink As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>
    ''' Joins the dialog's routines to what the caller passed, before the Load handlers run: the
    ''' mode from the list (OUT for tblOUT, ezCountOUT or LookupOUTField's table, IN otherwise),
    ''' the chosen fields (dsSelectedField), the available fields (the mode's Lookup*Field), the
    ''' caller's change list, then binds both grids.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        If dsSelectedField Is Nothing Then dsSelectedField = New DataSet
        If LayoutControlChangesList Is Nothing Then LayoutControlChangesList = New Hashtable
        Dim isOut As Boolean = (TableName IsNot Nothing AndAlso TableName.ToUpperInvariant.Contains("OUT")) _
            OrElse (dsSelectedField.Tables.Count > 0 AndAlso String.Equals(dsSelectedField.Tables(0).TableName, "CustomizeOutTable", StringComparison.OrdinalIgnoreCase))
        mAddInfo_FLAG = If(isOut, STK_ADDITIONAL_OUT_FLAG, STK_ADDITIONAL_IN_FLAG)
        mobjLayoutChange = LayoutControlChangesList
        mdstSelected = dsSelectedField
        DsShowGridSELECTED = dsSelectedField
        LoadDataOnGrid_AtInit()
        If DsShowGridALl Is Nothing Then DsShowGridALl = New DataSet
        ' Fields already chosen are not offered again.
        RemoveChosenFromAvailable()
        mdstAvailable = DsShowGridALl
        LoadSQLInDatagrid()
        MyBase.OnLoad(e)
    End Sub

    Private Sub RemoveChosenFromAvailable()
        If DsShowGridALl.Tables.Count = 0 OrElse DsShowGridSELECTED.Tables.Count = 0 Then Return
        Dim available As DataTable = DsShowGridALl.Tables(0)
        Dim key As String = FirstColumn(available, "ROWID", "FieldName", "strFieldName", "PARAMETER", "Code")
        If key Is Nothing OrElse Not DsShowGridSELECTED.Tables(0).Columns.Contains(key) Then Return
        For Each chosen As DataRow In DsShowGridSELECTED.Tables(0).Rows
            If chosen.RowState = DataRowState.Deleted Then Continue For
            For Each row As DataRow In available.Select(key & " = " & QuotedStr(chosen(key)))
                available.Rows.Remove(row)
            Next
        Next
        available.AcceptChanges()
    End Sub

    ''' <summary>The first of the names that is a column of the table, or Nothing.</summary>
    Private Shared Function FirstColumn(ByVal table As DataTable, ByVal ParamArray names() As String) As String
        If table Is Nothing Then Return Nothing
        For Each name As String In names
            If table.Columns.Contains(name) Then Return name
        Next
        Return Nothing
    End Function

    ''' <summary>The grid's columns, built from its bound list when it has none yet.</summary>
    Private Sub SetupGridColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal flag As String, ByVal userID As Object, ByVal language As String)
        If view.Columns.Count = 0 Then view.PopulateColumns()
    End Sub

    ''' <summary>Shows a field list: editable cells, no grouping, columns fitted to their text.</summary>
    Private Sub Display_STKADDINFO_FUNC_WAT(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        view.OptionsBehavior.Editable = True
        view.OptionsView.ShowGroupPanel = False
        view.BestFitColumns()
    End Sub

    ''' <summary>The texts of the dialog.</summary>
    Private Sub LabelUI()
        GridViewAvailableField.OptionsView.ShowGroupPanel = False
        GridViewSelectedField.OptionsView.ShowGroupPanel = False
    End Sub

    ''' <summary>The move buttons work only when both lists are there.</summary>
    Private Sub CommandUI()
        Dim ready As Boolean = mdstAvailable IsNot Nothing AndAlso mdstAvailable.Tables.Count > 0 _
            AndAlso mdstSelected IsNot Nothing AndAlso mdstSelected.Tables.Count > 0
        cmdAddField.Enabled = ready
        cmdRemoveField.Enabled = ready
        cmdUp.Enabled = ready
        cmdDown.Enabled = ready
        cmdAccept.Enabled = mdstSelected IsNot Nothing
    End Sub

    ''' <summary>Rows of a list (deleted ones left out) whose column holds the text, case and outer blanks ignored.</summary>
    Private Shared Function CountValue(ByVal ds As DataSet, ByVal value As String, ByVal ParamArray columns() As String) As Integer
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return 0
        Dim column As String = FirstColumn(ds.Tables(0), columns)
        If column Is Nothing Then Return 0
        Dim count As Integer
        For Each row As DataRow In ds.Tables(0).Rows
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
            If String.Equals(Convert.ToString(row(column)).Trim, value.Trim, StringComparison.OrdinalIgnoreCase) Then count += 1
        Next
        Return count
    End Function

    ''' <summary>
    ''' True when a field's label is on more than one row of the two lists together: the row being
    ''' moved carries it once, so a second row with it is a clash. With pExtra True the row itself
    ''' is taken as not yet in the lists (one other row is enough).
    ''' </summary>
    Private Function CheckRecordLabelCoExistInData(ByVal label As String, ByVal pExtra As Boolean) As Boolean
        If String.IsNullOrEmpty(label) OrElse label.Trim.Length = 0 Then Return False
        Dim count As Integer = CountValue(mdstSelected, label, "strLabelName", "Name") + CountValue(mdstAvailable, label, "strLabelName", "Name")
        If pExtra Then count += 1
        Return count > 1
    End Function

    ''' <summary>
    ''' True when the display name is already another field's, in either list. pEdited True: the
    ''' row just edited holds it already, so more than one row must hold it.
    ''' </summary>
    Private Function chkExist(ByVal displayName As String, ByVal pEdited As Boolean) As Boolean
        If String.IsNullOrEmpty(displayName) OrElse displayName.Trim.Length = 0 Then Return False
        Dim count As Integer = CountValue(mdstSelected, displayName, "strDisplayDesc") + CountValue(mdstAvailable, displayName, "strDisplayDesc")
        Return count > If(pEdited, 1, 0)
    End Function

    ''' <summary>
    ''' Puts an edited cell into the chosen fields' table: the grid's row when it is that table's,
    ''' otherwise the table's row with the same ROWID. Saving then writes it.
    ''' </summary>
    Private Sub UpdateSTKADDINFOData(ByVal column As String, ByVal row As DataRow)
        If row Is Nothing OrElse DsShowGridSELECTED Is Nothing OrElse DsShowGridSELECTED.Tables.Count = 0 Then Return
        Dim table As DataTable = DsShowGridSELECTED.Tables(0)
        mbChanged = True
        If row.Table Is table OrElse Not table.Columns.Contains(column) OrElse Not table.Columns.Contains("ROWID") Then Return
        For Each target As DataRow In table.Select("ROWID = " & QuotedStr(row("ROWID")))
            target(column) = row(column)
        Next
    End Sub

End Class
