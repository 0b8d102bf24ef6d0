Imports System.Collections.Generic

' What the tax scheme form's pieces read and nobody declared: the names they give the database,
' company and user, the layout's keys and the helpers they call.
Partial Public Class XtraFrmTaxScheme

    Private Const DATEFORMAT_TYPE As String = "yyyy-MM-dd"
    ''' <summary>The padding the layout gets on its first load.</summary>
    Private GeneralEditorPad As Integer = 2

    ''' <summary>
    ''' What the list hands over, under the names the save (strMode, strFromForm, TaxSchemeRow,
    ''' dsData) and the load (MyFormState, MyRow) read.
    ''' </summary>
    Private ReadOnly Property strMode As String
        Get
            Return TableMode
        End Get
    End Property

    Private ReadOnly Property MyFormState As String
        Get
            Return TableMode
        End Get
    End Property

    Private ReadOnly Property strFromForm As String
        Get
            Return TableName
        End Get
    End Property

    Private ReadOnly Property TaxSchemeRow As DataRow
        Get
            Return FocusedRow
        End Get
    End Property

    Private ReadOnly Property MyRow As DataRow
        Get
            Return FocusedRow
        End Get
    End Property

    Private ReadOnly Property dsData As DataSet
        Get
            Return OriginalDs
        End Get
    End Property

    Private ReadOnly Property LE As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The database the detail is read from.</summary>
    Private ReadOnly Property ServerTime As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company the schemes and the user's layout belong to.</summary>
    Private ReadOnly Property gCon As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gCurrUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>Whether the entered code is already used (CheckDuplicateCode).</summary>
    Private Function CodeExists() As Boolean
        Return CheckDuplicateCode() = -1
    End Function

    ''' <summary>The customization button opens the layout's customization window.</summary>
    Private Sub CreateButtonCustomization(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal button As DevExpress.XtraEditors.SimpleButton, ByVal key As String)
        layout.ShowCustomizationForm()
    End Sub

    ''' <summary>Puts the texts of the list on the form's caption, one after the other.</summary>
    Private Sub ResizeText(ByVal form As Form, ByVal texts As ArrayList)
        Dim parts As New List(Of String)
        For Each t As Object In texts
            parts.Add(Convert.ToString(t))
        Next
        If parts.Count > 0 Then form.Text = String.Join(" ", parts)
    End Sub

    Private Sub SavingLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, Me.Name & "." & key, userID, company)
    End Sub

    Private Function LoadingLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, Me.Name & "." & key, userID, company)
    End Function

    ''' <summary>Enter in the rate moves on to the next field.</summary>
    Private Sub MoveFocusToNextLine(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>Only administrators change the layout.</summary>
    Private Function VerifyUserRight(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function


    ''' <summary>The business (company) name the editor's title and captions carry.</summary>
    Private ReadOnly Property gv_BusinessName As String
        Get
            Return g_CompanyName
        End Get
    End Property

    ''' <summary>The user's data folder, ending in a separator.</summary>
    Private ReadOnly Property gv_WorkingDirectoryDB As String
        Get
            Return Application.LocalUserAppDataPath & IO.Path.DirectorySeparatorChar
        End Get
    End Property

    ''' <summary>Shows a reserve date in the program's date format, keeping its value.</summary>
    Private Sub FormatDate(ByVal value As DateTime, ByVal editor As DevExpress.XtraEditors.DateEdit)
        editor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.DisplayFormat.FormatString = g_DateFormat
        editor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.EditFormat.FormatString = g_DateFormat
        If editor.EditValue IsNot Nothing Then editor.DateTime = value
    End Sub
End Class
