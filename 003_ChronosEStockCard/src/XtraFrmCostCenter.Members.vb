' What the cost-centre form's pieces read and nobody declared: the cost-centre table's name and
' columns, the writer's results, the names they give the database, company and user, and the
' helpers they call.
Partial Public Class XtraFrmCostCenter

    ''' <summary>The viewer's key for the cost-centre list.</summary>
    Private Const _CostCenter As String = "department"
    Private Const frm_secondary_tbl As String = "CostCenter"

    ' The cost-centre table and its columns.
    Private Const Tbl_COSTCENTER_Name As String = "CostCenter"
    Private Const Tbl_COSTCENTER_Col_CostCenterID As String = "CostCenterID"
    Private Const Tbl_COSTCENTER_Col_CostCenterCode As String = "CostCenterCode"
    Private Const Tbl_COSTCENTER_Col_Department As String = "Department"
    Private Const Tbl_COSTCENTER_Col_CompanyID As String = "sCompanyId"

    ' What clsCostCenter.Save and Update return when nothing is written.
    Private Const RecordSave_FAIL As String = "E,Error during insertion of data.{0}Please check all reserved column(s) have proper datatype and value not exceeding column max length.{0}Enquire your system supplier for more information."
    Private Const RecordUpdate_NULL As String = "I,No Records to Update"

    ''' <summary>The padding the layout gets on its first load.</summary>
    Private MainXtraForm As Integer = 2

    Private ReadOnly Property gn_Connection2DB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property SelectedBranch As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gn_CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The company the details and the user's layout belong to.</summary>
    Private ReadOnly Property ConfigurationUserDBAPPS As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The user working in the form.</summary>
    Private ReadOnly Property CPMControl As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property _UsrDtFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property

    Private ReadOnly Property MyCompanyPath As String
        Get
            Return Application.LocalUserAppDataPath
        End Get
    End Property

    ''' <summary>The check on the code (DuplicateCodeCheck): -1 when it is already used.</summary>
    Private Function isDuplicateCode() As Integer
        Return DuplicateCodeCheck()
    End Function

    ''' <summary>Opens the layout's customization window (the custom fields kept under key).</summary>
    Private Sub LoadCustomizationAddButton(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal button As DevExpress.XtraEditors.SimpleButton, ByVal key As String)
        layout.ShowCustomizationForm()
    End Sub

    Private Sub LayoutControlSaveSetting(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, Me.Name & "." & key, userID, company)
    End Sub

    Private Function LayoutControlLoadSetting(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, Me.Name & "." & key, userID, company)
    End Function

    ''' <summary>Saving is for administrators and for users holding one of the roles.</summary>
    Private Sub SetFormRoleAccess(ByVal form As Form, ByVal roles As ArrayList)
        Dim allowed As Boolean = g_CurrentUser IsNot Nothing AndAlso g_CurrentUser.IsAdministratorGroup(g_CurrentUser.UserID)
        For Each role As Object In roles
            If g_CurrentUser IsNot Nothing AndAlso g_CurrentUser.IsPrivilegesCodeAllowed(role.ToString) Then allowed = True
        Next
        cmdSave.Enabled = allowed
    End Sub

    ''' <summary>Shows a date editor in the program's date format, keeping its value.</summary>
    Private Sub ApplyOnlyDatePickerPopupClick(ByVal value As DateTime, ByVal editor As DevExpress.XtraEditors.DateEdit)
        editor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.DisplayFormat.FormatString = g_DateFormat
        editor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.EditFormat.FormatString = g_DateFormat
        If editor.EditValue IsNot Nothing Then editor.DateTime = value
    End Sub

    ''' <summary>Account numbers take digits only (and control keys such as Backspace).</summary>
    Private Sub CommonNumericKeypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>Only administrators change the layout.</summary>
    Private Function UserPermissionToCustomizeDesign(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

End Class
