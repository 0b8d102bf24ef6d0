' Code behind a DevExpress editor form for one tax scheme record, driven by the shared MyFormState
' and MyRow values. On load, ApplyStateValue sets the caption and header fields for the Add, Edit,
' View or Delete state, then calls LoadBox to fill the detail controls from a lookup keyed by the
' row's code. The saved layout is restored after those steps and saved again when the form closes,
' keyed by MyXmlName and the current user. When the code box loses focus, its validation checks
' the typed code with CodeExists and shows a duplicate-code hint.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

Partial Public Class XtraFrmTaxScheme
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Layout key and form kind; LoadBox and ApplyStateValue act on MyRow only when it equals
    ''' "XmlTaxScheme".
    ''' </summary>
    Private MyXmlName As String
    ''' <summary>
    ''' Detail lookup result; LoadBox reads only the first row of its first table.
    ''' </summary>
    Private MyDsTax As DataSet

    ''' <summary>
    ''' Each reserve_colN column of the detail row acts as a switch: a non-empty value there lets
    ''' the matching control be filled from the named data column, and an empty one leaves that
    ''' control at its designer default.
    ''' </summary>
    Private Sub LoadBox()
        If MyRow IsNot Nothing Then
            If MyXmlName = "XmlTaxScheme" Then
                MyDsTax = Common.LookupTaxSchemeDetail(ServerTime, gCon, MyRow("Code").ToString)
            End If

            If MyDsTax.Tables(0).Rows.Count > 0 Then
                Dim r As DataRow
                r = MyDsTax.Tables(0).Rows(0)

                If r("reserve_col1").ToString <> String.Empty Then
                    Me.reserve_col1.Text = r("Tax Rate").ToString
                End If

                If r("reserve_col2").ToString <> String.Empty Then
                    Me.reserve_col2.Text = r("Input Tax").ToString
                End If

                If r("reserve_col3").ToString <> String.Empty Then
                    Me.reserve_col3.Text = r("Input Tax Cap.").ToString
                End If

                If r("reserve_col4").ToString <> String.Empty Then
                    Me.reserve_col4.Text = r("Output Tax").ToString
                End If

                If r("reserve_col5").ToString <> String.Empty Then
                    Me.reserve_col5.Text = r("Output Tax Cap.").ToString
                End If

                If r("reserve_col6").ToString <> String.Empty Then
                    Me.reserve_col6.Text = r("Purchase Tax Acct").ToString
                End If

                If r("reserve_col7").ToString <> String.Empty Then
                    Me.reserve_col7.Text = r("Sales Tax Acct").ToString
                End If

                If r("reserve_col8").ToString <> String.Empty Then
                    Me.reserve_col8.Text = r("Input Tax Acct").ToString
                End If

                If r("reserve_col9").ToString <> String.Empty Then
                    ' CBool on the string accepts "True"/"False" or a numeric string such as "1"
                    ' (True) or "0" (False); any other text throws.
                    If CBool(r("Tax Payable").ToString) Then
                        Me.reserve_col9.Checked = True
                    Else
                        Me.reserve_col9.Checked = False
                    End If
                End If

                If r("reserve_col10").ToString <> String.Empty Then
                    If CBool(r("Tax Perception").ToString) Then
                        Me.reserve_col10.Checked = True
                    Else
                        Me.reserve_col10.Checked = False
                    End If
                End If

                If r("reserve_col11").ToString <> String.Empty Then
                    ' IsDate guards CDate, so a non-date value leaves the date editor unchanged
                    ' rather than throwing.
                    If IsDate(r("Tax Option Date")) Then
                        Me.reserve_col11.DateTime = CDate(r("Tax Option Date"))
                    End If
                End If

                If r("reserve_col12").ToString <> String.Empty Then
                    If IsDate(r("Tax Perc Option Date")) Then
                        Me.reserve_col12.DateTime = CDate(r("Tax Perc Option Date"))
                    End If
                End If

                If r("reserve_col13").ToString <> String.Empty Then
                    ' Display order and the inactive value both go into numeric editors through
                    ' CDec, so the stored text must parse as a number, e.g. "3" gives 3D.
                    Me.reserve_col13.Value = CDec(r("Disp Order").ToString)
                End If

                If r("reserve_col14").ToString <> String.Empty Then
                    Me.reserve_col14.Value = CDec(r("Inactive").ToString)
                End If

                If r("reserve_col15").ToString <> String.Empty Then
                    Me.reserve_col15.Text = r("Note").ToString
                End If

                r = Nothing

            End If
        End If
    End Sub
    ''' <summary>
    ''' Collects the form's resource captions and passes them to ResizeText; the list is cleared and
    ''' released afterwards.
    ''' </summary>
    Private Sub InitLanguage()
        Dim arr As ArrayList = New ArrayList
        '======================================================= MENU TAX SCHEME =====================================================
        arr.Clear()

        arr.Add(My.Resources.msg_Tax)

        ResizeText(Me, arr)

        arr.Clear()
        arr = Nothing
    End Sub

    ''' <summary>
    ''' Add leaves the fields empty; Edit, View and Delete copy code, description and reference from
    ''' MyRow and then load the detail controls through LoadBox.
    ''' </summary>
    Private Sub ApplyStateValue()
        If MyFormState = "Add" Then
            Me.Text = "New Tax Scheme Editor"

        ElseIf MyFormState = "Edit" Then
            Me.Text = "Edit Tax Scheme"

            If MyRow IsNot Nothing Then
                If MyXmlName = "XmlTaxScheme" Then
                    Me.txtCode.Text = MyRow("Code").ToString
                    Me.txtDesc.Text = MyRow("Description").ToString
                    Me.txtValue.Text = MyRow("Reference").ToString
                End If
            End If

            ' In Edit an existing code is locked so the record key cannot be changed; a blank code
            ' stays editable.
            If Me.txtCode.Text.Trim <> String.Empty Then
                Me.txtCode.Enabled = False
            End If
            LoadBox()


        ElseIf MyFormState = "View" Then
            Me.Text = "View Tax Scheme"

            If MyRow IsNot Nothing Then
                If MyXmlName = "XmlTaxScheme" Then
                    Me.txtCode.Text = MyRow("Code").ToString
                    Me.txtDesc.Text = MyRow("Description").ToString
                    Me.txtValue.Text = MyRow("Reference").ToString
                End If
            End If

            If Me.txtCode.Text.Trim <> String.Empty Then
                Me.txtCode.Enabled = True
            End If
            LoadBox()

        ElseIf MyFormState = "Delete" Then
            Me.Text = "Delete Tax Scheme"

            ' Unlike Edit and View, this branch copies the header fields without checking
            ' MyXmlName.
            If MyRow IsNot Nothing Then
                Me.txtCode.Text = MyRow("Code").ToString
                Me.txtDesc.Text = MyRow("Description").ToString
                Me.txtValue.Text = MyRow("Reference").ToString
            End If

            If Me.txtCode.Text.Trim <> String.Empty Then
                Me.txtCode.Enabled = False
            End If
            LoadBox()

        End If

        ' Runs after the state branch, so for tax schemes this caption replaces the state caption
        ' set above, and the layout items and group get the business name as prefix or text.
        If MyXmlName = "XmlTaxScheme" Then
            Me.Text = gv_BusinessName & " - Tax Scheme Editor"
            CType(Me.lblCode, DevExpress.XtraLayout.LayoutControlItem).Name = gv_BusinessName & "lblCode"
            CType(Me.lbldesc, DevExpress.XtraLayout.LayoutControlItem).Name = gv_BusinessName & "lbldesc"
            CType(Me.grpBox, DevExpress.XtraLayout.LayoutControlGroup).Text = gv_BusinessName & " Tax Scheme"
            CType(Me.lycValue, DevExpress.XtraLayout.LayoutControlItem).Text = gv_BusinessName
        End If
    End Sub
    ''' <summary>
    ''' Hides any open duplicate-code hint before the form goes, then stores the current layout
    ''' under the same key that Load restores from.
    ''' </summary>
    Private Sub frmTax_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.ToolTipGeneral.HideHint()
        SavingLayout(Me.LayoutControlTaxScheme, MyXmlName, gCurrUser.UserID, gCon)
    End Sub
    ''' <summary>
    ''' Order matters: captions and field values are set before the saved layout is loaded, and the
    ''' dates are formatted only after LoadBox may have filled them.
    ''' </summary>
    Private Sub XtraFrmTax_Load(sender As Object, e As EventArgs) Handles Me.Load
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        InitLanguage()
        ApplyStateValue()
        LoadingLayout(Me.LayoutControlTaxScheme, MyXmlName, gCurrUser.UserID, gCon)

        FormatDate(reserve_col11.DateTime, reserve_col11)
        FormatDate(reserve_col12.DateTime, reserve_col12)

        ' Enter-style navigation out of the reference box is handed to MoveFocusToNextLine.
        AddHandler txtValue.KeyPress, AddressOf MoveFocusToNextLine
        ' The layout customization button is enabled only for users who pass VerifyUserRight.
        If VerifyUserRight(gCurrUser) Then
            Me.sbCustomization.Enabled = True
        Else
            Me.sbCustomization.Enabled = False
        End If
        With Me.LayoutControlTaxScheme.OptionsCustomizationForm
            .DefaultRestoreDirectory = gv_WorkingDirectoryDB & "EStockCard/LayoutXML"
            .DefaultSaveDirectory = gv_WorkingDirectoryDB & "EStockCard/LayoutXML"
            .ShowPropertyGrid = True
        End With

        ' The padding upgrade is applied once; setting the flag afterwards makes later loads skip
        ' it.
        If My.Settings.UpgGeneralEditorPad = False Then
            clsUpgradePadding.UpgradePad(Me.LayoutControlTaxScheme, GeneralEditorPad)
            My.Settings.UpgGeneralEditorPad = True
        End If
    End Sub
    ''' <summary>
    ''' Gives keyboard focus to the layout control each time the form becomes active.
    ''' </summary>
    Private Sub XtraFrmTax_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.LayoutControlTaxScheme.Focus()
    End Sub

    Private Sub txtCode_Validated(sender As Object, e As System.EventArgs) Handles txtCode.Validated
        ' Add always checks for a duplicate code, while Edit checks only when the code box is not
        ' blank.
        If (Me.MyFormState = "Add") Or (Me.MyFormState = "Edit" And Me.txtCode.Text.Trim <> String.Empty) Then
            If CodeExists() = True Then
                Me.ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, Me.txtCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                Me.txtCode.Focus()
                Exit Sub
            End If
        Else
            ' In View, and in Delete when a code is present, the check runs only if the typed code
            ' differs from the row's stored code, so an unchanged code such as "VAT10" matching
            ' its own record is not reported as a duplicate.
            If (Me.MyFormState = "View") Or (Me.MyFormState = "Delete" And Me.txtCode.Text.Trim <> String.Empty) Then
                If Not MyRow Is Nothing Then
                    If Me.txtCode.Text.Trim <> MyRow("Code").ToString Then
                        If CodeExists() = True Then
                            ' On a duplicate, the hint appears beside the code box and focus
                            ' returns to it so the user can correct the value.
                            Me.ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, Me.txtCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                            Me.txtCode.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Class
