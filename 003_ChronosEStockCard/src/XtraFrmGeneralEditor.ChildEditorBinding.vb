' A data-entry form for several simple master lists, where iEditor selects the list (item
' category, UOM, packing and others) and iPageNo selects the mode. AddNewRow copies the trimmed
' code and description text boxes into myDs.Tables(0). In mode "01" or "1" it creates a new row
' whose id comes from a per-list GetIDValue lookup. Mode "2" overwrites drMas, and mode "3" copies
' drMas into a pending new row. BindDataToChildEditor reads the detail record for drMas's id into
' the fifteen reserve_col controls, and CheckLanguage applies language text under a per-list form
' key. iEditor, iPageNo, drMas and myDs must be set before these procedures run.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.Utils

Partial Public Class XtraFrmGeneralEditor
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables Declaration"
    ''' <summary>
    ''' Mode string compared with "01", "1", "2" and "3"; any other value makes AddNewRow change
    ''' nothing.
    ''' </summary>
    Private iPageNo As String
    ''' <summary>
    ''' List key that chooses the id column, detail lookup and language form key; an unmatched key
    ''' sets no id column in AddNewRow.
    ''' </summary>
    Private iEditor As String
    ''' <summary>
    ''' Row being edited or copied; modes "2" and "3" and the detail binding do nothing while it is
    ''' Nothing.
    ''' </summary>
    Private drMas As DataRow
    Private myDs As DataSet
    ''' <summary>
    ''' Result of the last detail lookup; only the first row of its first table is read.
    ''' </summary>
    Private myDsDetail As DataSet
#End Region

#Region "Procedures"
    Private Sub AddNewRow()
        ' For a new record, the id is fetched by trimmed code and company; for example, UOM with
        ' code " KG " looks up "KG" through Getuom_idFromSMUomSetup.
        If iPageNo = "01" Or iPageNo = "1" Then
            Dim newRow As DataRow = myDs.Tables(0).NewRow
            If iEditor = "ITEM_CATEGORY" Then
                newRow("category_id") = GetIDValue(gcn, "Getcategory_idFromSMItemCategory", txtCode.Text.Trim, gsCompanyID)
            ElseIf iEditor = "ITEM_GROUP" Then
                newRow("group_id") = GetIDValue(gcn, "Getgroup_idFromSMItemGroup", txtCode.Text.Trim, gsCompanyID)
            ElseIf iEditor = "PAYMENT_TERM" Then
                newRow("pay_id") = GetIDValue(gcn, "Getpay_idFromSMPayment", txtCode.Text.Trim, gsCompanyID)
            ElseIf iEditor = "SHIPPING_METHOD" Then
                newRow("shipment_method_id") = GetIDValue(gcn, "Getshipment_method_idFromSMShipMethod", txtCode.Text.Trim, gsCompanyID)
            ElseIf iEditor = "SHIPPING_TERM" Then
                newRow("shipment_term_id") = GetIDValue(gcn, "Getshipment_term_idFromSMShipTerm", txtCode.Text.Trim, gsCompanyID)
            ElseIf iEditor = "UOM" Then
                newRow("uom_id") = GetIDValue(gcn, "Getuom_idFromSMUomSetup", txtCode.Text.Trim, gsCompanyID)
            ElseIf iEditor = "PACKING" Then
                newRow("pack_id") = GetIDValue(gcn, "Getpack_idFromSMPack", txtCode.Text.Trim, gsCompanyID)
            ElseIf iEditor = "SR_TYPE" Then
                newRow("sr_type_id") = GetIDValue(gcn, "Getsr_type_idFromarSRType", txtCode.Text.Trim, gsCompanyID)
            End If
            newRow("code") = txtCode.Text.Trim
            newRow("desc") = txtDesc.Text.Trim
            myDs.Tables(0).Rows.Add(newRow)
            ' Marks the whole table, including the new row, as Unchanged, so later change tracking
            ' does not report this row as added.
            myDs.Tables(0).AcceptChanges()
        ElseIf iPageNo = "2" Then
            ' Editing changes drMas itself, then LoadDataRow with OverwriteChanges overwrites the
            ' row with matching primary key or, if no key matches, adds the values as a new row.
            If drMas Is Nothing = False Then
                drMas("code") = txtCode.Text.Trim
                drMas("desc") = txtDesc.Text.Trim
                myDs.Tables(0).LoadDataRow(drMas.ItemArray, LoadOption.OverwriteChanges)
            End If
        ElseIf iPageNo = "3" Then
            If drMas Is Nothing = False Then
                drMas("code") = txtCode.Text.Trim
                drMas("desc") = txtDesc.Text.Trim
                ' Copy mode also edits drMas, then adds a separate row with the same values; it
                ' stays in the Added state because AcceptChanges is not called here.
                Dim newRow As DataRow = myDs.Tables(0).NewRow
                newRow.ItemArray = drMas.ItemArray
                myDs.Tables(0).Rows.Add(newRow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the detail lookup by iEditor and passes drMas's id column as text, so drMas must
    ''' contain the id column for the current list.
    ''' </summary>
    Private Sub BindDataToChildEditor()
        If drMas Is Nothing = False Then
            If iEditor = "SR_TYPE" Then
                myDsDetail = LookupSRTxnTypeDetail(gcn, gsCompanyID, drMas("sr_type_id").ToString)
            ElseIf iEditor = "UOM" Then
                myDsDetail = LookupUOMDetail(gcn, gsCompanyID, drMas("uom_id").ToString)
            ElseIf iEditor = "PACKING" Then
                myDsDetail = LookupPackingDetail(gcn, gsCompanyID, drMas("pack_id").ToString)
            ElseIf iEditor = "ITEM_CATEGORY" Then
                myDsDetail = LookupItemCategoryDetail(gcn, gsCompanyID, drMas("category_id").ToString)
            ElseIf iEditor = "ITEM_GROUP" Then
                myDsDetail = LookupItemGroupDetail(gcn, gsCompanyID, drMas("group_id").ToString)
            ElseIf iEditor = "PAYMENT_TERM" Then
                myDsDetail = LookupPaymentTermDetail(gcn, gsCompanyID, drMas("pay_id").ToString)
            ElseIf iEditor = "SHIPPING_METHOD" Then
                myDsDetail = LookupShippingMethodDetail(gcn, gsCompanyID, drMas("shipment_method_id").ToString)
            ElseIf iEditor = "SHIPPING_TERM" Then
                myDsDetail = LookupShippingTermDetail(gcn, gsCompanyID, drMas("shipment_term_id").ToString)
            End If
            ' With no detail rows the controls are left untouched, and an empty value also skips
            ' its control, so earlier contents stay in place in both cases.
            If myDsDetail.Tables(0).Rows.Count > 0 Then
                Dim drDetail As DataRow = myDsDetail.Tables(0).Rows(0)
                If drDetail("reserve_col1").ToString <> String.Empty Then
                    reserve_col1.Text = drDetail("reserve_col1").ToString
                End If
                If drDetail("reserve_col2").ToString <> String.Empty Then
                    reserve_col2.Text = drDetail("reserve_col2").ToString
                End If
                If drDetail("reserve_col3").ToString <> String.Empty Then
                    reserve_col3.Text = drDetail("reserve_col3").ToString
                End If
                If drDetail("reserve_col4").ToString <> String.Empty Then
                    reserve_col4.Text = drDetail("reserve_col4").ToString
                End If
                If drDetail("reserve_col5").ToString <> String.Empty Then
                    reserve_col5.Text = drDetail("reserve_col5").ToString
                End If
                If drDetail("reserve_col6").ToString <> String.Empty Then
                    reserve_col6.Text = drDetail("reserve_col6").ToString
                End If
                If drDetail("reserve_col7").ToString <> String.Empty Then
                    reserve_col7.Text = drDetail("reserve_col7").ToString
                End If
                If drDetail("reserve_col8").ToString <> String.Empty Then
                    reserve_col8.Text = drDetail("reserve_col8").ToString
                End If
                If drDetail("reserve_col9").ToString <> String.Empty Then
                    ' The text must convert to Boolean, for example "True" or "False"; other text
                    ' raises a cast error.
                    If CType(drDetail("reserve_col9").ToString, Boolean) Then
                        reserve_col9.Checked = True
                    Else
                        reserve_col9.Checked = False
                    End If
                End If
                If drDetail("reserve_col10").ToString <> String.Empty Then
                    If CType(drDetail("reserve_col10").ToString, Boolean) Then
                        reserve_col10.Checked = True
                    Else
                        reserve_col10.Checked = False
                    End If
                End If
                If drDetail("reserve_col11").ToString <> String.Empty Then
                    ' IsDate guards the date fields, so non-date text is skipped silently instead
                    ' of failing.
                    If IsDate(drDetail("reserve_col11")) Then
                        reserve_col11.DateTime = CType(drDetail("reserve_col11"), Date)
                    End If
                End If
                If drDetail("reserve_col12").ToString <> String.Empty Then
                    If IsDate(drDetail("reserve_col12")) Then
                        reserve_col12.DateTime = CType(drDetail("reserve_col12"), Date)
                    End If
                End If
                If drDetail("reserve_col13").ToString <> String.Empty Then
                    ' The numeric fields have no guard: non-numeric text raises a cast error here
                    ' and stops the remaining bindings.
                    reserve_col13.Value = CType(drDetail("reserve_col13").ToString, Decimal)
                End If
                If drDetail("reserve_col14").ToString <> String.Empty Then
                    reserve_col14.Value = CType(drDetail("reserve_col14").ToString, Decimal)
                End If
                If drDetail("reserve_col15").ToString <> String.Empty Then
                    reserve_col15.Text = drDetail("reserve_col15").ToString
                End If
                ' Clears only the local reference; the row stays in myDsDetail.
                drDetail = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds a one-entry list of the form key for the current list; an unmatched iEditor passes an
    ''' empty list.
    ''' </summary>
    Private Sub CheckLanguage()
        Dim lstCtrl As New ArrayList
        lstCtrl.Clear()
        Select Case iEditor
            Case "ITEM_CATEGORY"
                lstCtrl.Add("frmItemCategoryEditor")
            Case "ITEM_GROUP"
                lstCtrl.Add("frmItemGroupEditor")
            Case "PAYMENT_TERM"
                lstCtrl.Add("frmPaymentTermEditor")
            Case "SHIPPING_METHOD"
                lstCtrl.Add("frmShippingMethodEditor")
            Case "SHIPPING_TERM"
                lstCtrl.Add("frmShippingTermEditor")
            Case "UOM"
                lstCtrl.Add("frmUOMEditor")
            Case "PACKING"
                lstCtrl.Add("frmPackingEditor")
            Case "SR_TYPE"
                lstCtrl.Add("frmSRTypeEditor")
        End Select

        ' Sends this form and the key list to the shared language routine, which sets the control
        ' captions.
        bcGlobal.SetCtrlLanguage(Me, lstCtrl)
    End Sub

#End Region

End Class
