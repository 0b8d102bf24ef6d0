' Loads a cost-center record into an editor form and sets the form up for the requested action. On
' Load, role access is applied, and setMode sets the title. For consult, edit and delete, setMode
' copies the code and name from the selected row and calls displayDataHeader, which fills the cost
' and reserve fields from the detail dataset. Layout settings are restored on load and saved on
' closing, keyed by mode and the current user. The mode, formAction and data fields are read
' during Load, so they must hold their values before the form loads.
Partial Public Class XtraFrmCostCenter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both fields are compared with "ADD" or "EDIT" elsewhere in this class. Only mode "EDIT"
    ''' makes displayDataHeader query the detail, and mode also keys the saved layout.
    ''' </summary>
    Private mode As String
    Private formAction As String
    Private data As DataRow
    ''' <summary>
    ''' Filled by displayDataHeader only when mode is "EDIT". Otherwise the dataset it already holds
    ''' is used.
    ''' </summary>
    Private data_detail As DataSet

    Private Sub displayDataHeader()
        If Not data Is Nothing Then
            If mode = "EDIT" Then
                ' Fetches the detail for the selected branch, looked up by the Code of the
                ' selected row.
                data_detail = Common.LookupCostCenterDetail(SelectedBranch, _
                                                            ConfigurationUserDBAPPS, _
                                                            data.Item("Code").ToString)
            End If

            ' Only the first detail row is read. An empty table leaves every detail control as it
            ' was.
            If data_detail.Tables(0).Rows.Count > 0 Then
                Dim d_row As DataRow = data_detail.Tables(0).Rows(0)

                ' Each column is copied only when its text is non-empty, so a DBNull or blank
                ' value keeps the control's current content.
                If Not d_row.Item("CostIN").ToString = String.Empty Then txtCostIN.Text = d_row.Item("CostIN").ToString
                If Not d_row.Item("CostOUT").ToString = String.Empty Then txtCostOUT.Text = d_row.Item("CostOUT").ToString

                If Not d_row.Item("reserve_col1").ToString = String.Empty Then reserve_col1.Text = d_row.Item("reserve_col1").ToString
                If Not d_row.Item("reserve_col2").ToString = String.Empty Then reserve_col2.Text = d_row.Item("reserve_col2").ToString
                If Not d_row.Item("reserve_col3").ToString = String.Empty Then reserve_col3.Text = d_row.Item("reserve_col3").ToString
                If Not d_row.Item("reserve_col4").ToString = String.Empty Then reserve_col4.Text = d_row.Item("reserve_col4").ToString
                If Not d_row.Item("reserve_col5").ToString = String.Empty Then reserve_col5.Text = d_row.Item("reserve_col5").ToString
                If Not d_row.Item("reserve_col6").ToString = String.Empty Then reserve_col6.Text = d_row.Item("reserve_col6").ToString
                If Not d_row.Item("reserve_col7").ToString = String.Empty Then reserve_col7.Text = d_row.Item("reserve_col7").ToString
                If Not d_row.Item("reserve_col8").ToString = String.Empty Then reserve_col8.Text = d_row.Item("reserve_col8").ToString

                If Not d_row.Item("reserve_col9").ToString = String.Empty Then
                    ' Unlike the date columns, this text is not checked first. CBool throws on
                    ' text it cannot convert to Boolean.
                    If CBool(d_row.Item("reserve_col9").ToString) Then
                        reserve_col9.Checked = True
                    Else
                        reserve_col9.Checked = False
                    End If
                End If

                If Not d_row.Item("reserve_col10").ToString = String.Empty Then
                    If CBool(d_row.Item("reserve_col10").ToString) Then
                        reserve_col10.Checked = True
                    Else
                        reserve_col10.Checked = False
                    End If
                End If

                If Not d_row.Item("reserve_col11").ToString = String.Empty Then
                    ' IsDate guards the conversion, so unparsable date text leaves the picker
                    ' unchanged instead of throwing.
                    If IsDate(d_row.Item("reserve_col11").ToString) Then
                        reserve_col11.DateTime = CDate(d_row.Item("reserve_col11").ToString)
                    End If
                End If

                If Not d_row.Item("reserve_col12").ToString = String.Empty Then
                    If IsDate(d_row.Item("reserve_col12").ToString) Then
                        reserve_col12.DateTime = CDate(d_row.Item("reserve_col12").ToString)
                    End If
                End If

                ' CDec converts the text without a prior check. For example, "12.5" sets the value
                ' to 12.5.
                If Not d_row.Item("reserve_col13").ToString = String.Empty Then reserve_col13.Value = CDec(d_row.Item("reserve_col13").ToString)
                If Not d_row.Item("reserve_col14").ToString = String.Empty Then reserve_col14.Value = CDec(d_row.Item("reserve_col14").ToString)
                If Not d_row.Item("reserve_col15").ToString = String.Empty Then reserve_col15.Text = d_row.Item("reserve_col15").ToString

                d_row = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' formAction picks the title and whether the code box can be edited. Consult and delete lock a
    ''' filled code box, while edit keeps it enabled.
    ''' </summary>
    Private Sub setMode()
        If formAction = "ADD" Then
            Me.Text = "Add Cost Center"
        ElseIf formAction = "CONSULT" Then
            Me.Text = "Consult Cost Center"
            If Not data Is Nothing AndAlso mode = "EDIT" Then
                txtCode.Text = data.Item("Code").ToString
                txtDesc.Text = data.Item("Name").ToString
            End If
            If txtCode.Text.Trim <> String.Empty Then txtCode.Enabled = False
            displayDataHeader()
        ElseIf formAction = "EDIT" Then
            Me.Text = "Edit Cost Center"
            If Not data Is Nothing AndAlso mode = "EDIT" Then
                txtCode.Text = data.Item("Code").ToString
                txtDesc.Text = data.Item("Name").ToString
            End If
            If txtCode.Text.Trim <> String.Empty Then txtCode.Enabled = True
            displayDataHeader()
        ElseIf formAction = "DELETE" Then
            Me.Text = "Delete Cost Center"
            ' Unlike consult and edit, delete copies the code and name whenever a row exists,
            ' whatever the mode.
            If Not data Is Nothing Then
                txtCode.Text = data.Item("Code").ToString
                txtDesc.Text = data.Item("Name").ToString
            End If
            If txtCode.Text.Trim <> String.Empty Then txtCode.Enabled = False
            displayDataHeader()
        End If
        ' Runs after the formAction branch, so mode "ADD" sets the title to "Add Cost Center"
        ' whatever formAction chose.
        If mode = "ADD" Then
            Me.Text = "Add Cost Center"
            lblCode.Name = "lblCode"
            lbldesc.Name = "lbldesc"
            grpBox.Text = "Cost Center:"
            lycCostIN.Name = "lycCostIN"
            lycCostOUT.Name = "lycCostOUT"
        End If
    End Sub
