' Prepares the sales-return form's data and screen state. It numbers the live master and detail
' rows in one running sequence and seeds a conversion from another sales document through
' SourceConvertInfo. It fills customer fields from a lookup, resets the transaction fields for a
' new entry, loads a stored transaction for viewing, clears the search panel and applies numeric
' masks. The methods share TxnNo, RevTxnNo, rev, dstData, f and SourceConvertInfo.
' InitDefaultValue keeps a pending conversion alive so that InitConvertFromData can use it, and
' every column name comes from a MyXML lookup by index.
Imports Chronos.EStockCard.Customization
Imports eStockCardCustomReport

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Init & Convert Data"

    ''' <summary>
    ''' Numbers rows across both tables with one counter, and currentrow is ByRef so the caller gets
    ''' the next free number back. For example, with currentrow = 1, three qualifying rows in table
    ''' 0 and two live rows in table 1, table 0 gets 1, 2, 3, table 1 gets 4 and 5, and currentrow
    ''' ends at 6. Nothing happens for a null or empty DataSet.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then
                For Each r As DataRow In ds.Tables(0).Rows
                    ' Deleted rows are skipped because reading a deleted DataRow's current values
                    ' throws, and they should not use up a number.
                    If r.RowState = DataRowState.Deleted Then
                        Continue For
                    End If
                    ' A master row is numbered only when the first column is blank and either the
                    ' second is blank or the third is zero. Or (not OrElse) evaluates both sides,
                    ' so both columns must be readable.
                    If Common.GetString(r(MyXML("Column", "Col")(22))) = String.Empty AndAlso (Common.GetString(r(MyXML("Column", "Col")(23))) = String.Empty Or Common.GetInteger(r(MyXML("Column", "Col")(24))) = 0) Then
                        r(MyXML("Column", "Col")(25)) = currentrow
                        currentrow = currentrow + 1
                    End If
                Next
            End If

            If ds.Tables.Count > 1 Then
                For Each r As DataRow In ds.Tables(1).Rows
                    If r.RowState = DataRowState.Deleted Then
                        Continue For
                    End If
                    ' When table 1 lacks the checked column, every detail row is skipped and
                    ' currentrow is left as table 0 left it.
                    If Not ds.Tables(1).Columns.Contains(MyXML("Column", "Col")(27)) Then
                        Continue For
                    End If
                    r(MyXML("Column", "Col")(28)) = currentrow
                    currentrow = currentrow + 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing once SourceConvertInfo.AlreadyConvert is set, or when SourceConvertInfo.FromType matches none of the cases
    ''' below.
    ''' </summary>
    Public Sub InitConvertFromData()
        Dim drToFrom As DataRow

        If SourceConvertInfo.AlreadyConvert = False Then
            ' FromType is matched against module names 0, 1, 2 and 7, and ToType is set to names
            ' 4, 5, 3 and 8 respectively. Each branch fills the same three key columns and differs
            ' only in which converter it calls.
            Select Case SourceConvertInfo.FromType
                Case (MyXML("Transaction", "ModuleName")(0))
                    SourceConvertInfo.ToType = (MyXML("Transaction", "ModuleName")(4))
                    ' NewRow gives a row with table 0's schema that is never added to Rows, so it
                    ' only carries the source SO number, transaction number and revision to the
                    ' converter.
                    drToFrom = dstData.Tables(0).NewRow
                    drToFrom.Item(MyXML("Column", "Col")(1)) = SourceConvertInfo.StrSONO
                    drToFrom.Item(MyXML("Column", "Col")(3)) = SourceConvertInfo.FromTxnNo
                    drToFrom.Item(MyXML("Column", "Col")(2)) = SourceConvertInfo.FromRevNo
                    GetConvertSalesOrderToSalesReturn(drToFrom)
                Case (MyXML("Transaction", "ModuleName")(1))
                    SourceConvertInfo.ToType = (MyXML("Transaction", "ModuleName")(5))
                    drToFrom = dstData.Tables(0).NewRow
                    drToFrom.Item(MyXML("Column", "Col")(1)) = SourceConvertInfo.StrSONO
                    drToFrom.Item(MyXML("Column", "Col")(3)) = SourceConvertInfo.FromTxnNo
                    drToFrom.Item(MyXML("Column", "Col")(2)) = SourceConvertInfo.FromRevNo
                    GetConvertSalesPickingToSalesReturn(drToFrom)
                Case (MyXML("Transaction", "ModuleName")(2))
                    SourceConvertInfo.ToType = (MyXML("Transaction", "ModuleName")(3))
                    drToFrom = dstData.Tables(0).NewRow
                    drToFrom.Item(MyXML("Column", "Col")(1)) = SourceConvertInfo.StrSONO
                    drToFrom.Item(MyXML("Column", "Col")(3)) = SourceConvertInfo.FromTxnNo
                    drToFrom.Item(MyXML("Column", "Col")(2)) = SourceConvertInfo.FromRevNo
                    GetConvertSalesDeliveryOrderToSalesReturn(drToFrom)
                Case (MyXML("Transaction", "ModuleName")(7))
                    SourceConvertInfo.ToType = (MyXML("Transaction", "ModuleName")(8))
                    drToFrom = dstData.Tables(0).NewRow
                    drToFrom.Item(MyXML("Column", "Col")(1)) = SourceConvertInfo.StrSONO
                    drToFrom.Item(MyXML("Column", "Col")(3)) = SourceConvertInfo.FromTxnNo
                    drToFrom.Item(MyXML("Column", "Col")(2)) = SourceConvertInfo.FromRevNo
                    GetConvertCashSalesOrderToSalesReturn(drToFrom)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' CustomerCode must not be Nothing, because Trim is called on it. A blank or whitespace-only
    ''' code returns at once, leaving every field and ChkShipSameBill as they were.
    ''' </summary>
    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)
        If CustomerCode.Trim.Equals(String.Empty) Then
            Exit Sub
        End If

        Dim ds As DataSet = New DataSet
        ds = Common.LookupCustomer(f.DBSetting, CStr(f.FormID), CustomerCode)

        ' Only the first row of the lookup result is used. A null, table-less or empty result
        ' takes the Else branch, which clears the fields.
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim txtEdit As New DevExpress.XtraEditors.TextEdit

            ' Each custom text box reads the column whose name is the prefix at index 110 joined
            ' with the box's Tag text, so every box in txtCustom needs a Tag that names an
            ' existing column.
            For Each txtEdit In txtCustom
                txtEdit.EditValue = ds.Tables(0).Rows(0)(MyXML("Column", "Col")(110) + txtEdit.Tag.ToString)
            Next

            ' The phone and fax boxes are set only when their checked column is non-null and
            ' non-blank. Otherwise they keep whatever value they already held.
            If Not Convert.IsDBNull(ds.Tables(0).Rows(0)(MyXML("Column", "Col")(114))) Then
                If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(114)).ToString.Trim <> String.Empty Then
                    txtCustTelNo.EditValue = ds.Tables(0).Rows(0)(MyXML("Column", "Col")(115)).ToString.Trim
                End If
            End If

            If Not Convert.IsDBNull(ds.Tables(0).Rows(0)(MyXML("Column", "Col")(116).ToString)) Then
                If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(117)).ToString.Trim <> String.Empty Then
                    txtFaxNo.EditValue = ds.Tables(0).Rows(0)(MyXML("Column", "Col")(118)).ToString.Trim
                End If
            End If

            ' Attention-to is set unconditionally here and is overwritten further down when its
            ' later checked column is non-empty.
            cboAttentionTo.EditValue = ds.Tables(0).Rows(0)(MyXML("Column", "Col")(119)).ToString

            ' The bill-to text is built from seven parts. Each block tests one column and appends
            ' its neighbour, and vbCrLf is added only once the text is non-blank, so there is no
            ' leading or doubled break. For example, with the first two parts empty, "A" and then
            ' "B" give "A" & vbCrLf & "B".
            Dim strBillAddress As String = ""

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(121)).ToString <> String.Empty Then
                strBillAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(120)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(123)).ToString <> String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress += vbCrLf
                End If
                strBillAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(122)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(125)).ToString <> String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress += vbCrLf
                End If
                strBillAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(124)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(127)).ToString <> String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress += vbCrLf
                End If
                strBillAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(126)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(129)).ToString <> String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress += vbCrLf
                End If
                strBillAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(128)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(131)).ToString <> String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress += vbCrLf
                End If
                strBillAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(130)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(133)).ToString <> String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress += vbCrLf
                End If
                strBillAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(132)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(135)).ToString <> String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress += vbCrLf
                End If
                strBillAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(134)).ToString
            End If

            ' Currency, attention-to and payment term change only when their checked column is
            ' non-empty. Otherwise they keep their earlier values.
            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(137)).ToString <> String.Empty Then
                glkCurrency.EditValue = ds.Tables(0).Rows(0)(MyXML("Column", "Col")(138)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(139)).ToString <> String.Empty Then
                cboAttentionTo.EditValue = ds.Tables(0).Rows(0)(MyXML("Column", "Col")(140)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(141)).ToString <> String.Empty Then
                glkPaymentTerm.EditValue = ds.Tables(0).Rows(0)(MyXML("Column", "Col")(142)).ToString
            End If

            ' GetString reads the sales-in-charge value without a null check, so a null column
            ' does not throw here.
            glkSalesInCharge.EditValue = Common.GetString(ds.Tables(0).Rows(0)(MyXML("Column", "Col")(143)))

            ' The ship-to address uses the same join rule as the bill-to address, with nine parts.
            Dim strShipAddress As String = ""

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(145)).ToString <> String.Empty Then
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(144)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(147)).ToString <> String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress += vbCrLf
                End If
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(146)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(149)).ToString <> String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress += vbCrLf
                End If
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(148)).ToString
            End If


            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(151)).ToString <> String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress += vbCrLf
                End If
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(150)).ToString
            End If


            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(153)).ToString <> String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress += vbCrLf
                End If
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(152)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(155)).ToString <> String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress += vbCrLf
                End If
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(154)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(157)).ToString <> String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress += vbCrLf
                End If
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(156)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(159)).ToString <> String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress += vbCrLf
                End If
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(158)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(161)).ToString <> String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress += vbCrLf
                End If
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(160)).ToString
            End If

            If ds.Tables(0).Rows(0)(MyXML("Column", "Col")(163)).ToString <> String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress += vbCrLf
                End If
                strShipAddress += ds.Tables(0).Rows(0)(MyXML("Column", "Col")(162)).ToString
            End If

            MemoBillTo.EditValue = strBillAddress
            ' The shipping address is handed to SalesComm.UpdateShippingAddress with frmInfo
            ' rather than written to a control here.
            SalesComm.UpdateShippingAddress(frmInfo, strShipAddress)
        Else
            ' On a failed lookup, the custom text boxes and the shipping address are not cleared.
            MemoBillTo.EditValue = Nothing
            txtCustTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing
            glkCurrency.EditValue = Nothing
            glkPaymentTerm.EditValue = Nothing
            glkSalesInCharge.EditValue = Nothing
        End If
        ' Runs after both branches, so any non-blank code leaves the ship-same-as-bill box
        ' unchecked.
        ChkShipSameBill.Checked = False
    End Sub

    ''' <summary>
    ''' Resets the fields that identify a transaction. RevTxnNo = -1 is the "no stored revision"
    ''' value that InitScreenMode checks before it loads anything.
    ''' </summary>
    Protected Sub InitNewTransactionValue()

        TxnNo = (MyXML("Transaction", "Message")(0))
        RevTxnNo = -1
        rev = (MyXML("Transaction", "Message")(1))
        txtrevision.Text = rev
        txtTxnNo.Text = String.Empty
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

    ''' <summary>
    ''' Selects the first search option when the list has any items. Then it resets the transaction
    ''' fields and makes sure SourceConvertInfo exists.
    ''' </summary>
    Protected Sub InitDefaultValue()
        If cmbSearchBy.Properties.Items.Count > 0 Then
            cmbSearchBy.SelectedIndex = 0
        End If

        ' Runs before SourceConvertInfo is replaced, so the transaction fields reset whether or not a conversion
        ' is pending.
        InitNewTransactionValue()


        ' A missing SourceConvertInfo is created fresh, so InitConvertFromData can read
        ' AlreadyConvert without a null check.
        If SourceConvertInfo Is Nothing Then
            SourceConvertInfo = New SalesModuleConvertToInfo
        Else
            ' SourceConvertInfo is replaced only after a finished conversion. A pending one keeps its source
            ' details for InitConvertFromData.
            If SourceConvertInfo.AlreadyConvert = True Then
                SourceConvertInfo = Nothing
                SourceConvertInfo = New SalesModuleConvertToInfo
            End If
        End If


    End Sub

    ''' <summary>
    ''' Acts only in View mode with a non-null InitScreenInfo. It loads the transaction only when
    ''' TxnNo is not the placeholder text and RevTxnNo is not -1, which is the value
    ''' InitNewTransactionValue sets for a new entry. TxnNo must not be Nothing, because Trim is
    ''' called on it.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As Chronos.EStockCard.ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        If ScreenMode = Chronos.EStockCard.ScreenMode.View AndAlso Not InitScreenInfo Is Nothing Then
            TxnNo = InitScreenInfo.TxnNo
            RevTxnNo = InitScreenInfo.RevTxnNo
            If TxnNo.Trim() <> "When Confirming, T/No. updated automatically" AndAlso RevTxnNo <> -1 Then
                ' A detached row again carries the keys, namely the transaction number, the
                ' revision and the SO number, which is looked up from the revision, into
                ' GetTxnMasterRow.
                Dim dr As DataRow = dstData.Tables(0).NewRow
                dr(MyXML("Column", "Col")(4)) = TxnNo
                dr(MyXML("Column", "Col")(2)) = RevTxnNo
                dr(MyXML("Column", "Col")(1)) = SalesComm.GetSOForParticularTxn(f.DBSetting, MyXML("Transaction", "Message")(5), RevTxnNo.ToString)
                GetTxnMasterRow(dr)
                dr = Nothing
                ' The button state is refreshed only after the master row has loaded, so the
                ' buttons reflect the loaded transaction.
                EnableControl(MyXML("Transaction", "Message")(6))                   ' Update Button State
            End If

        End If
    End Sub

    ''' <summary>
    ''' Empties the search inputs, unbinds the result grid and replaces qResult with a new result
    ''' object, so no earlier search results remain.
    ''' </summary>
    Protected Sub ClearSearchPanel()
        txtSearchSoNo.Text = String.Empty
        glkServices.EditValue = Nothing
        glkServices.EditValue = String.Empty
        glkItem.EditValue = Nothing
        glkItem.EditValue = String.Empty

        gcTxnList.DataSource = Nothing
        qResult = New clsResultAdvancedSearchSales
    End Sub

    ''' <summary>
    ''' The grid's repository editor and the return-amount box both take the numeric mask from
    ''' f.strNumFormat. UseMaskAsDisplayFormat makes the displayed value follow the same format as
    ''' typed input.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()
        RepTextEdit.Mask.EditMask = f.strNumFormat
        RepTextEdit.Mask.UseMaskAsDisplayFormat = True
        RepTextEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric


        ' Far alignment puts the amount against the far edge of the box.
        txtReturnAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtReturnAmount.Properties.Mask.EditMask = f.strNumFormat
        txtReturnAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtReturnAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric


    End Sub

    ''' <summary>
    ''' Binds the lookup sources to the grid first, then applies the control states with an empty
    ''' mode string.
    ''' </summary>
    Protected Sub InitData()
        BindLookupToGrid()
        EnableControl("")       ' Integrate Security

    End Sub

#End Region

End Class
