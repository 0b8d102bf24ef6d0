' Loads one supplier's stored details into the form's editors, binds that supplier's item list to
' a grid, and saves the custom-info layout when the form closes. GetSupplierDetail fetches a
' DataSet into mSupplierDS using the id in mSupplierRow. It fills the editors from the first row
' of its first table, then calls CreateItemSuppTableStyle. That method reads the item table from
' the same mSupplierDS, so it depends on GetSupplierDetail having filled it first. Closing through
' cmdClose raises FormClosing, which hides the tooltip and stores the layout for the current user.
Imports Chronos.EStockCard.MasterSetupMiscFunc
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class XtraFrmSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Most fields are written only when the stored text is non-empty, so an empty column leaves
    ''' the editor holding whatever it showed before. Group, payment term and currency are the
    ''' exception: they are always reset, the first two to Nothing and currency to an empty string.
    ''' </summary>
    Private Sub GetSupplierDetail()

        Dim strTemp As String() 'Phone/Fax

        If Not txtSuppCode.Text.Trim = String.Empty Then
            ' Precondition: mSupplierRow must hold an "i_id" that converts to Integer. Only a
            ' non-blank supplier code triggers the lookup; otherwise the editors are left
            ' untouched.
            mSupplierDS = Common.LookupSupplierDetail(strDatabase, CInt(mSupplierRow("i_id")))
            If mSupplierDS.Tables(0).Rows.Count > 0 Then
                With mSupplierDS.Tables(0).Rows(0)
                    If Not .Item("name").ToString = String.Empty Then txtSuppName.Text = .Item("name").ToString
                    If Not .Item("address1").ToString = String.Empty Then txtAddress1.Text = .Item("address1").ToString
                    If Not .Item("address2").ToString = String.Empty Then txtAddress2.Text = .Item("address2").ToString
                    If Not .Item("address3").ToString = String.Empty Then txtAddress3.Text = .Item("address3").ToString
                    If Not .Item("address4").ToString = String.Empty Then txtAddress4.Text = .Item("address4").ToString
                    If Not .Item("city").ToString = String.Empty Then txtCity.Text = .Item("city").ToString
                    If Not .Item("state").ToString = String.Empty Then cmbState.EditValue = .Item("state").ToString
                    If Not .Item("group_id").ToString = String.Empty Then
                        LookUpSuppGroup.EditValue = .Item("group_id").ToString
                    Else
                        LookUpSuppGroup.EditValue = Nothing
                    End If

                    If Not .Item("term_id").ToString.Trim = String.Empty Then
                        LookUpPaymentTerm.EditValue = .Item("term_id").ToString
                    Else
                        LookUpPaymentTerm.EditValue = Nothing
                    End If

                    ''LookUpCurrency
                    If Not .Item("currency_id").ToString = String.Empty Then
                        LookUpCurrency.EditValue = .Item("currency_id").ToString
                    Else
                        LookUpCurrency.EditValue = String.Empty
                    End If

                    If Not .Item("url").ToString = String.Empty Then txtSuppURL.Text = .Item("url").ToString
                    If Not .Item("postcode").ToString = String.Empty Then txtPostCode.Text = .Item("postcode").ToString
                    If Not .Item("Country").ToString = String.Empty Then cmbCountry.EditValue = .Item("Country").ToString

                    'phone/fax
                    If Not .Item("phone").ToString = String.Empty Then
                        ' Phone is stored as "prefix/number". Splitting "12/3456" puts "12" in
                        ' txtPhoneStart and "3456" in txtPhoneNo. Text with no slash fills only
                        ' the prefix box, and any pieces after the second are dropped.
                        strTemp = .Item("phone").ToString.Split("/".ToCharArray)
                        If strTemp.Length > 0 Then txtPhoneStart.Text = strTemp(0).ToString()
                        If strTemp.Length > 1 Then txtPhoneNo.Text = strTemp(1).ToString()
                    End If

                    If Not .Item("fax").ToString = String.Empty Then
                        ' Fax uses the same "prefix/number" split as phone.
                        strTemp = .Item("fax").ToString.Split("/".ToCharArray)
                        If strTemp.Length > 0 Then txtfaxStart.Text = strTemp(0).ToString()
                        If strTemp.Length > 1 Then txtFaxNo.Text = strTemp(1).ToString()
                    End If
                    If Not .Item("contact_person").ToString = String.Empty Then txtContactPerson.Text = .Item("contact_person").ToString
                    If Not .Item("email").ToString = String.Empty Then txtEmail.Text = .Item("email").ToString
                    If Not .Item("position").ToString = String.Empty Then txtPosition.Text = .Item("position").ToString

                    'eStockCard Supplier Custom Info
                    If Not .Item("reserve_col1").ToString = String.Empty Then reserve_col1.Text = .Item("reserve_col1").ToString
                    If Not .Item("reserve_col2").ToString = String.Empty Then reserve_col2.Text = .Item("reserve_col2").ToString
                    If Not .Item("reserve_col3").ToString = String.Empty Then reserve_col3.Text = .Item("reserve_col3").ToString
                    If Not .Item("reserve_col4").ToString = String.Empty Then reserve_col4.Text = .Item("reserve_col4").ToString
                    If Not .Item("reserve_col5").ToString = String.Empty Then reserve_col5.Text = .Item("reserve_col5").ToString
                    If Not .Item("reserve_col6").ToString = String.Empty Then reserve_col6.Text = .Item("reserve_col6").ToString
                    If Not .Item("reserve_col7").ToString = String.Empty Then reserve_col7.Text = .Item("reserve_col7").ToString
                    If Not .Item("reserve_col8").ToString = String.Empty Then reserve_col8.Text = .Item("reserve_col8").ToString
                    If Not .Item("reserve_col9").ToString = String.Empty Then
                        ' The text is compared with the Boolean True, so VB converts the string to
                        ' Boolean for the test. Stored "True" checks the box and "False" clears
                        ' it.
                        If .Item("reserve_col9").ToString = True Then
                            reserve_col9.Checked = True
                        Else
                            reserve_col9.Checked = False
                        End If
                    End If
                    If Not .Item("reserve_col10").ToString = String.Empty Then
                        'Added on 16/03/2011
                        If .Item("reserve_col10").ToString = True Then
                            reserve_col10.Checked = True
                        Else
                            reserve_col10.Checked = False
                        End If
                    End If
                    If Not .Item("reserve_col11").ToString = String.Empty Then
                        ' IsDate guards the assignment, so non-date text leaves the date editor
                        ' unchanged rather than being forced into DateTime.
                        If IsDate(.Item("reserve_col11")) Then reserve_col11.DateTime = .Item("reserve_col11")
                    End If
                    If Not .Item("reserve_col12").ToString = String.Empty Then
                        If IsDate(.Item("reserve_col12")) Then reserve_col12.DateTime = .Item("reserve_col12")
                    End If
                    ' Value receives the text form of the column; any conversion is left to the
                    ' editor.
                    If Not .Item("reserve_col13").ToString = String.Empty Then reserve_col13.Value = .Item("reserve_col13").ToString
                    If Not .Item("reserve_col14").ToString = String.Empty Then reserve_col14.Value = .Item("reserve_col14").ToString
                    If Not .Item("reserve_col15").ToString = String.Empty Then reserve_col15.Text = .Item("reserve_col15").ToString


                    '==Start Logic Setup for Shipping Address are same as Company Address== 

                    If Common.GetString(.Item("ship_id")) = "1" Then
                        Me.chkCheckSameAsCompanyAddress.Checked = True
                    Else
                        Me.chkCheckSameAsCompanyAddress.Checked = False
                    End If

                    ' Unlike the fields above, the shipping fields are assigned without an empty
                    ' check, so each shipping editor is overwritten even when its stored value is
                    ' empty.
                    txtShipAddress1.EditValue = Common.GetString(.Item("ship_address1"))
                    txtShipAddress2.EditValue = Common.GetString(.Item("ship_address2"))
                    txtShipAddress3.EditValue = Common.GetString(.Item("ship_address3"))
                    txtShipAddress4.EditValue = Common.GetString(.Item("ship_address4"))
                    txtShipCompName.EditValue = Common.GetString(.Item("ship_name"))
                    txtShipCity.EditValue = Common.GetString(.Item("ship_city"))
                    txtShipPostCode.EditValue = Common.GetString(.Item("ship_postcode"))
                    txtShipState.EditValue = Common.GetString(.Item("ship_state"))
                    cmbShipCountry.EditValue = Common.GetString(.Item("ship_country"))
                    txtShipPhoneNO.EditValue = Common.GetString(.Item("ship_phone"))
                    txtShipContactPerson.EditValue = Common.GetString(.Item("ship_contact_person"))

                    '==End ==

                End With
            End If
        End If
        ' Runs whether or not the code was blank or a row was found, so the item grid is rebuilt
        ' on every call.
        CreateItemSuppTableStyle()

    End Sub

    ''' <summary>
    ''' Binds the supplier's item table to GridCtrlSellItem through ItemSuppTvDS and sets captions,
    ''' visibility and editability. Only the price column stays editable.
    ''' </summary>
    Protected Sub CreateItemSuppTableStyle()
        Dim dataViewItemSupp As DataView
        Dim dataViewItemSuppManager As DataViewManager

        ' When the item table exists and has rows, a copy is added, so edits in the grid change
        ' ItemSuppTvDS rather than mSupplierDS.
        If mSupplierDS.Tables(strSupplierItemView) IsNot Nothing AndAlso mSupplierDS.Tables(strSupplierItemView).Rows.Count > 0 Then
            ItemSuppTvDS.Tables.Add(mSupplierDS.Tables(strSupplierItemView).Copy)
        Else
            ' With no item rows, an empty six-column table is built instead. This keeps the
            ' positional column settings below valid: index 0 is the hidden key, 2 and 3 are the
            ' item columns, and 5 is the price.
            ItemSuppTvDS.Tables.Clear()
            ItemSuppTvDS.Tables.Add("ItemSupp")
            ItemSuppTvDS.Tables(0).Columns.Add(BcUtility.TCol, GetType(System.Int32))
            ItemSuppTvDS.Tables(0).Columns.Add("itemcode")
            ItemSuppTvDS.Tables(0).Columns.Add(strSupplierItemDescription)
            ItemSuppTvDS.Tables(0).Columns.Add(strSupplierItemCode, GetType(System.Int32))
            ItemSuppTvDS.Tables(0).Columns.Add(strSupplierItemName)
            ItemSuppTvDS.Tables(0).Columns.Add(strSupplierItemSellPrice, GetType(System.Double))

        End If
        ' Marks everything as unchanged, so later grid edits are the only pending changes in
        ' ItemSuppTvDS.
        ItemSuppTvDS.AcceptChanges()
        dataViewItemSuppManager = New DataViewManager(ItemSuppTvDS)
        ' The view is looked up by strSupplierItemView, so the bound table must carry that name.
        dataViewItemSupp = dataViewItemSuppManager.CreateDataView(ItemSuppTvDS.Tables(strSupplierItemView))
        GridCtrlSellItem.DataSource = dataViewItemSupp
        ' Widths are fitted while all columns are still visible, before columns 0 and 3 are
        ' hidden.
        GridViewItemSupp.BestFitColumns()
        GridViewItemSupp.Columns(0).Visible = False
        GridViewItemSupp.Columns(0).OptionsColumn.ShowInCustomizationForm = False
        ' These captions go by position, so they assume the column order shown in the fallback
        ' schema.
        GridViewItemSupp.Columns(2).Caption = "Item Code"
        GridViewItemSupp.Columns(3).Caption = "Item Name"
        GridViewItemSupp.Columns(3).Visible = False
        GridViewItemSupp.Columns(3).OptionsColumn.ShowInCustomizationForm = False

        ' Set by field name only when the column exists, since the copied table's columns come
        ' from the lookup.
        If GridViewItemSupp.Columns.ColumnByFieldName("item_description") IsNot Nothing Then
            GridViewItemSupp.Columns("item_description").Caption = "Item Description"
        End If
        If GridViewItemSupp.Columns.ColumnByFieldName(strSupplierItemSellPrice) IsNot Nothing Then
            GridViewItemSupp.Columns(strSupplierItemSellPrice).Caption = "Supplier Price"
            GridViewItemSupp.Columns(strSupplierItemSellPrice).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            GridViewItemSupp.Columns(strSupplierItemSellPrice).DisplayFormat.FormatString = strAmountFormat
        End If


        ' Every column except the sell price is made read-only. The field name is trimmed before
        ' the comparison, so padding on the name does not make a column editable.
        For Each sellColumn As GridColumn In GridViewItemSupp.Columns
            If Not sellColumn.FieldName.Trim = strSupplierItemSellPrice Then sellColumn.OptionsColumn.AllowEdit = False
        Next

    End Sub

    ''' <summary>
    ''' Close raises FormClosing below, which saves the layout.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns a minimised or maximised form to normal size.
    ''' </summary>
    Private Sub XtraFrmSupplier_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Normal
    End Sub


    Private Sub XtraFrmSupplier_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The hint is hidden first so it does not stay on screen after the form is gone.
        ToolTipSupplier.HideHint()
        ' Stores the custom-info layout under the key "form_supp_customization" for the current
        ' user id, passing BcUtility.Encrypt. Nothing here cancels the close.
        SaveUserLayout(LayoutControlSupplierCustomInfo, "form_supp_customization", CurrentUser.UserID, BcUtility.Encrypt)
    End Sub

End Class
