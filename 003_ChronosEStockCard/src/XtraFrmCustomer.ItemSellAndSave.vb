' Manages the customer form's item-price grid and the saving of the whole customer record.
' CreateItemSellTableStyle fills tmpItemSellds with a copy of the item-price table from dsView, or
' with an empty table of the same shape, and binds the grid to it. cmdAddRemove_Click passes that
' DataSet to an add/remove dialog. cmdSave_Click rewrites the custom info, builds the customer
' record and item rows from the form and tmpItemSellds, and then saves or updates through
' objCustomerOp according to tbState. After that, SaveCurPos copies the form values into dsCust
' through getDatatoDaTa and the form closes.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmCustomer
    Inherits XtraForm

    Protected Sub CreateItemSellTableStyle()
        If Not dsView.Tables(strItemSellTable) Is Nothing AndAlso dsView.Tables(strItemSellTable).Rows.Count > 0 Then
            ' Copy takes both the structure and the rows, so grid edits change tmpItemSellds and
            ' leave dsView as it was.
            Me.tmpItemSellds.Tables.Add(dsView.Tables(strItemSellTable).Copy)
        Else
            ' Any earlier table is removed first, so the table added by name below becomes
            ' Tables(0).
            Me.tmpItemSellds.Tables.Clear()

            Me.tmpItemSellds.Tables.Add(strItemSellTable)
            ' This column order matters: index 0 is intItemID and index 3 is uom, and the grid
            ' hides columns by those positions below.
            Me.tmpItemSellds.Tables(0).Columns.Add("intItemID", GetType(System.Int32))
            Me.tmpItemSellds.Tables(0).Columns.Add("StrItemCode")
            Me.tmpItemSellds.Tables(0).Columns.Add("StrItemDesc")
            Me.tmpItemSellds.Tables(0).Columns.Add("uom", GetType(System.Int32))
            Me.tmpItemSellds.Tables(0).Columns.Add("StrUOM")
            Me.tmpItemSellds.Tables(0).Columns.Add("LocalItemPrice", GetType(System.Double))
        End If
        ' After this call the loaded rows are Unchanged. A later delete then leaves them in the
        ' Deleted state instead of removing them, and cmdSave_Click skips rows in that state.
        Me.tmpItemSellds.AcceptChanges()

        Dim ItemSellView As DataView
        Dim dvManager As New DataViewManager(Me.tmpItemSellds)
        ItemSellView = dvManager.CreateDataView(Me.tmpItemSellds.Tables(strItemSellTable))


        ' The grid is bound to a view over tmpItemSellds, so cmdSave_Click reads the grid's
        ' current rows from that DataSet.
        GridCtrlSellItem.DataSource = ItemSellView
        GridViewItemSell.BestFitColumns()

        ' The item ID is kept as data for saving but is hidden, and it is left out of the
        ' customization form so the user cannot show it again.
        GridViewItemSell.Columns(0).Visible = False
        GridViewItemSell.Columns(0).OptionsColumn.ShowInCustomizationForm = False

        GridViewItemSell.Columns("StrItemCode").Caption = "Item Code"
        GridViewItemSell.Columns("StrItemDesc").Caption = "Item Desc"

        ' Index 3 is uom in the schema built above. Only its text form, StrUOM, stays visible.
        GridViewItemSell.Columns(3).Visible = False
        GridViewItemSell.Columns(3).OptionsColumn.ShowInCustomizationForm = False

        If Not GridViewItemSell.Columns.ColumnByFieldName("LocalItemPrice") Is Nothing Then
            GridViewItemSell.Columns("LocalItemPrice").Caption = "UnitPrice"
        End If
        If Not GridViewItemSell.Columns.ColumnByFieldName("LocalItemPrice") Is Nothing Then
            GridViewItemSell.Columns("LocalItemPrice").Caption = "Customer Price"
            GridViewItemSell.Columns("LocalItemPrice").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The format string gets its decimal places from gEnv.roundDefault. For example,
            ' roundDefault 2 gives "f2", which shows 12.5 as 12.50.
            GridViewItemSell.Columns("LocalItemPrice").DisplayFormat.FormatString = "f" & gEnv.roundDefault
        End If


        ' Every column except one whose field name is "Select" is made read-only. Prices are
        ' therefore changed only through the add/remove dialog.
        For Each col As GridColumn In GridViewItemSell.Columns
            If col.FieldName.Trim <> "Select" Then
                col.OptionsColumn.AllowEdit = False
            End If
        Next
    End Sub

    Private Sub cmdAddRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditItemSell.Click
        ' The dialog edits the item list through tmpItemSellds, and it uses the customer code as
        ' the value to map rows to.
        If Not tmpItemSellds Is Nothing Then
            Dim objAddRemove As New XtraFrmAddRemoveList
            objAddRemove.OriginallDs = Me.tmpItemSellds
            objAddRemove.ShowTable = "vwItemSelect"
            objAddRemove.ValuetoMap = txtcustCode.Text.Trim
            objAddRemove.StartPosition = FormStartPosition.CenterScreen
            objAddRemove.ShowDialog()
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim objOP As New clsCustomInfoOp
        Dim ExtraCustomInfo As New ArrayList
        ' Custom info is deleted, rebuilt from the form and reinserted. This happens before the
        ' FindLoop check, so it runs even when the customer record itself is not saved.
        objOP.DeleteCustomInfo(enumCustomInfoModule.Customer, gCompConnectionString)
        ExtraCustomInfo = objOP.UpdateCustomInfo(enumCustomInfoModule.Customer, Me)
        objOP.InsertCustomInfo(ExtraCustomInfo, gCompConnectionString)


        Dim rowsCount As Integer

        ' When FindLoop returns -1, nothing below runs and the form stays open.
        rowsCount = Me.FindLoop()
        If Not rowsCount = -1 Then

            Dim objCustomer As New clsCustomer.CustomerTable

            Dim ItemValue As clsCustomer.CustomerItemTable

            objCustomer.strCustCode = txtcustCode.Text.Trim
            objCustomer.strCustName = txtCustName.Text.Trim
            ' A lookup with no selection stores an empty string rather than Nothing. Country,
            ' state and the two reserve dates below follow the same rule.
            If Not LookUpCustGroup.EditValue Is Nothing Then
                objCustomer.strCustGroup = LookUpCustGroup.EditValue.ToString.Trim
            Else
                objCustomer.strCustGroup = String.Empty
            End If
            If Not LookUpCurrency.EditValue Is Nothing Then
                objCustomer.strCustCurr = LookUpCurrency.EditValue.ToString
            Else
                objCustomer.strCustCurr = String.Empty
            End If
            If Not LookUpPaymentTerm.EditValue Is Nothing Then
                objCustomer.strPaymentTerm = LookUpPaymentTerm.EditValue.ToString
            Else
                objCustomer.strPaymentTerm = String.Empty
            End If
            objCustomer.strStreet1 = txtAddress1.Text.Trim
            objCustomer.strStreet2 = txtAddress2.Text.Trim
            objCustomer.strStreet3 = txtAddress3.Text.Trim
            objCustomer.strStreet4 = txtAddress4.Text.Trim
            objCustomer.strPostCode = txtPostCode.Text.Trim
            objCustomer.strCity = txtCity.Text.Trim

            If cmbCountry.EditValue Is Nothing Then
                objCustomer.strCountry = String.Empty
            Else
                objCustomer.strCountry = cmbCountry.EditValue.ToString.Trim
            End If


            If cmbState.EditValue Is Nothing Then
                objCustomer.strState = String.Empty
            Else
                objCustomer.strState = cmbState.EditValue.ToString.Trim
            End If

            objCustomer.SalesPerson = GetString(glkSalesPerson.EditValue)
            ' The phone and fax parts are joined with a dash. For example, "03" and "1234567" give
            ' "03-1234567", and two empty boxes give "-".
            objCustomer.strPhoneNo = txtPhoneStart.Text.Trim & "-" & txtPhoneno.Text.Trim
            objCustomer.strFaxNo = txtfaxStart.Text.Trim & "-" & txtfaxno.Text.Trim
            objCustomer.strContactPerson = txtContactPerson.Text.Trim
            objCustomer.strContactEmail = txtEmail.Text.Trim
            objCustomer.strContactPosition = txtPosition.Text.Trim
            objCustomer.strUrl = txtUrl.Text.Trim
            objCustomer.intCompanyID = gCompID
            objCustomer.intStatusID = 1
            objCustomer.StrReserveCol1 = reserve_col1.Text.ToString.Trim
            objCustomer.StrReserveCol2 = reserve_col2.Text.ToString.Trim
            objCustomer.StrReserveCol3 = reserve_col3.Text.ToString.Trim
            objCustomer.StrReserveCol4 = reserve_col4.Text.ToString.Trim
            objCustomer.StrReserveCol5 = reserve_col5.Text.ToString.Trim
            objCustomer.StrReserveCol6 = reserve_col6.Text.ToString.Trim
            objCustomer.StrReserveCol7 = reserve_col7.Text.ToString.Trim
            objCustomer.StrReserveCol8 = reserve_col8.Text.ToString.Trim
            objCustomer.bReserveCol9 = reserve_col9.Checked
            objCustomer.bReserveCol10 = reserve_col10.Checked
            If reserve_col11.EditValue Is Nothing Then
                objCustomer.dtReserveCol11 = String.Empty
            Else
                ' The dates are stored as text in gREPORT_DATE_FORMAT.
                objCustomer.dtReserveCol11 = Format(reserve_col11.DateTime, gREPORT_DATE_FORMAT)
            End If
            If reserve_col12.EditValue Is Nothing Then
                objCustomer.dtReserveCol12 = String.Empty
            Else
                objCustomer.dtReserveCol12 = Format(reserve_col12.DateTime, gREPORT_DATE_FORMAT)
            End If
            objCustomer.StrReserveCol13 = reserve_col13.Value
            objCustomer.StrReserveCol14 = reserve_col14.Value
            objCustomer.StrReserveCol15 = reserve_col15.Text.ToString.Trim

            objCustomer.ShipCompany = txtShipCompName.Text.Trim
            objCustomer.ShipAddress1 = txtShipAddress1.Text.Trim
            objCustomer.ShipAddress2 = txtShipAddress2.Text.Trim
            objCustomer.ShipAddress3 = txtShipAddress3.Text.Trim
            objCustomer.ShipAddress4 = txtShipAddress4.Text.Trim
            objCustomer.ShipCity = txtShipCity.Text.Trim
            objCustomer.ShipCountry = cmbShipCountry.Text.Trim
            objCustomer.ShipPhoneNo = txtShipPhoneNO.Text.Trim
            objCustomer.ShipPostCode = txtShipPostCode.Text.Trim
            objCustomer.ShipState = txtShipState.Text.Trim
            objCustomer.ShipContactPerson = txtShipContactPerson.Text.Trim
            ' The checkbox is stored as the text "Yes" or "No".
            If chkCheckSameAsCompanyAddress.Checked Then
                objCustomer.SameAsAddress = "Yes"
            Else
                objCustomer.SameAsAddress = "No"
            End If

            Dim dblCurrencyRate As Double = 0D

            ' The rate is looked up only when a currency is chosen. A missing rate, or a rate of
            ' 0, becomes 1, so prices are kept unchanged.
            If Not LookUpCurrency.EditValue Is Nothing AndAlso LookUpCurrency.EditValue.ToString.Trim <> String.Empty Then
                dblCurrencyRate = getTodayCurrencyRate(gCompConnectionString, LookUpCurrency.EditValue.ToString, gDTFormat, gCompID)
            End If
            If dblCurrencyRate = 0D Then
                dblCurrencyRate = 1
            End If

            If Not tmpItemSellds.Tables(strItemSellTable) Is Nothing AndAlso tmpItemSellds.Tables(strItemSellTable).Rows.Count > 0 Then
                ' Each live grid row becomes one "Insert" item row, and its price is converted by
                ' the rate. For example, a price of 10 at rate 4.5 is stored as 45.
                For Each _row As DataRow In tmpItemSellds.Tables(strItemSellTable).Rows
                    ' Rows deleted in the grid still appear in Rows but cannot be read, so they
                    ' are skipped.
                    If _row.RowState <> DataRowState.Deleted Then
                        ItemValue = New clsCustomer.CustomerItemTable
                        ItemValue.intCompanyID = gCompID
                        ItemValue.strCustCode = txtcustCode.Text.Trim
                        ItemValue.intItemID = CInt(_row("intItemID").ToString)
                        ItemValue.ItemUOM = GetString(_row("uom"))
                        ItemValue.LocalItemPrice = GetDouble(_row("LocalItemPrice")) * dblCurrencyRate
                        ItemValue.strType = "Insert"
                        objCustomerOp.AddCustomerItemRow(ItemValue)
                    End If
                Next
            Else
                ' With no item rows, a single "Initial" row is queued that carries only the
                ' company and the customer code.
                ItemValue = New clsCustomer.CustomerItemTable
                ItemValue.intCompanyID = gCompID
                ItemValue.strCustCode = txtcustCode.Text.Trim
                ItemValue.strType = "Initial"
                objCustomerOp.AddCustomerItemRow(ItemValue)
            End If

            ' Both "Add" and "A" mean a new customer. Both "Edit" and "E" mean an existing one.
            If Me.tbState = "Add" Or Me.tbState = "A" Then
                objCustomerOp.AddInsertRow(objCustomer)

                ' Save reports its result as text, and only the exact strings tested below are
                ' acted on. Any other result skips the messages and still goes on to SaveCurPos
                ' and Close.
                Dim strSave As String = objCustomerOp.Save()

                ' "Save Customer Fail" and "CodeExisted" both show the same failure and leave the form open.
                If strSave = "Save Customer Fail" Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf strSave = "CodeExisted" Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf strSave = "Save Customer Successful" Then
                    ' The customer count is raised by one only when the result is exactly
                    ' "Save Customer Successful".
                    IsSaved = True
                    gEnv.Engine.SetCustCount(1)
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            ElseIf Me.tbState = "Edit" Or Me.tbState = "E" Then
                ' Edit needs CurPosDr loaded with the customer's customer_id.
                objCustomer.intCustID = CInt(CurPosDr.Item("customer_id").ToString)
                ' The update result is matched by string in the same way as Save.
                ' "ModifiedDateChanged" stops the save like an outright failure.
                objCustomerOp.AddUpdateRow(objCustomer)

                Dim strEdit As String = objCustomerOp.Update
                If strEdit = "Update Customer Fail" Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf strEdit = "ModifiedDateChanged" Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf strEdit = "Update Customer Successful" Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

            ' SaveCurPos runs only after a successful save or update, or an unmatched result.
            ' Every failure branch above exits first.
            Me.SaveCurPos()
            Me.Close()
        End If
    End Sub

    Private Sub SaveCurPos()

        ' For a new customer, the database ID is looked up by customer code, so this must run
        ' after Save has stored the record. AcceptChanges then marks the new list row as
        ' Unchanged.
        If Me.tbState = "Add" Or Me.tbState = "A" Then
            Dim dr As DataRow = Me.dsCust.Tables(0).NewRow
            dr.Item("customer_id") = Common.GetIDValue(gCompConnectionString, "intCustID", txtcustCode.Text.Trim, gCompID)
            Me.getDatatoDaTa(dr)
            dsCust.Tables(0).Rows.Add(dr)
            dsCust.AcceptChanges()
        ElseIf Me.tbState = "Edit" Then
            If dsCust Is Nothing Then
            Else
                If Not CurPosDr Is Nothing Then
                    Me.getDatatoDaTa(CurPosDr)

                    ' LoadDataRow updates the row whose primary key matches the values of
                    ' CurPosDr, or adds a new row when none matches. OverwriteChanges replaces
                    ' both the current and the original values.
                    Me.dsCust.Tables(0).LoadDataRow(CurPosDr.ItemArray(), LoadOption.OverwriteChanges)
                End If
            End If
        ElseIf Me.tbState = "Copy" Then
            ' getDatatoDaTa writes the form values into CurPosDr itself. A copy of that row is
            ' then added to dsCust, so both rows hold the new values.
            If Not CurPosDr Is Nothing Then
                Me.getDatatoDaTa(CurPosDr)
                Dim newDr As DataRow = dsCust.Tables(0).NewRow()
                newDr.ItemArray = CurPosDr.ItemArray
                dsCust.Tables(0).Rows.Add(newDr)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies form values into a row of the customer list (Common.LookupCustomer), which holds the
    ''' code, name, contact, phone, fax and e-mail of what the form shows. A Nothing row is ignored.
    ''' </summary>
    Private Sub getDatatoDaTa(ByRef getDr As DataRow)

        ' The phone and fax values are joined in the same way as in cmdSave_Click, so the list row
        ' matches the saved record.
        If Not getDr Is Nothing Then
            getDr.Item("customer_code") = txtcustCode.Text.Trim
            getDr.Item("customer_name") = txtCustName.Text.Trim
            getDr.Item("phone_no_1_contact") = txtPhoneStart.Text.Trim & "-" & txtPhoneno.Text.Trim
            getDr.Item("fax_no_1_contact") = txtfaxStart.Text.Trim & "-" & txtfaxno.Text.Trim
            getDr.Item("contact_person") = txtContactPerson.Text.Trim
            getDr.Item("email") = txtEmail.Text.Trim
        End If
    End Sub

End Class
