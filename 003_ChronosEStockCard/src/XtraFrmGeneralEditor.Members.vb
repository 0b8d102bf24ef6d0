Imports DevExpress.XtraEditors

' What the lookup-list editor's pieces read and nobody declared: which list it edits (taken from
' the list the viewer hands it), its mode under the names the pieces use, and the helpers they
' call.
Partial Public Class XtraFrmGeneralEditor

    ''' <summary>The padding the layout gets on its first load.</summary>
    Private SplitterItem1 As Integer = 2

    ''' <summary>The database the lists are written to.</summary>
    Private ReadOnly Property GConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gCurrUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The editing mode (TableMode: Add, Edit, Copy or Reuse) as the save reads it.</summary>
    Private ReadOnly Property strMode As String
        Get
            If TableMode = "Reuse" Then Return "Edit"
            Return TableMode
        End Get
    End Property

    ''' <summary>
    ''' The business class of the list being edited, told by the table of the list the viewer
    ''' hands over (OriginalDs).
    ''' </summary>
    Private ReadOnly Property gstrIntegClassName As String
        Get
            If OriginalDs Is Nothing OrElse OriginalDs.Tables.Count = 0 Then Return String.Empty
            Select Case OriginalDs.Tables(0).TableName
                Case "tbUOM" : Return "clsUOM"
                Case "ITEM" : Return "clsPacking"
                Case "PaymentTerm" : Return "clsPaymentTerm"
                Case "TSRSRTxnType" : Return "clsSrTxnType"
                Case "ItemCategory" : Return "clsItemCategory"
                Case "ItemGroup" : Return "clsItemGroup"
                Case "ShippingMethod" : Return "clsShippingMethod"
                Case "ShippingTerm" : Return "clsShippingTerm"
                Case Else : Return String.Empty
            End Select
        End Get
    End Property

    ''' <summary>The form whose tag names the custom-field table of the list.</summary>
    Private ReadOnly Property frmCustomFields As Control
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Sets the form's state from what the caller handed over: the entry mode, the row, the list
    ''' kind (iEditor) and its name as setFormControls compares it ("Unit", "Packing", ...), which is
    ''' also the key the layout is kept under.
    ''' </summary>
    Private Sub InitControls()
        Select Case TableMode
            Case "Edit" : strItemAction = "item_modify"
            Case "Copy" : strItemAction = "item_new_auto"
            Case "Reuse" : strItemAction = "item_deleted_reuse"
            Case Else : strItemAction = "item_new"
        End Select
        drFocused = FocusedRow
        Select Case gstrIntegClassName
            Case "clsItemCategory" : iEditor = "ITEM_CATEGORY" : strLookupKind = "ItemCategory"
            Case "clsItemGroup" : iEditor = "ITEM_GROUP" : strLookupKind = "ItemGroup"
            Case "clsPaymentTerm" : iEditor = "PAYMENT_TERM"
            Case "clsShippingMethod" : iEditor = "SHIPPING_METHOD"
            Case "clsShippingTerm" : iEditor = "SHIPPING_TERM"
            Case "clsUOM" : iEditor = "UOM" : strLookupKind = "Unit"
            Case "clsPacking" : iEditor = "PACKING" : strLookupKind = "Packing"
            Case "clsSrTxnType" : iEditor = "SR_TYPE" : strLookupKind = "TxnTask"
        End Select
        If strLookupKind = String.Empty Then strLookupKind = iEditor
        Me.Tag = iEditor
    End Sub

    ''' <summary>Fills the fifteen reserve fields from the row being edited, where it has them.</summary>
    Private Sub LoadReserveColumns()
        If drFocused Is Nothing Then Exit Sub
        Dim editors As BaseEdit() = {reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8,
                                     reserve_col9, reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15}
        Dim columns As DataColumnCollection = drFocused.Table.Columns
        For i As Integer = 1 To 15
            For Each name As String In {"StrReserveCol" & i, "bReserveCol" & i, "dtReserveCol" & i, "ReserveCol" & i}
                If columns.Contains(name) AndAlso Not IsDBNull(drFocused(name)) Then
                    ' the date fields are kept as text in gdtmShortFormat: the date editor takes the date
                    editors(i - 1).EditValue = If(TypeOf editors(i - 1) Is DateEdit, CDate(drFocused(name)), drFocused(name))
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>-1 when the code is already in the list (on another entry than the one edited), else 0.</summary>
    Private Function CheckIfDuplicateCode() As Integer
        If OriginalDs Is Nothing OrElse OriginalDs.Tables.Count = 0 Then Return 0
        Dim table As DataTable = OriginalDs.Tables(0)
        Dim codeColumn As DataColumn = Nothing
        For Each c As DataColumn In table.Columns
            If c.ColumnName.EndsWith("code", StringComparison.OrdinalIgnoreCase) Then codeColumn = c : Exit For
        Next
        If codeColumn Is Nothing Then Return 0
        For Each row As DataRow In table.Rows
            If row.RowState = DataRowState.Deleted OrElse (row Is drFocused AndAlso strMode = "Edit") Then Continue For
            If String.Equals(Convert.ToString(row(codeColumn)).Trim, txtCode.Text.Trim, StringComparison.OrdinalIgnoreCase) Then Return -1
        Next
        Return 0
    End Function

    ''' <summary>The checks before saving: a code and a description, and a code not used yet.</summary>
    Private Function validate_data() As Integer
        If txtCode.Text.Trim = String.Empty Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_CODE_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtCode, DevExpress.Utils.ToolTipLocation.RightBottom)
            txtCode.Focus()
            Return -1
        End If
        If txtDesc.Text.Trim = String.Empty Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DESC_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtDesc, DevExpress.Utils.ToolTipLocation.RightBottom)
            txtDesc.Focus()
            Return -1
        End If
        If (strMode = "Add" OrElse strMode = "Copy") AndAlso CheckIfDuplicateCode() = -1 Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtCode, DevExpress.Utils.ToolTipLocation.RightBottom)
            txtCode.Focus()
            Return -1
        End If
        Return 0
    End Function

    ''' <summary>The viewer showing the list reloads it, so the saved entry shows.</summary>
    Private Sub RefreshDataListView()
        For Each f As Form In Application.OpenForms
            For Each viewer As XtraUserCtrlGeneralViewer In FindViewers(f)
                If viewer.ShownList Is OriginalDs Then viewer.InitScreen()
            Next
        Next
    End Sub

    Private Shared Function FindViewers(ByVal parent As Control) As List(Of XtraUserCtrlGeneralViewer)
        Dim found As New List(Of XtraUserCtrlGeneralViewer)
        For Each c As Control In parent.Controls
            If TypeOf c Is XtraUserCtrlGeneralViewer Then found.Add(CType(c, XtraUserCtrlGeneralViewer))
            found.AddRange(FindViewers(c))
        Next
        Return found
    End Function

    ''' <summary>Localizes the form for the list's editor (its key first in the list).</summary>
    Private NotInheritable Class bcGlobal
        Public Shared Sub SetCtrlLanguage(ByVal form As Form, ByVal keys As ArrayList)
            If keys.Count = 0 Then Exit Sub
            Dim loc As New clsChronosLocalization(form, False)
            loc.Localize()
        End Sub
    End Class

    ''' <summary>Opens the layout's customization window.</summary>
    Private Sub CustomizeColumns(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal button As SimpleButton, ByVal caption As String)
        layout.ShowCustomizationForm()
    End Sub

    Private Sub SaveUILayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Object)
        MasterDataLayout.Save(layout, Me.Name & "." & key, userID, company)
    End Sub

    Private Function RestoreUILayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Object) As Boolean
        Return MasterDataLayout.Load(layout, Me.Name & "." & key, userID, company)
    End Function

    ''' <summary>Shows a date editor in the program's date format, keeping its value.</summary>
    Private Sub ChronosLocalizeDateTimePicker_Position(ByVal value As DateTime, ByVal editor As DateEdit)
        editor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.DisplayFormat.FormatString = g_DateFormat
        editor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.EditFormat.FormatString = g_DateFormat
        If editor.EditValue IsNot Nothing Then editor.DateTime = value
    End Sub

    Private Function IsAdministrator(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function


    ''' <summary>The row being edited (the entry the viewer had focused); Nothing for a new entry.</summary>
    Private ReadOnly Property drCurrent As DataRow
        Get
            Return drFocused
        End Get
    End Property

    ''' <summary>The format the reserve date fields are written in.</summary>
    Private ReadOnly Property gdtmShortFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property

    Private ReadOnly Property gcn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company the user's layout of the editor is kept for.</summary>
    Private ReadOnly Property gDBName As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The program's folder, ending in a separator.</summary>
    Private ReadOnly Property gAppPath As String
        Get
            Return Application.StartupPath & IO.Path.DirectorySeparatorChar
        End Get
    End Property

    ''' <summary>
    ''' The numbering kind of new item categories: "D" gives each new category its own number
    ''' sequence (clsCreateCustomSequece, whose SQL is not in the repository). The program keeps
    ''' the shared numbering.
    ''' </summary>
    Private ReadOnly Property gsNoSequence As String
        Get
            Return String.Empty
        End Get
    End Property
End Class