#Region "form"
    ''' <summary>
    ''' Hides any duplicate-code hint still showing, then stores the layout under the same mode and
    ''' user key that formLoad reads.
    ''' </summary>
    Private Sub frmClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolTipGeneral.HideHint()
        LayoutControlSaveSetting(LayoutControlCostCenter, mode, CPMControl.UserID, ConfigurationUserDBAPPS)
    End Sub
    ''' <summary>
    ''' Builds a one-entry role list and passes it to SetFormRoleAccess, then empties and releases
    ''' the list.
    ''' </summary>
    Private Sub formGrantAccess()
        Dim p_roles As New ArrayList
        p_roles.Clear()
        p_roles.Add("asd")
        SetFormRoleAccess(Me, p_roles)
        p_roles.Clear()
        p_roles = Nothing
    End Sub
    Private Sub formLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        formGrantAccess()
        ' setMode runs before the layout is loaded, and that layout is keyed by the mode value.
        setMode()
        LayoutControlLoadSetting(LayoutControlCostCenter, mode, CPMControl.UserID, ConfigurationUserDBAPPS)
        ApplyOnlyDatePickerPopupClick(Me.reserve_col11.DateTime, Me.reserve_col11)
        ApplyOnlyDatePickerPopupClick(Me.reserve_col12.DateTime, Me.reserve_col12)

        ' Both cost boxes share the numeric keypress filter. It is attached here at runtime rather
        ' than through Handles.
        AddHandler txtCostIN.KeyPress, AddressOf CommonNumericKeypress
        AddHandler txtCostOUT.KeyPress, AddressOf CommonNumericKeypress

        ' The customization button is enabled only for users allowed to customize the design.
        If UserPermissionToCustomizeDesign(CPMControl) Then
            Me.sbCustomization.Enabled = True
        Else
            Me.sbCustomization.Enabled = False
        End If
        LayoutControlCostCenter.OptionsCustomizationForm.DefaultRestoreDirectory = MyCompanyPath & "\ManagerReport"
        LayoutControlCostCenter.OptionsCustomizationForm.DefaultSaveDirectory = MyCompanyPath & "\ManagerReport"
        LayoutControlCostCenter.OptionsCustomizationForm.ShowPropertyGrid = True
        ' The padding upgrade runs only while the setting flag is false. Setting the flag
        ' afterwards makes later loads skip the upgrade.
        If Not My.Settings.UpgGeneralEditorPad Then
            clsUpgradePadding.UpgradePad(LayoutControlCostCenter, MainXtraForm)
            My.Settings.UpgGeneralEditorPad = True
        End If
    End Sub
    Private Sub formShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.LayoutControlCostCenter.Focus()
    End Sub
    ''' <summary>
    ''' A result of -1 from isDuplicateCode is treated as a duplicate: a hint is shown and focus
    ''' goes back to the code box.
    ''' </summary>
    Private Sub txtCodeValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.Validated
        ' ADD always checks. EDIT checks here only when the trimmed code is non-empty.
        If (formAction = "ADD" Or (formAction = "EDIT" And txtCode.Text.Trim <> String.Empty)) Then
            If isDuplicateCode() = -1 Then
                ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, Me.txtCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                txtCode.Focus()
                Exit Sub
            End If
        Else
            ' EDIT reaches this branch only with an empty code, and DELETE only with a non-empty
            ' one. For example, an EDIT row with code "A01" and a blank box differs from "A01", so
            ' the check runs.
            If (formAction = "EDIT" Or (formAction = "DELETE" And txtCode.Text.Trim <> String.Empty)) Then
                If Not data Is Nothing Then
                    ' Keeping the row's own code unchanged skips the duplicate check.
                    If Not data.Item("Code").ToString = txtCode.Text.Trim Then
                        If isDuplicateCode() = -1 Then
                            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, Me.txtCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                            txtCode.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
    End Sub

#End Region
End Class
