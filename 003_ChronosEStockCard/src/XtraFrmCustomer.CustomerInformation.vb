' Fills the customer form's editors from stored customer data when the form opens. InitializeData
' sets the caption from the EstrFromWhere mode. For every mode but "New" it also copies Cu_Code
' from EobjInfo into txtcustCode and, if CustomerID is missing, resolves it from that code. It
' then calls GetCustInformation, which reads the customer's detail row by that ID and copies its
' columns into the controls. The load depends on this order, because GetCustInformation skips the
' database read when txtcustCode is empty and reads the ID back from EobjInfo.
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmCustomer
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Compares the mode with exact, case-sensitive strings; a value other than the four handled
    ''' leaves the caption unset and loads nothing.
    ''' </summary>
    Private Sub InitializeData()
        If EstrFromWhere = "New" Then
            Me.Text = My.Resources.String_XtraFrmCustomer_New_Customer_Text
            ' Nothing here fills txtcustCode, so the detail load in GetCustInformation runs only
            ' if the box already holds text; the item-sell style is set up either way.
            GetCustInformation()
        ElseIf EstrFromWhere = "Modify" Then
            If EobjInfo IsNot Nothing Then
                Me.txtcustCode.Text = EobjInfo("Cu_Code").ToString
                ' A DBNull and a blank string both count as a missing ID. GetIDValue resolves it
                ' from the customer code on the shared connection and transaction, and the result
                ' is written back into EobjInfo as text so GetCustInformation can convert it with
                ' CInt.
                If Convert.IsDBNull(EobjInfo("CustomerID")) OrElse (EobjInfo("CustomerID").ToString.Trim = String.Empty) Then
                    EobjInfo("CustomerID") = CStr(GetIDValue(g_dbConn, "CustomerID", EobjInfo("Cu_Code").ToString, g_dbTrans))
                End If
            End If
            Me.Text = My.Resources.String_XtraFrmCustomer_Modify_Customer_Text
            Me.GetCustInformation()
            ' Locks the code box only when a code was loaded, so an existing customer's code
            ' cannot be edited; an empty box stays editable.
            If Not Me.txtcustCode.Text.Trim = String.Empty Then Me.txtcustCode.Enabled = False
        ElseIf EstrFromWhere = "NewVoucher" Then
            ' Uses the "new customer" caption but preloads the record the same way as Modify, and
            ' leaves the code box editable afterwards.
            Me.Text = My.Resources.String_XtraFrmCustomer_New_Customer_Text
            If EobjInfo IsNot Nothing Then
                Me.txtcustCode.Text = EobjInfo("Cu_Code").ToString
                If Convert.IsDBNull(EobjInfo("CustomerID")) OrElse (EobjInfo("CustomerID").ToString.Trim = String.Empty) Then
                    EobjInfo("CustomerID") = CStr(GetIDValue(g_dbConn, "CustomerID", EobjInfo("Cu_Code").ToString, g_dbTrans))
                End If
            End If
            Me.GetCustInformation()
        ElseIf EstrFromWhere = "ReUse" Then
            ' Same loading steps as Modify, with the reuse caption, and the code box is again
            ' locked once a code is present.
            Me.Text = My.Resources.String_XtraFrmCustomer_Reuse_Customer_Text
            If EobjInfo IsNot Nothing Then
                Me.txtcustCode.Text = EobjInfo("Cu_Code").ToString
                If Convert.IsDBNull(EobjInfo("CustomerID")) OrElse (EobjInfo("CustomerID").ToString.Trim = String.Empty) Then
                    EobjInfo("CustomerID") = CStr(GetIDValue(g_dbConn, "CustomerID", EobjInfo("Cu_Code").ToString, g_dbTrans))
                End If
            End If
            Me.GetCustInformation()
            If Not Me.txtcustCode.Text.Trim = String.Empty Then Me.txtcustCode.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the first row of the customer detail lookup into the form controls, then sets up the
    ''' item-sell table style.
    ''' </summary>
    Private Sub GetCustInformation()
        If Not txtcustCode.Text.Trim = String.Empty Then
            ' Needs EobjInfo to hold a numeric CustomerID whenever the code box is non-empty; the
            ' result stays in the form-level eDtsLookup.
            eDtsLookup = LookupCustomerDetail(g_dbConn, CInt(EobjInfo("CustomerID")))

            ' Only the first returned row is used; with no rows every control keeps its current
            ' value.
            If eDtsLookup.Tables(0).Rows.Count > 0 Then
                Dim strPhoneNo() As String
                Dim strFax() As String
                With eDtsLookup.Tables(0).Rows(0)

                    ' An empty column leaves the text box as it was instead of clearing it, unlike
                    ' the three lookups below.
                    If Not .Item("Cu_Edesc").ToString = String.Empty Then Me.txtCustName.Text = .Item("Cu_Edesc").ToString
                    If Not .Item("Address1").ToString = String.Empty Then Me.txtAddress1.Text = .Item("Address1").ToString
                    If Not .Item("Address2").ToString = String.Empty Then Me.txtAddress2.Text = .Item("Address2").ToString
                    If Not .Item("Address3").ToString = String.Empty Then Me.txtAddress3.Text = .Item("Address3").ToString
                    If Not .Item("Address4").ToString = String.Empty Then Me.txtAddress4.Text = .Item("Address4").ToString
                    If Not .Item("City").ToString = String.Empty Then Me.txtCity.Text = .Item("City").ToString
                    If Not .Item("Region").ToString = String.Empty Then Me.cmbState.EditValue = .Item("Region").ToString

                    ' An empty class clears the selection to Nothing, so a stale group is not
                    ' kept.
                    If Not .Item("Class").ToString = String.Empty Then
                        Me.LookUpCustGroup.EditValue = .Item("Class").ToString
                    Else
                        Me.LookUpCustGroup.EditValue = Nothing
                    End If

                    If Not .Item("Payment Terms").ToString = String.Empty Then
                        Me.LookUpPaymentTerm.EditValue = .Item("Payment Terms").ToString
                    Else
                        Me.LookUpPaymentTerm.EditValue = Nothing
                    End If


                    If Not .Item("Currency").ToString = String.Empty Then
                        Me.LookUpCurrency.EditValue = .Item("Currency").ToString
                    Else
                        Me.LookUpCurrency.EditValue = Nothing
                    End If

                    If Not .Item("WebSite").ToString = String.Empty Then Me.txtUrl.Text = .Item("WebSite").ToString
                    If Not .Item("Country").ToString = String.Empty Then Me.cmbCountry.EditValue = .Item("Country").ToString
                    If Not .Item("ZIPCode").ToString = String.Empty Then Me.txtPostCode.Text = .Item("ZIPCode").ToString

                    If Not .Item("Telephone").ToString = String.Empty Then
                        ' Splits on the hyphen. For example, "03-1234567" puts "03" into
                        ' txtPhoneStart and "1234567" into txtPhoneno, and a value with no hyphen
                        ' goes entirely into the first box. With more hyphens, as in
                        ' "03-123-4567", the text after the second hyphen is dropped.
                        strPhoneNo = .Item("Telephone").ToString.Split("-".ToCharArray())
                        If strPhoneNo.Length > 0 Then Me.txtPhoneStart.Text = strPhoneNo(0).ToString
                        If strPhoneNo.Length > 1 Then Me.txtPhoneno.Text = strPhoneNo(1).ToString
                    End If

                    If Not .Item("Fax").ToString = String.Empty Then
                        ' Same hyphen split as the telephone number.
                        strFax = .Item("Fax").ToString.Split("-".ToCharArray())
                        If strFax.Length > 0 Then Me.txtfaxStart.Text = strFax(0).ToString
                        If strFax.Length > 1 Then Me.txtfaxno.Text = strFax(1).ToString
                    End If

                    If Not .Item("Attention").ToString = String.Empty Then Me.txtContactPerson.Text = .Item("Attention").ToString
                    If Not .Item("EmailAddress").ToString = String.Empty Then Me.txtEmail.Text = .Item("EmailAddress").ToString
                    If Not .Item("Title").ToString = String.Empty Then Me.txtPosition.Text = .Item("Title").ToString
                    ' Assigned without the empty check, so a missing salesperson overwrites any
                    ' earlier selection with GetString's result.
                    Me.glkSalesPerson.EditValue = GetString(.Item("SalesPersonID"))

                    If Not .Item("ReservedField1").ToString = String.Empty Then Me.reserve_col1.Text = .Item("ReservedField1").ToString
                    If Not .Item("ReservedField2").ToString = String.Empty Then Me.reserve_col2.Text = .Item("ReservedField2").ToString
                    If Not .Item("ReservedField3").ToString = String.Empty Then Me.reserve_col3.Text = .Item("ReservedField3").ToString
                    If Not .Item("ReservedField4").ToString = String.Empty Then Me.reserve_col4.Text = .Item("ReservedField4").ToString
                    If Not .Item("ReservedField5").ToString = String.Empty Then Me.reserve_col5.Text = .Item("ReservedField5").ToString
                    If Not .Item("ReservedField6").ToString = String.Empty Then Me.reserve_col6.Text = .Item("ReservedField6").ToString
                    If Not .Item("ReservedField7").ToString = String.Empty Then Me.reserve_col7.Text = .Item("ReservedField7").ToString
                    If Not .Item("ReservedField8").ToString = String.Empty Then Me.reserve_col8.Text = .Item("ReservedField8").ToString

                    If Not .Item("ReservedField9").ToString = String.Empty Then
                        ' CBool on text accepts "True", "False" or numeric text such as "1"; any
                        ' other non-empty text raises an exception.
                        If CBool(.Item("ReservedField9").ToString()) Then
                            Me.reserve_col9.Checked = True
                        Else
                            Me.reserve_col9.Checked = False
                        End If
                    End If

                    If Not .Item("ReservedField10").ToString = String.Empty Then
                        If CBool(.Item("ReservedField10").ToString()) Then
                            Me.reserve_col10.Checked = True
                        Else
                            Me.reserve_col10.Checked = False
                        End If
                    End If

                    If Not .Item("ReservedField11").ToString = String.Empty Then
                        ' Text that is not a valid date is skipped silently, so the date editor
                        ' keeps its previous value.
                        If IsDate(.Item("ReservedField11")) = True Then
                            Me.reserve_col11.DateTime = CDate(.Item("ReservedField11"))
                        End If
                    End If

                    If Not .Item("ReservedField12").ToString = String.Empty Then
                        If IsDate(.Item("ReservedField12")) = True Then
                            Me.reserve_col12.DateTime = CDate(.Item("ReservedField12"))
                        End If
                    End If

                    ' Unlike the date fields, these are not validated first, so non-numeric text
                    ' makes CDec raise an exception.
                    If Not .Item("ReservedField13").ToString = String.Empty Then Me.reserve_col13.Value = CDec(.Item("ReservedField13").ToString)
                    If Not .Item("ReservedField14").ToString = String.Empty Then Me.reserve_col14.Value = CDec(.Item("ReservedField14").ToString)


                    If Not .Item("ReservedField15").ToString = String.Empty Then Me.reserve_col15.Text = .Item("ReservedField15").ToString


                    ' The check box is ticked only when the stored flag equals the CHECKED
                    ' constant; any other value, including empty, unticks it.
                    If GetString(.Item("IsShipCompSameAsCompAddress")) = CHECKED Then
                        Me.chkCheckSameAsCompanyAddress.Checked = True
                    Else
                        Me.chkCheckSameAsCompanyAddress.Checked = False
                    End If

                    ' The shipping fields are all assigned through GetString without an empty
                    ' check, so blank columns overwrite what the editors held.
                    Me.txtShipAddress1.EditValue = GetString(.Item("ShipAddress1"))
                    Me.txtShipAddress2.EditValue = GetString(.Item("ShipAddress2"))
                    Me.txtShipAddress3.EditValue = GetString(.Item("ShipAddress3"))
                    Me.txtShipAddress4.EditValue = GetString(.Item("ShipAddress4"))

                    Me.txtShipCompName.EditValue = GetString(.Item("ShipCompName"))
                    Me.txtShipCity.EditValue = GetString(.Item("ShipCity"))
                    Me.txtShipPostCode.EditValue = GetString(.Item("ShipZipCode"))
                    Me.txtShipState.EditValue = GetString(.Item("ShipState"))
                    Me.cmbShipCountry.EditValue = GetString(.Item("ShipCountry"))
                    Me.txtShipPhoneNO.EditValue = GetString(.Item("ShipPhoneNo"))
                    Me.txtShipContactPerson.EditValue = GetString(.Item("ShipPerson"))

                End With
            End If
        End If

        ' Runs whether or not a customer row was loaded.
        CreateItemSellTableStyle()
    End Sub

End Class
