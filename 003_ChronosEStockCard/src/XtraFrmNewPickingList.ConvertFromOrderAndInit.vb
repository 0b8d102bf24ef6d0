' Turns a sales order into a new picking list on this form, and fills customer details from a
' customer code. InitConvertFromData rebuilds a selection row from the request held in
' ObjConvertTo and passes it to GetConvertSalesOrderTxnToPicking. That method refuses an order the
' sales checks report as already converted or without balance, then loads the order header and its
' convertible detail lines into the form. GiveNumberToEachMasterRow numbers unsaved detail lines
' before they reach the grid. InitDefaultValue and InitNewTransactionValue reset the header to a
' revision-zero transaction dated today, and InitDefaultValue also makes sure ObjConvertTo exists
' before the conversion methods read it.
Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' PLDefaultValue is handed to SalesComm.UpdateShippingAddress with the customer's delivery
    ''' address, and the first table of BillDs supplies the row schema that InitConvertFromData
    ''' fills.
    ''' </summary>
    Private PLDefaultValue, BillDs As DataSet
    ''' <summary>
    ''' Set to -1 whenever a new transaction is started.
    ''' </summary>
    Private CurrentDtlRow As Integer
    Private strCurrentHdrID As String
    ''' <summary>
    ''' Reset to the zero revision for new transactions, and copied into a loaded order header's
    ''' revision text during conversion.
    ''' </summary>
    Private strCurrentRev As String
    ''' <summary>
    ''' Holds the conversion request: source order number, transaction and revision, source and
    ''' target types, and the AlreadyConvert flag.
    ''' </summary>
    Private ObjConvertTo As SalesModuleConvertToInfo
    ''' <summary>
    ''' Counter for numbering detail rows; after numbering it holds the last master number used.
    ''' </summary>
    Dim currentrow As Integer

    ''' <summary>
    ''' Expects SelectedRow to carry the sales order number and a revision that CInt can convert, so
    ''' a DBNull revision throws. ObjConvertTo is filled with the source and target details before
    ''' the revision test, and the header and details are loaded only when the revision is not -1
    ''' and the order number is not blank.
    ''' </summary>
    Protected Sub GetConvertSalesOrderTxnToPicking(ByVal SelectedRow As DataRow)
        Dim StrSONo As String = SelectedRow(Cn.SalesOrderMaster_SONO).ToString
        Dim intRevTxnNo As Integer = CInt(SelectedRow(Cn.TxnMaster_RevNo))
        ' A blank order number skips the already-converted check but still reaches the balance
        ' check below.
        If StrSONo.Trim <> String.Empty Then
            Dim Chk As String = String.Empty

            If SalesComm.IsSalesOrderBeenConvertToBefore(appSetting, DocDateFormat, StrSONo, Cn.STextSalesOrder, Chk) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Error: Sales Order (" & Chk & ") is completed.", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' With no balance left, the customer, reserve, grid and header fields are all cleared and
        ' the controls are reset, so nothing from an earlier order stays on the form.
        If SalesComm.IsNoBalanceToConvert(appSetting, StrSONo, DocDateFormat) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "No balance to convert to Picking List.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ClearCustomerInfo()
            ClearReserveColValue()
            ClearGridDetail()
            ClearTxn()
            ResetGridLookup()
            EnableControl(String.Empty)
            Exit Sub
        End If

        ' Recorded before loading so that InitConvertFromData can later rebuild the same request
        ' from ObjConvertTo.
        ObjConvertTo.AlreadyConvert = False
        ObjConvertTo.StrSONO = StrSONo
        ObjConvertTo.FromTxnNo = StrSONo
        ObjConvertTo.FromRevNo = intRevTxnNo
        ObjConvertTo.FromType = Cn.STextSalesOrder
        ObjConvertTo.ToType = Cn.STextPickingList
        If intRevTxnNo <> -1 Then
            If StrSONo.Trim.Equals(String.Empty) Then Exit Sub
            Dim sCriteria As New clsNewSalesOrder.GetTxnCriteria
            sCriteria.strSoNoNo = StrSONo
            sCriteria.intRevTxnNo = intRevTxnNo
            sCriteria.strType = Cn.STextSalesOrder
            Dim clsSalesOrder As New clsNewSalesOrder(appSetting)
            Dim DsHeader As DataSet = clsSalesOrder.GetTransactionMaster(sCriteria)
            Dim DsDetail As DataSet
            If DsHeader IsNot Nothing AndAlso DsHeader.Tables.Count > 0 AndAlso DsHeader.Tables(0).Rows.Count > 0 Then
                ' Replace Revision text incoming data
                DsHeader.Tables(0).Rows(0).Item(Cn.SalesOrderMaster_Status) = String.Empty
                ' With the status already blanked, the revision text takes strCurrentRev as it
                ' stands before InitNewTransactionValue resets it, and the date becomes today.
                DsHeader.Tables(0).Rows(0).Item(Cn.TxnMaster_RevisionText) = strCurrentRev
                DsHeader.Tables(0).Rows(0).Item(Cn.TxnMaster_TxnDate) = Today
                ' Add ReleaseDate column when missing
                If Not DsHeader.Tables(0).Columns.Contains(Cn.SalesOrderMaster_ReleaseDate) Then
                    ' Ensures the header table always has this column when it reaches
                    ' PopulateTxnMasterData; a column added by name only is typed as String.
                    DsHeader.Tables(0).Columns.Add(Cn.SalesOrderMaster_ReleaseDate)
                End If
                PopulateTxnMasterData(DsHeader)
                ' Runs after PopulateTxnMasterData so the number, status, revision and date
                ' controls end up with new-transaction values, overwriting whatever the header put
                ' there.
                InitNewTransactionValue()
            Else
                ' No data, happen when all item in PL have been convert to INV
            End If

            ' Detail lines are loaded even when no header row came back.
            DsDetail = clsSalesOrder.GetTransactionDetailConvertToPickList(sCriteria)
            If DsDetail IsNot Nothing AndAlso DsDetail.Tables.Count > 0 AndAlso DsDetail.Tables(0).Rows.Count > 0 Then
                ' The counter starts at 1, so the first top-level line numbered gets 2.
                currentrow = 1
                GiveNumberToEachMasterRow(DsDetail, currentrow)
                PopulateTxnDetailData(DsDetail)
            Else
                ClearGridDetail()
            End If
            clsSalesOrder = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Sets MasterDtlID on detail rows that have no TxnDetail_ID yet, counting up from the value
    ''' passed in; currentrow is ByRef, so the caller sees the last number used. A row with no
    ''' parent, or whose parent ID matches no row in the table, takes the next number. A row whose
    ''' parent is found takes no number; instead the counter jumps to that row's own existing
    ''' MasterDtlID, and later top-level rows continue from there. Example: starting at 1, two rows
    ''' with no ID and no parent get 2 and 3.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each drDetail As DataRow In ds.Tables(0).Rows
                ' RowState is tested first because reading a field of a deleted row throws; rows
                ' that already have an ID are left untouched.
                If drDetail.RowState <> DataRowState.Deleted AndAlso Common.GetString(drDetail(Cn.TxnDetail_ID)) = String.Empty Then
                    If Common.GetString(drDetail(Cn.TxnDetail_ParentDtlID)) = String.Empty Then
                        currentrow = currentrow + 1
                        drDetail.Item(Cn.TxnDetail_MasterDtlID) = currentrow
                    Else
                        ' Check current row is sub row
                        Dim contain() As DataRow = ds.Tables(0).Select(Cn.TxnDetail_ID & "='" & drDetail.Item(Cn.TxnDetail_ParentDtlID).ToString & "'")
                        ' The parent search covers the whole table, including rows with IDs that
                        ' this loop skips.
                        If contain.Length = 0 Then
                            ' Not found parent
                            currentrow = currentrow + 1
                            drDetail.Item(Cn.TxnDetail_MasterDtlID) = currentrow
                        Else
                            currentrow = Common.GetInteger(drDetail.Item(Cn.TxnDetail_MasterDtlID))
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Replays the conversion recorded in ObjConvertTo. Only a sales order source is handled, and
    ''' nothing happens once AlreadyConvert is True. ObjConvertTo must not be Nothing, which
    ''' InitDefaultValue ensures.
    ''' </summary>
    Public Sub InitConvertFromData()
        If Not ObjConvertTo.AlreadyConvert Then
            Select Case ObjConvertTo.FromType
                Case Cn.STextSalesOrder
                    ObjConvertTo.ToType = Cn.STextPickingList
                    Dim drSelRow As DataRow
                    ' NewRow gives a detached row with the schema of BillDs' first table, so that
                    ' table must have the order number, transaction number and revision columns;
                    ' the row is never added to the table.
                    drSelRow = Me.BillDs.Tables(0).NewRow
                    drSelRow.Item(Cn.SalesOrderMaster_SONO) = ObjConvertTo.StrSONO
                    drSelRow.Item(Cn.SalesOrderMaster_TxnNo) = ObjConvertTo.FromTxnNo
                    drSelRow.Item(Cn.SalesOrderMaster_RevNo) = ObjConvertTo.FromRevNo
                    GetConvertSalesOrderTxnToPicking(drSelRow)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Does nothing for a blank code. When the lookup returns a row, the controls are filled from
    ''' its first row; otherwise the bill memo, phone, fax, attention, currency, payment term and
    ''' sales-in-charge controls are cleared. Either way, the ship-same-as-bill box ends unchecked.
    ''' </summary>
    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)
        If CustomerCode.Trim.Equals(String.Empty) Then Exit Sub
        Dim Ds As New DataSet
        Ds = Common.LookupCustomer(appSetting, DocDateFormat, CustomerCode)

        If Ds IsNot Nothing AndAlso Ds.Tables.Count > 0 AndAlso Ds.Tables(0).Rows.Count > 0 Then
            Dim txtTemp As New DevExpress.XtraEditors.TextEdit
            ' Each custom text edit reads the column named Cn.CustomerSupplier_CusT followed by
            ' its Tag text, so every edit in txtCustom needs a Tag that matches a column.
            For Each txtTemp In txtCustom
                txtTemp.EditValue = Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_CusT + txtTemp.Tag.ToString)
            Next
            ' Phone and fax replace the current values only when they are present and non-blank,
            ' so a customer without them keeps what the controls already show.
            If Not Convert.IsDBNull(Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Phone)) AndAlso Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Phone).ToString.Trim <> String.Empty Then
                Me.txtCustTelNo.EditValue = Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Phone).ToString.Trim
            End If
            If Not Convert.IsDBNull(Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Fax).ToString) AndAlso Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Fax).ToString.Trim <> String.Empty Then
                Me.txtFaxNo.EditValue = Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Fax).ToString.Trim
            End If

            Me.cboAttentionTo.EditValue = Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_AttnTo).ToString
            ' Main address parts are joined with CRLF in this order: address 1 to 4, country,
            ' postal code, state, city, skipping empty parts. For example, Address1 "L1", an empty
            ' Address2 and City "C" give "L1" CRLF "C". The separator test trims, so a part made
            ' only of spaces gets no line break after it.
            Dim ShipAddress As String = ""
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Address1).ToString <> String.Empty Then
                ShipAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Address1).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Address2).ToString <> String.Empty Then
                If ShipAddress.Trim <> String.Empty Then ShipAddress &= vbCrLf
                ShipAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Address2).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Address3).ToString <> String.Empty Then
                If ShipAddress.Trim <> String.Empty Then ShipAddress &= vbCrLf
                ShipAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Address3).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Address4).ToString <> String.Empty Then
                If ShipAddress.Trim <> String.Empty Then ShipAddress &= vbCrLf
                ShipAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Address4).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Country).ToString <> String.Empty Then
                If ShipAddress.Trim <> String.Empty Then ShipAddress &= vbCrLf
                ShipAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Country).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_PostalCode).ToString <> String.Empty Then
                If ShipAddress.Trim <> String.Empty Then ShipAddress &= vbCrLf
                ShipAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_PostalCode).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_State).ToString <> String.Empty Then
                If ShipAddress.Trim <> String.Empty Then ShipAddress &= vbCrLf
                ShipAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_State).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_City).ToString <> String.Empty Then
                If ShipAddress.Trim <> String.Empty Then ShipAddress &= vbCrLf
                ShipAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_City).ToString
            End If

            ' Currency and payment term are overwritten only when the customer has a value.
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Currency).ToString <> String.Empty Then
                Me.glkCurrency.EditValue = Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_Currency).ToString
            End If

            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_AttnTo).ToString <> String.Empty Then
                Me.cboAttentionTo.EditValue = Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_AttnTo).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_PaymentTerm).ToString <> String.Empty Then
                Me.glkPaymentTerm.EditValue = Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_PaymentTerm).ToString
            End If

            ' Always assigned, unlike currency and payment term.
            Me.glkSalesInCharge.EditValue = Common.GetString(Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_SalesInCharge))

            ' Delivery address parts are joined the same way, with region added between state and
            ' city.
            Dim BillAddress As String = ""
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress1).ToString <> String.Empty Then
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress1).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress2).ToString <> String.Empty Then
                If BillAddress.Trim <> String.Empty Then BillAddress &= vbCrLf
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress2).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress3).ToString <> String.Empty Then
                If BillAddress.Trim <> String.Empty Then BillAddress &= vbCrLf
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress3).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress4).ToString <> String.Empty Then
                If BillAddress.Trim <> String.Empty Then BillAddress &= vbCrLf
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress4).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress5).ToString <> String.Empty Then
                If BillAddress.Trim <> String.Empty Then BillAddress &= vbCrLf
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryAddress5).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryCountry).ToString <> String.Empty Then
                If BillAddress.Trim <> String.Empty Then BillAddress &= vbCrLf
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryCountry).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryPostalCode).ToString <> String.Empty Then
                If BillAddress.Trim <> String.Empty Then BillAddress &= vbCrLf
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryPostalCode).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryState).ToString <> String.Empty Then
                If BillAddress.Trim <> String.Empty Then BillAddress &= vbCrLf
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryState).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryRegion).ToString <> String.Empty Then
                If BillAddress.Trim <> String.Empty Then BillAddress &= vbCrLf
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryRegion).ToString
            End If
            If Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryCity).ToString <> String.Empty Then
                If BillAddress.Trim <> String.Empty Then BillAddress &= vbCrLf
                BillAddress &= Ds.Tables(0).Rows(0)(Cn.CustomerSupplier_DeliveryCity).ToString
            End If

            ' The memo named for billing receives the main address, while the delivery lines go
            ' into PLDefaultValue through SalesComm.UpdateShippingAddress.
            Me.MemoBillto.EditValue = ShipAddress
            SalesComm.UpdateShippingAddress(Me.PLDefaultValue, BillAddress)
        Else
            Me.MemoBillto.EditValue = Nothing
            Me.txtCustTelNo.EditValue = Nothing
            Me.txtFaxNo.EditValue = Nothing
            Me.cboAttentionTo.EditValue = Nothing
            Me.glkCurrency.EditValue = Nothing
            Me.glkPaymentTerm.EditValue = Nothing
            Me.glkSalesInCharge.EditValue = Nothing
        End If
        Me.ChkShipSameBill.Checked = False
    End Sub

    ''' <summary>
    ''' Resets the header to a fresh transaction: no header ID, no current detail row, revision zero
    ''' shown in txtRevision, blank number and status, and today's date.
    ''' </summary>
    Protected Sub InitNewTransactionValue()
        Me.strCurrentHdrID = String.Empty
        Me.CurrentDtlRow = -1
        Me.strCurrentRev = Constants.REVISION_ZERO
        Me.txtRevision.Text = strCurrentRev
        Me.txtTxnNo.Text = String.Empty
        Me.txtStatus.Text = String.Empty
        Me.dtTxnDate.EditValue = Today
    End Sub


    ''' <summary>
    ''' Selects the first search option when there is one, resets the transaction values and makes
    ''' sure ObjConvertTo exists.
    ''' </summary>
    Protected Sub InitDefaultValue()

        If Me.cmbSearchBy.Properties.Items.Count > 0 Then cmbSearchBy.SelectedIndex = 0
        InitNewTransactionValue()

        ' A new SalesModuleConvertToInfo is created when none exists or the current one has
        ' AlreadyConvert set. An existing one not yet converted is kept, so its recorded source is
        ' still there for InitConvertFromData.
        If Me.ObjConvertTo Is Nothing Then
            Me.ObjConvertTo = New SalesModuleConvertToInfo
        ElseIf Me.ObjConvertTo.AlreadyConvert Then
            Me.ObjConvertTo = Nothing
            Me.ObjConvertTo = New SalesModuleConvertToInfo
        End If

    End Sub
End Class
