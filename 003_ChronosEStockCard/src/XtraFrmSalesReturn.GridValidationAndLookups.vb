' Validates edits in the sales return grid and keeps the form's header and lookup fields in step.
' An edit in column STR_3267576 must pass a sign check, then an upper bound taken from the same
' row, then a serial return check through clsNewSalesReturn. Picking an item or a service adds
' grid rows, records that code's units in a hash table, then empties the lookup. Other routines
' reset the customer and reserve fields, and lock or unlock entry depending on the order number
' and search mode.
#Region " Imports "

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports System.Math
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.ButtonsPanelControl

Imports System.Data.SqlClient

#End Region

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Values "

    ''' <summary>
    ''' Form-level dataset that ClearCustomerInfo sets to Nothing, so any code reading it after a
    ''' reset meets Nothing.
    ''' </summary>
    Dim ds As DataSet

#End Region

#Region " Functions & Subs "

    ''' <summary>
    ''' Acts only on non-blank numeric values in column STR_3267576; any other column or a blank
    ''' value leaves e.Valid as the grid supplied it. The checks run in order, and the first failure
    ''' exits.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        If gv.FocusedColumn IsNot Nothing AndAlso gv.FocusedColumn.FieldName = "STR_3267576" AndAlso e.Value IsNot Nothing AndAlso e.Value.ToString().Trim() <> String.Empty AndAlso IsNumeric(e.Value) Then
            ' Leaving here keeps the checks below from running on a negative value already
            ' flagged.
            If Common.GetDouble(e.Value) < 0 Then
                e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                e.Valid = False
                Exit Sub
            End If
            Dim intRowHandle As Integer = gv.FocusedRowHandle
            ' Applies only when STR_3267604 is non-blank; for example, entering 5 where
            ' STR_3267626 holds 3 shows the message box, sets the error text and rejects the edit.
            If gv.GetRowCellValue(intRowHandle, "STR_3267604").ToString().Trim() <> String.Empty AndAlso Common.GetDouble(e.Value) > Common.GetDouble(gv.GetRowCellValue(intRowHandle, "STR_3267626")) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "STR_3267656", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                e.ErrorText = "STR_3267828"
                e.Valid = False
                Exit Sub
            End If
            ' Runs only when STR_3268000 is non-blank, passing row values and the shared
            ' g_objConnection; a False result asks the user, who may accept the value anyway.
            If gv.GetRowCellValue(intRowHandle, "STR_3268000").ToString().Trim() <> String.Empty AndAlso Not clsNewSalesReturn.IsSerialCanBeReturned(gv.GetRowCellValue(intRowHandle, "STR_3268022").ToString(), Common.GetDouble(e.Value), Common.GetString(gv.GetRowCellValue(intRowHandle, "STR_3268044")), g_objConnection, Common.GetDouble(gv.GetRowCellValue(intRowHandle, "STR_3268060")), True) Then
                Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "STR_3268090", My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dlgResult = DialogResult.No Then
                    e.Valid = False
                Else
                    ' This sets Valid to True; a negative value has already left this handler
                    ' at the sign check.
                    e.Valid = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every reserve field is blanked except date field 10, which is set to today in
    ''' gc_strAppDateFormat, while field 9 is left empty.
    ''' </summary>
    Protected Sub ClearReserveColValue()
        txtReserveCol1.Text = ""
        txtReserveCol2.Text = ""
        txtReserveCol3.Text = ""
        txtReserveCol4.Text = ""
        txtReserveCol5.Text = ""
        txtReserveCol6.Text = ""
        txtReserveCol7.Text = ""
        txtReserveCol8.Text = ""
        dtpReserveCol9.Text = String.Empty
        dtpReserveCol10.Text = Format(Today, gc_strAppDateFormat)
        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        MemoReserveCol15.Text = ""
    End Sub

    ''' <summary>
    ''' bFlag starts True; a non-blank order number or a search mode other than STR_3268254 forces
    ''' False, and only otherwise does NoLock decide. For example, with txtSoNo set, every listed
    ''' control is disabled whatever NoLock holds.
    ''' </summary>
    Protected Sub EnableOrDisableIfSONOExistsEnabele(ByVal NoLock As Boolean)
        Dim bFlag As Boolean = True
        If txtSoNo.Text.Trim() <> String.Empty Then bFlag = False
        If cmbSearchBy.EditValue IsNot Nothing Then
            If cmbSearchBy.EditValue.ToString() <> "STR_3268254" Then bFlag = False
        End If
        If bFlag = True Then
            bFlag = NoLock
        End If
        glkCustomer.Enabled = bFlag
        cmdCustomerFilter.Enabled = bFlag
        cboAttentionTo.Enabled = bFlag
        txtCustTelNo.Enabled = bFlag
        txtFaxNo.Enabled = bFlag
        MemoBillTo.Enabled = bFlag
        txtCustPo.Enabled = bFlag
        glkPaymentTerm.Enabled = bFlag
        glkSalesInCharge.Enabled = bFlag
        ChkShipSameBill.Enabled = bFlag

        glkItem.Enabled = bFlag
        cmdMultipleItem.Enabled = bFlag
        glkCurrency.Enabled = bFlag
        cmdCustomerFilter.Enabled = bFlag
    End Sub

    Protected Sub ClearCustomerInfo()
        ' Each lookup passes through Nothing before String.Empty, so its value changes at each
        ' step even when it already held an empty string.
        glkCustomer.EditValue = Nothing
        glkCustomer.EditValue = String.Empty
        cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty

        txtFaxNo.Text = String.Empty
        txtCustTelNo.Text = String.Empty
        MemoBillTo.Text = String.Empty
        txtCustPo.Text = String.Empty
        glkPaymentTerm.EditValue = Nothing
        glkPaymentTerm.EditValue = String.Empty
        glkSalesInCharge.EditValue = Nothing
        glkSalesInCharge.EditValue = String.Empty

        ' Detaching before reattaching keeps exactly one ProcessNewValue subscription however many
        ' times this reset runs.
        RemoveHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue
        glkSalesInCharge.Properties.TextEditStyle = TextEditStyles.Standard
        AddHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue

        ' Same detach-then-attach step, so repeated resets leave RepReason with a single handler.
        RemoveHandler RepReason.ProcessNewValue, AddressOf RepReason_ProcessNewValue
        AddHandler RepReason.ProcessNewValue, AddressOf RepReason_ProcessNewValue

        glkCurrency.EditValue = Nothing
        glkCurrency.EditValue = String.Empty
        ' The currency ends at gc_strDefaultCurrency rather than blank, after passing through
        ' Nothing and empty.
        glkCurrency.EditValue = gc_strDefaultCurrency
        ChkShipSameBill.Checked = False
        txtTxnNo.Text = String.Empty
        txtTxnNo.Text = String.Empty
        txtSoNo.Text = String.Empty
        txtrevision.Text = String.Empty
        ds = Nothing
        txtStatus.Text = String.Empty

        dtTxnDate.EditValue = Today

    End Sub

    ''' <summary>
    ''' A non-blank pick wraps the escaped code between two string pieces for
    ''' AddRecordIntoGridByItem, then registers its units.
    ''' </summary>
    Private Sub glkItem_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkItem.EditValueChanged
        If glkItem.EditValue IsNot Nothing AndAlso glkItem.EditValue.ToString().Trim() <> String.Empty Then
            AddRecordIntoGridByItem("STR_3268282" & EscapeSqlValue(glkItem.EditValue.ToString()) & "STR_3268288")
            AddUOMIntoHashTbl(glkItem.EditValue.ToString())
            ' Emptying the lookup raises this handler again, and the blank guard above makes it
            ' return at once; it also lets the same item be picked twice in a row.
            glkItem.EditValue = Nothing
            glkItem.EditValue = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Follows the item flow through the non-inventory routine, but resets only to Nothing.
    ''' </summary>
    Private Sub glkServices_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkServices.EditValueChanged
        If glkServices.EditValue Is Nothing Then
            Exit Sub
        End If
        If glkServices.EditValue.ToString().Trim() = String.Empty Then
            Exit Sub
        End If
        If glkServices.EditValue IsNot Nothing Then
            AddRecordIntoGridByNonInventoryItem("STR_3268294" & EscapeSqlValue(glkServices.EditValue.ToString()) & "STR_3268300")
        End If
        If glkServices.EditValue IsNot Nothing Then
            AddUOMIntoHashTbl(glkServices.EditValue.ToString())
        End If
        glkServices.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Filters the lookup's view by the row's STR_3268306 value, escaped. A blank code, an invalid
    ''' handle or a caught IndexOutOfRangeException leaves any earlier filter in place.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)
        Try
            If gv.RowCount > 0 AndAlso gv.IsValidRowHandle(Rowhandle) Then
                Dim strItemCode As String = String.Empty
                strItemCode = gv.GetRowCellValue(Rowhandle, "STR_3268306").ToString().Trim()
                If Not strItemCode.Trim().Equals(String.Empty) Then
                    RepSender.View.ActiveFilterString = "STR_3268328" & EscapeSqlValue(strItemCode).Trim() & "STR_3268354"
                End If
            End If
        Catch ex As IndexOutOfRangeException
        End Try
    End Sub

#End Region

End Class
