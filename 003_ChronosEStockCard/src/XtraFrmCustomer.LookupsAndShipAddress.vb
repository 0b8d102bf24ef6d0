' Supports the customer form's lookups, code checks, reports and shipping address. Typed entries
' go into the lookups' in-memory tables, and duplicate customer codes are checked against the
' database when the user leaves the code box. A button opens a purchased-items report filtered by
' customer name, a grid cell is kept non-negative, and the company address is copied into the
' shipping fields when the same-address box is checked. Only the in-memory tables change on the
' lookup paths, and the duplicate check goes through the application's current connection and
' database name.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Xpo
Imports Chronos.EStockCard.SAAFramework
Imports Chronos.EStockCard.SAABusinessLogic
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Mask
Imports System.Math
Imports Chronos.EStockCard.SAALibrary

Partial Public Class XtraFrmCustomer
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the customer row that the code check compares against; while it is Nothing, the second
    ''' branch of the duplicate check is skipped.
    ''' </summary>
    Private m_cusRow As DataRow
    Private m_cusDsOPInfo As DataSet

    Private Sub glkSalesPerson_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' Adds the typed text as a new row in the editor's bound DataTable, then refreshes the
        ' view so the row can be picked at once.
        Dim row As DataRow = TryCast(glkSalesPerson.Properties.DataSource, DataTable).NewRow()
        row("") = e.DisplayValue.ToString()
        TryCast(glkSalesPerson.Properties.DataSource, DataTable).Rows.Add(row)
        glkSalesPerson.Properties.View.RefreshData()
        ' Marking the event handled tells the editor to accept the typed value instead of
        ' rejecting it as not in the list.
        e.Handled = True
    End Sub

    Private Sub sbCustomization_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
        LayoutControlCustomerCustomInfo.ShowCustomizationForm()
    End Sub

    Private Sub txtcustCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcustCode.Validated
        If m_Mode = "" Or (m_Mode = "" AndAlso txtcustCode.Text.Trim <> String.Empty) Then
            ' On a duplicate, the hint appears beside the code box and focus goes back to it,
            ' which keeps the user on the code until it changes.
            If Common.IsCustomerCodeDuplicate(AppGlobals.Current.Connection, txtcustCode.Text, AppGlobals.Current.DatabaseName) Then
                ToolTipCustomer.ShowHint(My.Resources.Msg_CUSTOMER_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtcustCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                txtcustCode.Focus()
                Exit Sub
            End If
        ElseIf m_Mode = "" Or (m_Mode = "" AndAlso txtcustCode.Text.Trim <> String.Empty) Then
            ' Queries only when the trimmed code differs from the stored row's value, so an
            ' unchanged code is not reported as a duplicate of itself.
            If m_cusRow IsNot Nothing AndAlso Not txtcustCode.Text.Trim.Equals(m_cusRow("").ToString.Trim) AndAlso Common.IsCustomerCodeDuplicate(AppGlobals.Current.Connection, txtcustCode.Text, AppGlobals.Current.DatabaseName) Then
                ToolTipCustomer.ShowHint(My.Resources.Msg_CUSTOMER_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtcustCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                txtcustCode.Focus()
                Exit Sub
            End If
        End If
    End Sub

    'When the user hit enter on lookupedit
    Private Sub LookUpCustGroup_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs) Handles LookUpCustGroup.ProcessNewValue
        ' Blank or whitespace-only input is marked handled and nothing is added to the list.
        If e.DisplayValue.ToString.Trim = String.Empty Then
            e.Handled = True
            Exit Sub
        End If
        If e.DisplayValue.ToString.Trim <> String.Empty Then
            If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ADD_LIST_START & e.DisplayValue.ToString & _
            My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_QUES, _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' The group list the editor's Load fills (dsCustGroup) takes the typed description.
                Dim row As DataRow = dsCustGroup.Tables(0).NewRow()
                row("Description") = e.DisplayValue
                dsCustGroup.Tables(0).Rows.Add(row)
                ' AcceptChanges marks the new group row as unchanged, so it does not show up as a
                ' pending insert in the table's change tracking.
                dsCustGroup.Tables(0).AcceptChanges()
                e.Handled = True
            Else
                ' When the user declines, the value stays unaccepted, and the editor is cleared
                ' and refocused.
                e.Handled = False
                LookUpCustGroup.Focus()
                LookUpCustGroup.EditValue = String.Empty
            End If
        End If
    End Sub

    Private Sub cmdCustPurchased_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCustPurchased.Click
        ' The privilege check runs before anything else; if it is refused, a message is shown and
        ' no report is built.
        If Not AppGlobals.Current.SecurityManager.IsPrivilegesCodeAllowed("") Then
            XtraMessageBox.Show(Me.LookAndFeel, "", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtCustName.Text.Trim <> String.Empty Then
            Dim frmReport As XtraFrmReportSub
            Dim ucGrid As XtraUserctrlGC
            Dim strSort As String
            Dim strFilter As String = String.Empty
            strSort = String.Empty
            ucGrid = Nothing
            frmReport = Nothing
            ' The customer name is trimmed and passed through EscapeSqlString before it goes into
            ' the filter string for the report query.
            strFilter = "" & AppGlobals.Current.EscapeSqlString(txtCustName.Text.Trim) & ""
            ucGrid = New XtraUserctrlGC("", True, True)
            frmReport = New XtraFrmReportSub(Nothing, "", "", ucGrid.gc)
            ucGrid.RunReportRS016Details(strFilter, "")
            ucGrid.Dock = DockStyle.Fill
            ucGrid.Dock = DockStyle.Fill
            frmReport.pnlViewer.Controls.Clear()
            frmReport.pnlViewer.Controls.Add(ucGrid)
            frmReport.StartPosition = FormStartPosition.CenterScreen
            frmReport.WindowState = FormWindowState.Maximized
            ' ShowDialog blocks until the report window closes, so the grid and form are disposed
            ' only after the user is done with them.
            frmReport.ShowDialog()
            ucGrid.Dispose()
            frmReport.Dispose()
        End If
    End Sub

    Private Sub GridViewItemSell_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridViewItemSell.ValidatingEditor
        If GridViewItemSell.FocusedColumn IsNot Nothing Then
            ' Negative row handles are not data rows, so they are skipped and only real rows are
            ' checked.
            If GridViewItemSell.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            Dim currentColumn As String = GridViewItemSell.FocusedColumn.FieldName
            If currentColumn = "" Then
                ' GetDouble converts the edited value: -1 fails with the positive-number message
                ' and keeps the editor open, while 0 passes.
                If Common.GetDouble(e.Value) < 0 Then
                    e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                    e.Valid = False
                End If
            End If

        End If
    End Sub

    Private Sub chkCheckSameAsCompanyAddress_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCheckSameAsCompanyAddress.CheckStateChanged
        ' Only checking the box copies values; unchecking leaves the shipping fields as they are.
        If chkCheckSameAsCompanyAddress.Checked Then
            CopyValueFromComAddresssToShipAddress()
        End If
    End Sub
    Private Sub CopyValueFromComAddresssToShipAddress()
        txtShipCompName.EditValue = txtCustName.EditValue
        txtShipAddress1.EditValue = txtAddress1.EditValue
        txtShipAddress2.EditValue = txtAddress2.EditValue
        txtShipAddress3.EditValue = txtAddress3.EditValue
        txtShipAddress4.EditValue = txtAddress4.EditValue
        txtShipCity.EditValue = txtCity.EditValue
        cmbShipCountry.EditValue = cmbCountry.EditValue
        txtShipPostCode.EditValue = txtPostCode.EditValue
        txtShipContactPerson.EditValue = txtContactPerson.EditValue
        txtShipState.EditValue = cmbState.EditValue
        ' A non-blank prefix is joined directly to the number with no separator, so "03" and
        ' "1234567" give "031234567"; a blank prefix gives just the number.
        txtShipPhoneNO.EditValue = IIf(Me.txtPhoneStart.Text.Trim <> "", txtPhoneStart.Text & txtPhoneno.Text, txtPhoneno.Text)
    End Sub

End Class
