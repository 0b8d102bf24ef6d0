' Handlers for the supplier form's field checks and its ship-to defaults. The code box rechecks
' for a duplicate supplier code when it loses focus. The group lookup can add a typed-in group to
' its local list. The item grid blocks negative discounts. A button opens the supplier-items
' report in a modal window, and a checkbox copies the company profile into the shipping fields.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Chronos.EStockCard.Common

Partial Public Class XtraFrmSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The editing mode (Mode, the list's TableMode) as the code box's duplicate check reads it.</summary>
    Private ReadOnly Property formMode As String
        Get
            Return Mode
        End Get
    End Property
    ''' <summary>
    ''' Holds the supplier row being edited. In Edit mode the code is rechecked only when the
    ''' trimmed text differs from this row's supplier code, so keeping the same code raises no
    ''' warning. When it is Nothing, no check runs.
    ''' </summary>
    Private drSupplierBind As DataRow

    Private Sub txtSuppCode_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtSuppCode.Validated
        ' Because AndAlso binds tighter than Or, this reads as Add Or (Insert AndAlso text not
        ' blank). Or evaluates both comparisons.
        If formMode = EnumDescription.GetEnumDescription(EnumFormMode.Add) Or formMode = EnumDescription.GetEnumDescription(EnumFormMode.Insert) AndAlso txtSuppCode.Text.Trim <> String.Empty Then
            If IsSupplierCodeDuplicate(parentTB.ConnString, txtSuppCode.Text, parentTB.CompCode) Then
                ' The hint only warns and moves focus back to the box. It does not cancel
                ' validation or clear the text.
                Me.ToolTipSupplier.ShowHint(My.Resources.Msg_SET_SUPPLIER_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtSuppCode, ToolTipLocation.RightBottom)
                txtSuppCode.Focus()
            End If
        ElseIf formMode = EnumDescription.GetEnumDescription(EnumFormMode.Edit) Or formMode = EnumDescription.GetEnumDescription(EnumFormMode.Edit) AndAlso txtSuppCode.Text.Trim <> String.Empty Then
            If (Me.drSupplierBind IsNot Nothing AndAlso txtSuppCode.Text.Trim.Equals(Me.drSupplierBind.Item(TABLE.SUPPLIER.C_SUPP_CODE).ToString.Trim) = False) Then
                If IsSupplierCodeDuplicate(parentTB.ConnString, txtSuppCode.Text, parentTB.CompCode) Then
                    Me.ToolTipSupplier.ShowHint(My.Resources.Msg_SET_SUPPLIER_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtSuppCode, ToolTipLocation.RightBottom)
                    txtSuppCode.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires when the user types a group that is not in the lookup's list.
    ''' </summary>
    Private Sub LookUpSuppGroup_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs) Handles LookUpSuppGroup.ProcessNewValue
        If e.DisplayValue.ToString.Trim = String.Empty Then
            ' Blank input is marked handled and nothing is added to the list.
            e.Handled = True
            Exit Sub
        Else
            If e.DisplayValue.ToString.Trim <> String.Empty Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ADD_LIST_START & e.DisplayValue.ToString & My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Dim nr As DataRow = Me.objSuppGroupList.Tables(0).NewRow
                    nr.Item(CONST_TABLE_HDR.C_DESCRIPTION) = e.DisplayValue
                    Me.objSuppGroupList.Tables(0).Rows.Add(nr)
                    ' AcceptChanges leaves the new group row Unchanged, so it is not counted as a
                    ' pending insert in the list's table.
                    Me.objSuppGroupList.Tables(0).AcceptChanges()
                    e.Handled = True
                Else
                    ' Declining leaves the value unprocessed. The lookup is then refocused and
                    ' cleared to an empty string.
                    e.Handled = False

                    Me.LookUpSuppGroup.Focus()
                    Me.LookUpSuppGroup.EditValue = String.Empty
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub GridViewItemSupp_ValidatingEditor(ByVal sender As Object, ByVal e As BaseContainerValidateEditorEventArgs) Handles GridViewItemSupp.ValidatingEditor
        ' Nothing is validated when no column is focused or the row handle is negative, such as on
        ' the new-item row.
        If Me.GridViewItemSupp.FocusedColumn Is Nothing OrElse Me.GridViewItemSupp.FocusedRowHandle < 0 Then
            Exit Sub
        End If

        Dim colName As String = Me.GridViewItemSupp.FocusedColumn.FieldName

        Select Case colName
            'validate non negative 
            Case TABLE.SUPPLIER_ITEM.C_SUPP_ITEM_PREF_SUPPLIER_DISCOUNT
                ' Only negative values are rejected. For example, -5 shows the error and keeps the
                ' editor open, while 0 and 12.5 pass.
                If GetDouble(e.Value) < 0 Then
                    e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                    e.Valid = False
                End If
        End Select
    End Sub

    Private Sub cmdLinkSupplierItems_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLinkSupplierItems.Click
        ' Without the "F036" privilege the user gets a message and no report opens.
        If Not parentTB.Privileges.IsPrivilegesCodeAllowed("F036") Then
            XtraMessageBox.Show(Me.LookAndFeel, "Sorry, your account not authorized this report", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' With an empty supplier name the button does nothing.
        If Me.txtSuppName.Text.Trim <> String.Empty Then
            Dim frmReportSub As XtraFrmReportSub
            Dim uscGC As XtraUserctrlGC
            Dim strMenuHeader As String = String.Empty

            uscGC = Nothing
            frmReportSub = Nothing
            ' The window header uses the AESDecrypt result of the trimmed name text.
            strMenuHeader = "Supplier Items Detail List (" & parentTB.AESDecrypt(Me.txtSuppName.Text.Trim) & ")"

            uscGC = New XtraUserctrlGC("F015", True, True)
            frmReportSub = New XtraFrmReportSub(Nothing, "Item List", "Supplier Items Detail List", uscGC.gc)
            uscGC.Dock = DockStyle.Fill
            ' The report data is loaded into the grid control before the control is placed in the
            ' viewer panel.
            uscGC.RunReportRS029Details(strMenuHeader)

            frmReportSub.pnlViewer.Controls.Clear()
            frmReportSub.pnlViewer.Controls.Add(uscGC)
            frmReportSub.StartPosition = FormStartPosition.CenterScreen
            frmReportSub.WindowState = FormWindowState.Maximized
            ' ShowDialog blocks until the report window closes. Both the control and the form are
            ' disposed afterward.
            frmReportSub.ShowDialog()

            uscGC.Dispose()
            frmReportSub.Dispose()

        End If
    End Sub

    Private Sub chkCheckSameAsCompanyAddress_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCheckSameAsCompanyAddress.CheckedChanged
        ' Only checking the box copies the address. Unchecking leaves the shipping fields as they
        ' are.
        If chkCheckSameAsCompanyAddress.Checked = True Then
            Call BindCompanyAddress()
        End If
    End Sub

    Private Sub BindCompanyAddress()
        Dim dsCompProfile As DataSet
        ' Gets the company profile for the current company using the parent's connection string.
        dsCompProfile = LookupCompanyProfile(parentTB.ConnString, parentTB.CompCode)

        ' When no profile row comes back, the shipping fields are left untouched.
        If Not dsCompProfile Is Nothing AndAlso dsCompProfile.Tables.Count > 0 AndAlso dsCompProfile.Tables(0).Rows.Count > 0 Then
            Dim drData As DataRow
            ' Only the first row of the first table is used.
            drData = dsCompProfile.Tables(0).Rows(0)

            ' Each company column is converted through Common.GetString before it is written into
            ' the matching shipping editor.
            Me.txtShipCompName.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_NAME))
            Me.txtShipAddress1.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_ADD1))
            Me.txtShipAddress2.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_ADD2))
            Me.txtShipAddress3.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_ADD3))
            Me.txtShipAddress4.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_ADD4))
            Me.txtShipCity.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_CITY))
            Me.cmbShipCountry.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_COUNTRY))
            Me.txtShipPostCode.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_POSTCODE))
            Me.txtShipContactPerson.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_CONTACT_PERSON))
            Me.txtShipState.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_STATE))
            Me.txtShipPhoneNO.EditValue = Common.GetString(drData.Item(TABLE.COMPANY.C_COMP_HP_NO))
        End If
    End Sub
End Class
