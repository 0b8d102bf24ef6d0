' Loads, edits and saves one supplier record on a DevExpress form. The Load handler fills the
' group, currency and payment-term lookups, applies access rights, the saved custom layout and
' localization, and runs a one-time padding upgrade. cmdSave_Click copies the form fields into a
' clsSupplier.SupplierTable and queues supplier-item rows from dsSupplierItem. It then inserts or
' updates through objSupplier, depending on Mode. After a save that no error message stops,
' SaveUpdateEstock copies the change into dsSupplierList through PopulateRowRecord and the form
' closes; Mode must be set before saving, and Edit and Copy also read drCurrent.
Partial Public Class XtraFrmSupplier
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' The order of steps matters here: access rights are applied first. RemoveKeyPressEvent then
    ''' runs over the main tab's controls, and only after that are the numeric key filters hooked
    ''' onto the phone and fax boxes.
    ''' </summary>
    Private Sub XtraFrmSupplier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim blnCusLayout As Boolean

        ApplyDefaultSkin(Me)


        setActiveBackColor(Me)

        ApplyDefaultSkinGridView(GridViewItemSupp, GridCtrlSellItem, False, False)

        'Populate the combobox with the data 
        PopulateSupplierGroupLookup(gDBSetting, gCompanyID, LookUpSuppGroup, objSuppGroupList)
        PopulateCurrencyLookup(gDBSetting, LookUpCurrency)
        PopulatePaymentTermLookup(gDBSetting, LookUpPaymentTerm)

        ' Access rights are checked against both the form and its main tab page, passed together
        ' in one ArrayList.
        Dim strObj As New ArrayList
        strObj.Add(Me)
        strObj.Add(XtraTabPageMain)

        SetAccessRights(Me, strObj)
        SetFormAccessRight()


        ' The Controls collection holds only direct children of XtraTabPageMain, so this loop
        ' itself visits just the top level of that tab.
        For Each objControls As Control In XtraTabPageMain.Controls
            RemoveKeyPressEvent(objControls)
        Next

        'CustomInfo
        blnCusLayout = setCustomerLayout(LayoutControlSupplierCustomInfo, clsSupplier.Supplier_const_Table_name, gCurrentUser.UserID, gCompanyID)
        ' The result of setCustomerLayout decides which mode the localizer is built with; both
        ' branches then call Localize.
        If blnCusLayout = True Then
            Dim objChronosLoc As New clsChronosLocalization(Me, True)
            objChronosLoc.Localize()
        Else
            ' When no saved custom layout applies for this user and table, the padding flag is
            ' cleared. That makes the upgrade block at the end of this handler run for the default
            ' layout.
            If My.Settings.UpgSupplierPad Then
                My.Settings.UpgSupplierPad = False
            End If
            Dim objChronosLoc As New clsChronosLocalization(Me, False)
            objChronosLoc.Localize()
        End If

        ' Both reserve date editors are given the application's date format before the user sees
        ' them.
        SetDateFormat(reserve_col11.DateTime, reserve_col11)
        SetDateFormat(reserve_col12.DateTime, reserve_col12)

        'Hook event
        AddHandler txtPhoneNo.KeyPress, AddressOf pvtRestrictNumericKey
        AddHandler txtFaxNo.KeyPress, AddressOf pvtRestrictNumericKey

        ' The customization button is enabled only for users that CanCustomizeLayout accepts;
        ' sbCustomization_Click opens the layout's customization form.
        If CanCustomizeLayout(gCurrentUser) Then
            sbCustomization.Enabled = True
        Else
            sbCustomization.Enabled = False
        End If


        ' Input starts on the supplier code, which is also the key the item dialog and the save
        ' use.
        txtSuppCode.Select()
        txtSuppCode.Focus()

        'UpgradePadding
        If My.Settings.UpgSupplierPad = False Then
            ' The flag is written back as soon as the upgrade runs, so later loads skip it unless
            ' the no-custom-layout branch above clears it again.
            clsUpgradePadding.UpgradePad(LayoutControlSupplierCustomInfo, gLayoutPadding)
            My.Settings.UpgSupplierPad = True
        End If

    End Sub

    ''' <summary>
    ''' Does nothing when dsSupplierItem is Nothing. Otherwise it opens XtraFrmAddRemoveList modally
    ''' on that dataset's Item table, keyed by the trimmed supplier code. cmdSave_Click later builds
    ''' its child rows from the supplier-item table of dsSupplierItem.
    ''' </summary>
    Private Sub cmdEditItemSupp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditItemSupp.Click

        If dsSupplierItem IsNot Nothing Then
            Dim objSelectItem As New XtraFrmAddRemoveList
            With objSelectItem
                .OriginallDs = dsSupplierItem
                .ShowTable = "Item"
                .ValuetoMap = txtSuppCode.Text.Trim
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Custom info is rewritten first: existing rows are deleted, the form's current values are
    ''' collected, and they are inserted again. This happens before EntryValidation, so it runs even
    ''' when validation returns -1 and nothing else is saved.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim objCusinfoOp As New clsCustomInfoOp
        Dim Array As New ArrayList

        'Custom layout
        objCusinfoOp.DeleteCustomInfo(clsSupplier.SupplierCustomInfo_const_Table_name, gDBSetting)
        Array = objCusinfoOp.UpdateCustomInfo(clsSupplier.SupplierCustomInfo_const_Table_name, Me)
        objCusinfoOp.InsertCustomInfo(Array, gDBSetting)


        'Insert record
        'Prepare the data
        If EntryValidation() <> -1 Then

            ' Each lookup and combo value below falls back to an empty string when its EditValue
            ' is Nothing, so those columns get text rather than a null.
            Dim objSupp As New clsSupplier.SupplierTable


            'Assign object value to save 
            'Table
            objSupp.strSuppCode = txtSuppCode.Text.Trim
            objSupp.strSuppName = txtSuppName.Text.Trim
            If LookUpSuppGroup.EditValue IsNot Nothing Then
                objSupp.strSuppGroup = LookUpSuppGroup.EditValue.ToString
            Else
                objSupp.strSuppGroup = String.Empty
            End If


            If LookUpPaymentTerm.EditValue IsNot Nothing Then
                objSupp.strPaymentTerm = LookUpPaymentTerm.EditValue.ToString
            Else
                objSupp.strPaymentTerm = String.Empty
            End If


            If LookUpCurrency.EditValue IsNot Nothing Then
                objSupp.strSuppCurr = LookUpCurrency.EditValue.ToString
            Else
                objSupp.strSuppCurr = String.Empty
            End If
            objSupp.strStreet1 = txtAddress1.Text.Trim
            objSupp.strStreet2 = txtAddress2.Text.Trim
            objSupp.strStreet3 = txtAddress3.Text.Trim
            objSupp.strStreet4 = txtAddress4.Text.Trim
            objSupp.strCity = txtCity.Text.Trim
            If cmbCountry.EditValue Is Nothing Then
                objSupp.strCountry = String.Empty
            Else
                objSupp.strCountry = cmbCountry.EditValue.ToString.Trim
            End If

            If cmbState.EditValue Is Nothing Then
                objSupp.strState = String.Empty
            Else
                objSupp.strState = cmbState.EditValue.ToString.Trim
            End If

            objSupp.strPostCode = txtPostCode.Text.Trim


            ' Phone and fax are stored as prefix and number joined by a hyphen. For example, '03'
            ' and '1234567' give '03-1234567', and two empty boxes still give '-'.
            objSupp.strPhoneNo = txtPhoneStart.Text.Trim & "-" & txtPhoneNo.Text.Trim
            objSupp.strFaxNo = txtfaxStart.Text.Trim & "-" & txtFaxNo.Text.Trim
            objSupp.strContactPerson = txtContactPerson.Text.Trim
            objSupp.strContactEmail = txtEmail.Text.Trim
            objSupp.strContactPosition = txtPosition.Text.Trim
            objSupp.strUrl = txtSuppURL.Text.Trim
            objSupp.intCompanyID = gCompanyID
            objSupp.intStatusID = 1

            'Reserve Col
            objSupp.StrReserveCol1 = reserve_col1.Text.ToString.Trim
            objSupp.StrReserveCol2 = reserve_col2.Text.ToString.Trim
            objSupp.StrReserveCol3 = reserve_col3.Text.ToString.Trim
            objSupp.StrReserveCol4 = reserve_col4.Text.ToString.Trim
            objSupp.StrReserveCol5 = reserve_col5.Text.ToString.Trim
            objSupp.StrReserveCol6 = reserve_col6.Text.ToString.Trim
            objSupp.StrReserveCol7 = reserve_col7.Text.ToString.Trim
            objSupp.StrReserveCol8 = reserve_col8.Text.ToString.Trim
            objSupp.bReserveCol9 = reserve_col9.Checked
            objSupp.bReserveCol10 = reserve_col10.Checked
            ' Reserve dates 11 and 12 are stored as text in gDateFormat, or as an empty string
            ' when the editor holds no value.
            If reserve_col11.EditValue Is Nothing Then
                objSupp.dtReserveCol11 = String.Empty
            Else
                objSupp.dtReserveCol11 = Format(reserve_col11.DateTime, gDateFormat)
            End If
            If reserve_col12.EditValue Is Nothing Then
                objSupp.dtReserveCol12 = String.Empty
            Else
                objSupp.dtReserveCol12 = Format(reserve_col12.DateTime, gDateFormat)
            End If

            objSupp.StrReserveCol13 = Convert.ToDouble(reserve_col13.Value)
            objSupp.StrReserveCol14 = Convert.ToDouble(reserve_col14.Value)
            objSupp.StrReserveCol15 = reserve_col15.Text.ToString.Trim

            ' Ship to Supplier
            objSupp.ShipCompany = txtShipCompName.Text.Trim
            objSupp.ShipAddress1 = txtShipAddress1.Text.Trim
            objSupp.ShipAddress2 = txtShipAddress2.Text.Trim
            objSupp.ShipAddress3 = txtShipAddress3.Text.Trim
            objSupp.ShipAddress4 = txtShipAddress4.Text.Trim
            objSupp.ShipCity = txtShipCity.Text.Trim
            ' Ship country is taken from the combo's display Text, while the main country above
            ' uses EditValue.
            objSupp.ShipCountry = cmbShipCountry.Text.Trim
            objSupp.ShipPhoneNo = txtShipPhoneNO.Text.Trim
            objSupp.ShipPostCode = txtShipPostCode.Text.Trim
            objSupp.ShipState = txtShipState.Text.Trim
            objSupp.ShipContactPerson = txtShipContactPerson.Text.Trim
            ' The same-as-address checkbox is stored as the flag 'Y' or 'N'.
            If chkCheckSameAsCompanyAddress.Checked = True Then
                objSupp.SameasAddress = "Y"
            Else
                objSupp.SameasAddress = "N"
            End If

            '--------------------------------------------------
            'Related child table 
            '--------------------------------------------------
            Dim decDailyCurrencyRate As Double = 0


            ' A rate is looked up only when a non-blank currency is chosen. The lookup uses that
            ' currency, gRateDate and this company.
            If LookUpCurrency.EditValue IsNot Nothing Then


                If Len(Trim(LookUpCurrency.EditValue.ToString)) > 0 Then
                    decDailyCurrencyRate = getTodayCurrencyRate(gDBSetting, LookUpCurrency.EditValue.ToString, gRateDate, gCompanyID)
                End If
            End If


            ' A missing or zero rate falls back to 1, which leaves prices unchanged. Example: an
            ' item price of 10 with a rate of 4.2 is stored as a local price of 42; with no rate
            ' it stays 10.
            If decDailyCurrencyRate = 0 Then decDailyCurrencyRate = 1

            ' When the supplier-item table is absent or has no rows, a single Header row is queued
            ' instead, carrying only the company and supplier code. Otherwise one Child row is
            ' queued for each row that is not deleted.
            If dsSupplierItem.Tables(clsSupplier.SupplierItem_const_Table_name) IsNot Nothing Then

                If dsSupplierItem.Tables(clsSupplier.SupplierItem_const_Table_name).Rows.Count > 0 Then
                    For Each objRow As DataRow In dsSupplierItem.Tables(clsSupplier.SupplierItem_const_Table_name).Rows

                        ' Deleted rows are skipped because their current values can no longer be
                        ' read through Item.
                        If objRow.RowState <> DataRowState.Deleted Then
                            Dim objSuppItem As New clsSupplier.SupplierItemTable

                            objSuppItem.intCompanyID = gCompanyID
                            objSuppItem.strSuppCode = txtSuppCode.Text.Trim
                            objSuppItem.intItemID = objRow.Item(clsSupplier.SupplierItem_Col_ItemID).ToString
                            ' The grid price is converted with the rate chosen above, and
                            ' GetDouble reads the stored price cell.
                            objSuppItem.LocalItemPrice = GetDouble(objRow.Item(clsSupplier.SupplierItem_Col_ItemPrice)) * decDailyCurrencyRate

                            objSuppItem.ItemUOM = GetString(objRow.Item(clsSupplier.SupplierItem_Col_UOM))

                            objSuppItem.strType = "Child"

                            objSupplier.AddSupplierItemRow(objSuppItem)

                        End If

                    Next
                Else
                    Dim objSuppItem As New clsSupplier.SupplierItemTable
                    objSuppItem.intCompanyID = gCompanyID
                    objSuppItem.strSuppCode = txtSuppCode.Text.Trim
                    objSuppItem.strType = "Header"
                    objSupplier.AddSupplierItemRow(objSuppItem)
                End If

            Else
                Dim objSuppItem As New clsSupplier.SupplierItemTable
                objSuppItem.intCompanyID = gCompanyID
                objSuppItem.strSuppCode = txtSuppCode.Text.Trim
                objSuppItem.strType = "Header"
                objSupplier.AddSupplierItemRow(objSuppItem)
            End If


            ' New, SaveAndNew and Copy insert a record. Edit updates the record whose SupplierID
            ' comes from drCurrent, so drCurrent must be set in that mode.
            If Mode = cMod_NewEntry Or Mode = cMod_SaveAndNew Or Mode = cMod_Copy Then

                ' The supplier row is queued beside the item rows queued above. Save then returns
                ' a status string, which is compared against the message constants below.
                objSupplier.AddInsertRow(objSupp)
                Dim strMessage As String = objSupplier.Save


                ' Each failure status listed here shows the same save-failed message and exits,
                ' leaving the form open and skipping SaveUpdateEstock and Close.
                If strMessage = cMessage_Error Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf strMessage = cMessage_NameDuplicate Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf strMessage = cMessage_NameMissing Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf strMessage = cMessage_OK Then

                    ' blnSaved is set only on this successful insert path.
                    blnSaved = True
                    ' The supplier count is raised only on the insert path, not on edit.
                    gMainForm.SetSuppCount(1)
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            ElseIf Mode = cMod_Edit Then

                ' The key is read from drCurrent, the row the form is editing. The item rows
                ' queued above are sent with this update.
                objSupp.intSupplierID = drCurrent.Item("SupplierID").ToString
                objSupplier.AddUpdateRow(objSupp)

                Dim strMessage As String = objSupplier.Update()

                ' As on the insert path, each listed failure shows the save-failed message and
                ' exits before the list is refreshed or the form closes.
                If strMessage = cMessage_DuplicateEntry Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf strMessage = cMessage_Error Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf strMessage = cMessage_NameDuplicate Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf strMessage = cMessage_OK Then

                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

            'In order to make the Updated report be able to load the updated information just being saved,
            'eStock objects need to change too. So that the Summary report would display the right information.
            Call SaveUpdateEstock()

            ' The form closes only when validation has passed and no failure status ended the
            ' handler early.
            Me.Close()
        End If


    End Sub


    ''' <summary>
    ''' Copies the saved values into dsSupplierList.Tables(0) without reloading it. For New and
    ''' SaveAndNew, GetIDValue is passed the supplier code and company to get the new ID, and it is
    ''' called only after the save has returned. The new row is then accepted, so it does not stay
    ''' marked as a pending addition.
    ''' </summary>
    Private Sub SaveUpdateEstock()

        If Mode = cMod_SaveAndNew Or Mode = cMod_NewEntry Then
            'Insert 
            Dim drSupplier As DataRow = dsSupplierList.Tables(0).NewRow
            drSupplier(clsSupplier.Supplier_Col_SuppID) = GetIDValue(gDBSetting, clsSupplier.Supplier_const_Table_name, txtSuppCode.Text.Trim, gCompanyID)
            PopulateRowRecord(drSupplier)
            dsSupplierList.Tables(0).Rows.Add(drSupplier)
            dsSupplierList.AcceptChanges()
        ElseIf Mode = cMod_Edit Then

            ' drCurrent is refreshed from the form first. LoadDataRow then finds the matching row
            ' by the table's primary key and overwrites both its current and original values; if
            ' no row matches, it adds one.
            If dsSupplierList IsNot Nothing Then
                PopulateRowRecord(drCurrent)
                dsSupplierList.Tables(0).LoadDataRow(drCurrent.ItemArray, LoadOption.OverwriteChanges)
            End If
        ElseIf Mode = cMod_Copy Then
            If drCurrent IsNot Nothing Then
                ' The copy is added as a new row built from drCurrent's values, given the new
                ' supplier's ID and refreshed from the form.
                Dim dr As DataRow = dsSupplierList.Tables(0).NewRow()
                dr.ItemArray = drCurrent.ItemArray
                dr(clsSupplier.Supplier_Col_SuppID) = GetIDValue(gDBSetting, clsSupplier.Supplier_const_Table_name, txtSuppCode.Text.Trim, gCompanyID)
                PopulateRowRecord(dr)
                ' Unlike the insert path, AcceptChanges is not called here, so this row keeps the
                ' Added state.
                dsSupplierList.Tables(0).Rows.Add(dr)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes only the code, name, group, payment term, currency, address, phone, fax, contact and
    ''' post code columns; reserve and ship-to values are not copied into the list row. It uses the
    ''' same empty-string fallbacks and hyphen joining as cmdSave_Click, so the list row matches
    ''' what was saved. It does nothing when dr is Nothing.
    ''' </summary>
    Private Sub PopulateRowRecord(ByRef dr As DataRow)
        If dr IsNot Nothing Then
            dr(Table.SUPPLIER.C_SUPP_CODE) = txtSuppCode.Text.Trim
            dr(clsSupplier.Supplier_Col_suppName) = txtSuppName.Text.Trim

            If LookUpSuppGroup.EditValue IsNot Nothing Then
                dr(clsSupplier.Supplier_Col_suppGroup) = LookUpSuppGroup.EditValue.ToString
            Else
                dr(clsSupplier.Supplier_Col_suppGroup) = String.Empty
            End If

            If LookUpPaymentTerm.EditValue IsNot Nothing Then
                dr(clsSupplier.Supplier_Col_PaymentTerm) = LookUpPaymentTerm.EditValue.ToString
            Else
                dr(clsSupplier.Supplier_Col_PaymentTerm) = String.Empty
            End If

            If LookUpCurrency.EditValue IsNot Nothing Then
                dr(clsSupplier.Supplier_Col_SuppCurr) = LookUpCurrency.EditValue.ToString
            Else
                dr(clsSupplier.Supplier_Col_SuppCurr) = String.Empty
            End If


            dr(clsSupplier.Supplier_Col_Address1) = txtAddress1.Text.Trim
            dr(clsSupplier.Supplier_Col_Address2) = txtAddress2.Text.Trim
            dr(clsSupplier.Supplier_Col_Address3) = txtAddress3.Text.Trim
            dr(clsSupplier.Supplier_Col_Address4) = txtAddress4.Text.Trim
            dr(clsSupplier.Supplier_Col_City) = txtCity.Text.Trim
            If cmbCountry.EditValue Is Nothing Then
                dr(clsSupplier.Supplier_Col_Country) = String.Empty
            Else
                dr(clsSupplier.Supplier_Col_Country) = cmbCountry.EditValue.ToString.Trim
            End If
            If cmbState.EditValue Is Nothing Then
                dr(clsSupplier.Supplier_Col_State) = String.Empty
            Else
                dr(clsSupplier.Supplier_Col_State) = cmbState.EditValue.ToString.Trim
            End If
            dr(clsSupplier.Supplier_Col_PhoneNo) = txtPhoneStart.Text.Trim & "-" & txtPhoneNo.Text.Trim
            dr(clsSupplier.Supplier_Col_FaxNo) = txtfaxStart.Text.Trim & "-" & txtFaxNo.Text.Trim
            dr(clsSupplier.Supplier_Col_ContactPerson) = txtContactPerson.Text.Trim
            dr(clsSupplier.Supplier_Col_ContactEmail) = txtEmail.Text.Trim
            dr(clsSupplier.Supplier_Col_ContactPosition) = txtPosition.Text.Trim
            dr(clsSupplier.Supplier_Col_PostCode) = txtPostCode.Text.Trim

        End If

    End Sub

    ''' <summary>
    ''' Opens the layout's customization form, which can be reached only when Load enabled this
    ''' button.
    ''' </summary>
    Private Sub sbCustomization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbCustomization.Click

        LayoutControlSupplierCustomInfo.ShowCustomizationForm()

    End Sub



End Class
