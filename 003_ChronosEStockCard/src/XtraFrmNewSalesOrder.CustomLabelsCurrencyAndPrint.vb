' Supports the sales order form with header snapshots, custom label fields, selling-currency price
' conversion and printing. AddAdditionalFields fills the one-table dataset that CreateAdditionalDT
' defines. AddDynamicText registers each generated editor in txtCustom so ClearDynamicText can
' blank them all later. A currency change reprices every line row in gv. Printing uses RevTxnNo,
' which must not be -1.
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views

Imports System.Data.SqlClient
Imports DevExpress.XtraBars

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns


Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Its trimmed value picks the sales-details loader when the sales person changes: blank uses
    ''' GetSalesDetailsFromThread, anything else uses GetSalesDetails.
    ''' </summary>
    Private j4lYyAIN4D As String

    Private Sub cmdASearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub

    ''' <summary>
    ''' Create the temp DataTable for additional Fields
    ''' </summary>
    Private Function CreateAdditionalDT() As DataSet
        ' The table holds one row of header values and is reused across calls. Columns are added
        ' without a type, so every column holds strings.
        Dim dsAdditional As New DataSet

        dsAdditional.Tables.Add("XTRAFRMNEW_TXN")


        ' These column names must match the keys that AddAdditionalFields writes, or the row
        ' assignments there fail.
        dsAdditional.Tables(0).Columns.Add("SELLPERSON")
        dsAdditional.Tables(0).Columns.Add("PAYTERM")
        dsAdditional.Tables(0).Columns.Add("CURRENCY")
        dsAdditional.Tables(0).Columns.Add("DELIVERYDATE")
        dsAdditional.Tables(0).Columns.Add("TRANNO")
        dsAdditional.Tables(0).Columns.Add("SOLDTO")
        dsAdditional.Tables(0).Columns.Add("BILLTO")
        dsAdditional.Tables(0).Columns.Add("CONTACT")
        dsAdditional.Tables(0).Columns.Add("FAX")
        dsAdditional.Tables(0).Columns.Add("ATTNTO")
        dsAdditional.Tables(0).Columns.Add("REMARK")
        dsAdditional.Tables(0).Columns.Add("SHIPTO")
        dsAdditional.Tables(0).Columns.Add("SHIPTOSAMEBILLTO")
        dsAdditional.Tables(0).Columns.Add("SHIPTEL")
        dsAdditional.Tables(0).Columns.Add("SHIPFAX")
        dsAdditional.Tables(0).Columns.Add("NETAMOUNT")
        dsAdditional.Tables(0).Columns.Add("CUSTPO")
        dsAdditional.Tables(0).Columns.Add("GSTAMOUNT")


        Return dsAdditional
    End Function


    ''' <summary>
    ''' Changes the caller's dataset in place and also returns it. The table must already have the
    ''' columns from CreateAdditionalDT.
    ''' </summary>
    Private Function AddAdditionalFields(ByRef dsAdditional As DataSet) As DataSet


        ' Clearing first keeps the table at exactly one row however many times this runs.
        dsAdditional.Tables(0).Rows.Clear()

        Dim dt As DataTable = dsAdditional.Tables(0)

        Dim dr As DataRow

        dr = dt.NewRow

        '* Assign all additional fields into Temp DataTable
        dr("SELLPERSON") = glkSalesInCharge.EditValue.ToString
        ' The lookups must hold a value, because EditValue.ToString is called directly.
        dr("PAYTERM") = glkPaymentTerm.EditValue.ToString
        dr("CURRENCY") = glkCurrency.EditValue.ToString
        dr("DELIVERYDATE") = dtpReqDelivery.EditValue.ToString
        dr("TRANNO") = txtTxnNo.Text.Trim
        dr("SOLDTO") = glkCustomer.EditValue.ToString
        dr("BILLTO") = MemoBilLTo.Text.Trim
        dr("CONTACT") = txtCustTelNo.Text.Trim
        dr("FAX") = txtFaxNo.Text.Trim
        dr("ATTNTO") = cboAttentionTo.Text.Trim
        dr("REMARK") = MemoRemark.Text.Trim
        dr("NETAMOUNT") = txtNetAmount.Text.Trim
        dr("CUSTPO") = txtCustPo.Text.Trim
        dr("GSTAMOUNT") = txtTxnTaxAmount.Text.Trim
        ' The four ship-to columns are set only when ship-to-same-as-bill-to is checked, copying
        ' the customer, bill-to, phone and fax values. Otherwise they stay DBNull.
        If ChkShipSameBill.Checked Then
            dr("SHIPTO") = glkCustomer.EditValue.ToString
            dr("SHIPTOSAMEBILLTO") = MemoBilLTo.Text.Trim
            dr("SHIPTEL") = txtCustTelNo.Text.Trim
            dr("SHIPFAX") = txtFaxNo.Text.Trim
        End If
        dt.Rows.Add(dr)

        Return dsAdditional

    End Function


    ''' <summary>
    ''' Adds one hidden field for each custom label entry loaded for the given table, keyed by its
    ''' reserved column.
    ''' </summary>
    Public Sub InitCustomLabel(customTable As String)

        Dim cifo As New clsCustomInfoOp
        Dim cid As New clsCustomInfoData
        Dim aryCustomInfoList As New ArrayList

        cifo.LoadCustomLabel(customTable, gDBSetting)

        For Each cid In cifo.GetCustomInfoList()

            AddDynamicText(cid.reserveCol, cid.labelName)

        Next


    End Sub


    ''' <summary>
    ''' Builds a disabled, display-only text editor whose Name and Tag are the reserved column. Its
    ''' caption is the localized label. The item goes into the layout's hidden items instead of the
    ''' visible layout.
    ''' </summary>
    Public Sub AddDynamicText(txtName As String, txtLabel As String)
        Dim layoutControlItem1 As New DevExpress.XtraLayout.LayoutControlItem()

        Me.lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {layoutControlItem1})

        ' txtName 
        Dim textEdit2 As New TextEdit()
        textEdit2.Name = txtName
        textEdit2.Font = DefaultFont
        textEdit2.Tag = txtName

        layoutControlItem1.Control = textEdit2
        layoutControlItem1.Name = txtLabel
        layoutControlItem1.Text = gWordList.GetLocalizeText(txtLabel)

        layoutControlItem1.Control.Enabled = False
        layoutControlItem1.Control.BackColor = System.Drawing.Color.White
        layoutControlItem1.AppearanceItemCaption.Font = DefaultFont
        layoutControlItem1.AppearanceItemCaption.TextOptions.HAlignment = HorzAlignment.Far

        ' Registering the editor here is what lets ClearDynamicText reset it later.
        txtCustom.Add(textEdit2)

    End Sub

    Public Sub ClearDynamicText()

        Dim txtName As New TextEdit

        ' Blanks every registered custom editor. The TextEdit created above is only overwritten by
        ' the loop variable.
        For Each txtName In txtCustom
            txtName.EditValue = String.Empty
        Next

    End Sub


    Private Sub glkSalesInCharge_EditValueChanged(sender As System.Object, e As System.EventArgs)
        If j4lYyAIN4D.Trim = String.Empty Then
            GetSalesDetailsFromThread(Me)
        Else
            GetSalesDetails(Me)
        End If


        ' Focus passes through the price scheme and ends on the customer lookup.
        glkPriceScheme.Focus()
        glkCustomer.Focus()
    End Sub


    Private Sub glkCurrency_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles glkCurrency.EditValueChanged
        If glkCurrency.EditValue IsNot Nothing Then
            Dim clsCurr As clsCurrency

            ' A blank currency, or one equal to en, skips the definition check and goes straight
            ' to repricing.
            If Not Common.GetString(glkCurrency.EditValue).Trim = String.Empty _
                AndAlso Not Common.GetString(glkCurrency.EditValue).Trim.Equals(en) Then

                clsCurr = New clsCurrency(gDBSetting)

                ' For today's date the currency must be defined against en. If it is not, a
                ' warning shows and no line is repriced.
                If Not clsCurr.IsCurrencyDefined(glkCurrency.EditValue.ToString, en, biz_connstring, Today, Today) Then
                    XtraMessageBox.Show(LookAndFeel, Common.Msg_Currency_Not_Defind & " " & Common.GetString(glkCurrency.EditValue) & " " & Common.AddMultply & " " & en, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            End If


            Dim intRowHandle As Integer

            ' Every grid row is converted in order, from handle 0 to RowCount - 1.
            For intRowHandle = 0 To gv.RowCount - 1

                ConvertPriceToSellingCurrency(intRowHandle)

            Next

        End If



    End Sub

    Private Sub ConvertPriceToSellingCurrency(intRowHandle As Integer)
        ' Invalid handles are skipped. SalesComm converts the row's prices in its DataRow, using
        ' the selected currency id.
        If gv.IsValidRowHandle(intRowHandle) Then
            Dim strCEID As String = glkCurrency.EditValue.ToString

            SalesComm.ConvertPriceToSellingCurrency(gDBSetting, strCEID, gv.GetDataRow(intRowHandle), en, biz_connstring)

        End If

    End Sub

    Private Sub RepMoreDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click
        ' Only acts on a focused data row. The current description is passed in, and the extra
        ' description is written back only when the dialog was not canceled.
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            Dim objAddMoreDesc As New clsResultAddMoreDesc
            objAddMoreDesc.strPreviousDesc = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, gv_strDesc))

            objAddMoreDesc = clsAddMoreDesc.AddMoreDesc(objAddMoreDesc)
            If objAddMoreDesc.Canceled = False Then
                gv.SetRowCellValue(gv.FocusedRowHandle, gv_strMoreDesc, objAddMoreDesc.strMoreDesc)

            End If

        End If

    End Sub


    Private Sub DockManager1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        ' Restores the left dock panel layout saved for this form and the logged-in user.
        mGetLayoutSetting(DockPanelLeft, Me.Name, gcllgin.UserID, biz_connstring)
    End Sub

    Private Sub cmdLoadSOExcel_Click(sender As System.Object, e As System.EventArgs) Handles cmdLoadSOExcel.Click
        Me.Cursor = Cursors.WaitCursor

        LoadFromExcel()

        Me.Cursor = Cursors.Default

    End Sub


    Private Sub cmdPrint_Click(sender As Object, e As System.EventArgs) Handles cmdPrint.Click

        ' A value of -1 means no saved transaction, so nothing is printed.
        If RevTxnNo = -1 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim fS As New clsPreviewSetting
        ' Previews the sales order report for this transaction number. A false result shows the
        ' missing report library error, with the cursor reset first.
        If Not fS.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesOrder, RevTxnNo.ToString, Me.LookAndFeel) Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, Common.Msg_Missing_EStockCard_CR_Dll_File, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.Default


    End Sub


End Class
