' Fills the pack list form's header editors from a transaction master row, runs a pack search into
' the transaction list grid, and rebuilds the status filter for a search mode.
' PopulateTxnMasterData copies the first table of the given DataSet into dsTxnMaster, reads only
' its first row into the controls, then calls EnableControl with the resulting status text.
' GetSalesPackDetail builds a SearchSalesPackCriteria from the search controls and
' advSearchResult, passes it to clsNewSalesPack, copies the returned "TABLE" table into dsTxnList
' and binds a DataView of it to gcTxnList. FillStatusAccordingToSearch sets which values cboStatus
' offers, which decides the strStatus the next search sends.
Option Strict Off
Option Explicit On
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraTab

Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' PopulateTxnMasterData and GetSalesPackDetail clear and refill these on each load.
    ''' </summary>
    Dim dsTxnMaster As New DataSet
    ''' <summary>
    ''' dsTxnList holds at most the single "TABLE" table that the grid is bound to through a
    ''' DataView.
    ''' </summary>
    Dim dsTxnList As New DataSet

    ''' <summary>
    ''' dsMaster must contain at least one table, because Tables(0) is read before any count check;
    ''' columns other than TXNNO, lngPackBy and lngPriority must exist, or Item throws.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)
        dsTxnMaster.Tables.Clear()
        ' A DataTable can belong to only one DataSet, so the table is copied rather than moved,
        ' which also leaves dsMaster untouched.
        dsTxnMaster.Tables.Add(dsMaster.Tables(0).Copy())
        ' With no rows, no control changes and EnableControl is not called; with several rows,
        ' only the first is shown.
        If dsTxnMaster.Tables.Count > 0 AndAlso dsTxnMaster.Tables(0).Rows.Count > 0 Then
            With dsTxnMaster.Tables(0).Rows(0)
                ' A DBNull field gives an empty string from ToString, so null columns take the
                ' Else branch and clear the control.
                If .Item("So_no").ToString() <> String.Empty Then
                    txtSoNo.Text = .Item("So_no").ToString()
                Else
                    txtSoNo.Text = String.Empty
                End If

                ' TXNNO is optional; when the column is absent txtTxnNo keeps whatever it showed
                ' before.
                If dsTxnMaster.Tables(0).Columns.Contains("TXNNO") Then
                    If .Item("TXNNO").ToString() <> String.Empty Then
                        txtTxnNo.Text = .Item("TXNNO").ToString()
                    Else
                        txtTxnNo.Text = String.Empty
                    End If
                End If

                If .Item("lngCustomerID").ToString() <> String.Empty Then
                    glkCustomer.EditValue = .Item("lngCustomerID").ToString().Trim()
                Else
                    ' The lookup is left holding an empty string rather than Nothing.
                    glkCustomer.EditValue = Nothing
                    glkCustomer.EditValue = String.Empty
                End If

                If .Item("strAttentionTo").ToString().Trim <> String.Empty Then
                    cboAttentionTo.EditValue = .Item("strAttentionTo").ToString().Trim()
                Else
                    cboAttentionTo.EditValue = String.Empty
                End If

                If .Item("strFax").ToString().Trim() <> String.Empty Then
                    txtFaxNo.Text = .Item("strFax").ToString().Trim()
                Else
                    txtFaxNo.Text = String.Empty
                End If

                If .Item("strTel").ToString().Trim() <> String.Empty Then
                    txtCustTelNo.Text = .Item("strTel").ToString().Trim()
                Else
                    txtCustTelNo.Text = String.Empty
                End If


                If .Item("CustomerBillTo").ToString().Trim() <> String.Empty Then
                    MemoBillto.Text = .Item("CustomerBillTo").ToString().Trim()
                Else
                    MemoBillto.Text = String.Empty
                End If

                If .Item("CustomerPOTxnNo").ToString().Trim() <> String.Empty Then
                    txtCustPo.Text = .Item("CustomerPOTxnNo").ToString().Trim()
                Else
                    txtCustPo.Text = String.Empty
                End If


                If .Item("lngPaymentTermID").ToString().Trim() <> String.Empty Then
                    glkPaymentTerm.EditValue = .Item("lngPaymentTermID").ToString().Trim()
                Else
                    glkPaymentTerm.EditValue = Nothing
                    glkPaymentTerm.EditValue = String.Empty
                End If

                If .Item("lngSalesPerson").ToString().Trim <> String.Empty Then
                    glkSalesInCharge.EditValue = .Item("lngSalesPerson").ToString().Trim()
                Else
                    glkSalesInCharge.EditValue = Nothing
                    glkSalesInCharge.EditValue = String.Empty
                End If

                If .Item("strCurrency").ToString().Trim() <> String.Empty Then
                    glkCurrency.EditValue = .Item("strCurrency").ToString().Trim()
                Else
                    glkCurrency.EditValue = Nothing
                    glkCurrency.EditValue = String.Empty
                End If


                ' Unlike the text fields, the date is never cleared: an empty or unparsable
                ' TransDate leaves dtTxnDate at its previous value.
                If .Item("TransDate").ToString().Trim() <> String.Empty Then
                    If IsDate(.Item("TransDate")) Then
                        dtTxnDate.EditValue = DateTime.Parse(.Item("TransDate").ToString())
                    End If
                End If

                If .Item("Status").ToString().Trim() <> String.Empty Then
                    txtStatus.Text = .Item("Status").ToString().Trim()
                Else
                    txtStatus.Text = String.Empty
                End If

                If .Item("strPackRevision").ToString().Trim() <> String.Empty Then
                    txtRevision.Text = .Item("strPackRevision").ToString().Trim()
                Else
                    txtRevision.Text = String.Empty
                End If

                If .Item("IsCreateBySO").ToString().Trim <> String.Empty Then
                    ' Option Strict Off lets the raw field be converted to Boolean at run time, so
                    ' a value such as "True" or 1 works, but non-empty text that is not a Boolean
                    ' throws InvalidCastException.
                    ChkShipSameBill.Checked = .Item("IsCreateBySO")
                Else
                    ChkShipSameBill.Checked = False
                End If

                ' lngPackBy and lngPriority are only read when the column exists, so older result
                ' shapes still load.
                If .Table.Columns.Contains("lngPackBy") Then
                    glkPackBy.EditValue = Common.GetString(.Item("lngPackBy"))
                End If

                If .Table.Columns.Contains("lngPriority") Then
                    glkPriority.EditValue = Common.GetString(.Item("lngPriority"))
                End If

                ' ReserveCol1 to ReserveCol8 are copied untrimmed, with nulls becoming empty text.
                txtReserveCol1.Text = .Item("ReserveCol1").ToString()
                txtReserveCol2.Text = .Item("ReserveCol2").ToString()
                txtReserveCol3.Text = .Item("ReserveCol3").ToString()
                txtReserveCol4.Text = .Item("ReserveCol4").ToString()
                txtReserveCol5.Text = .Item("ReserveCol5").ToString()
                txtReserveCol6.Text = .Item("ReserveCol6").ToString()
                txtReserveCol7.Text = .Item("ReserveCol7").ToString()
                txtReserveCol8.Text = .Item("ReserveCol8").ToString()

                ' The date and numeric reserve fields follow the TransDate rule: empty or invalid
                ' values leave the editor unchanged instead of clearing it.
                If .Item("ReserveCol9").ToString().Trim() <> String.Empty Then
                    If IsDate(.Item("ReserveCol9")) Then
                        dtpReserveCol9.EditValue = DateTime.Parse(.Item("ReserveCol9").ToString())
                    End If
                End If

                If .Item("ReserveCol10").ToString().Trim() <> String.Empty Then
                    If IsDate(.Item("ReserveCol10")) Then
                        dtpReserveCol10.EditValue = DateTime.Parse(.Item("ReserveCol10").ToString())
                    End If
                End If

                If .Item("ReserveCol11").ToString().Trim <> String.Empty Then
                    ' The IsNumeric gate means text such as "abc" is skipped before it reaches
                    ' Common.GetDouble.
                    If IsNumeric(.Item("ReserveCol11").ToString()) Then
                        spnReserveCol11.EditValue = Common.GetDouble(.Item("ReserveCol11").ToString())
                    End If
                End If

                If .Item("ReserveCol12").ToString().Trim <> String.Empty Then
                    If IsNumeric(.Item("ReserveCol12").ToString()) Then
                        spnReserveCol12.EditValue = Common.GetDouble(.Item("ReserveCol12").ToString())
                    End If
                End If

                If .Item("ReserveCol13").ToString().Trim <> String.Empty Then
                    If IsNumeric(.Item("ReserveCol13").ToString()) Then
                        spnReserveCol13.EditValue = Common.GetDouble(.Item("ReserveCol13").ToString())
                    End If
                End If

                If .Item("ReserveCol14").ToString().Trim <> String.Empty Then
                    If IsNumeric(.Item("ReserveCol14").ToString()) Then
                        spnReserveCol14.EditValue = Common.GetDouble(.Item("ReserveCol14").ToString())
                    End If
                End If

                If .Item("ReserveCol15").ToString().Trim() <> String.Empty Then
                    memoreserveCol15.EditValue = .Item("ReserveCol15").ToString().Trim()
                Else
                    memoreserveCol15.EditValue = String.Empty
                End If

                If .Item("strRemark").ToString().Trim() <> String.Empty Then
                    MemoRemark.Text = .Item("strRemark").ToString().Trim()
                Else
                    MemoRemark.Text = String.Empty
                End If


            End With

            ' EnableControl runs last so it sees the trimmed status of the row just loaded.
            EnableControl(txtStatus.Text)
        End If
    End Sub


    ''' <summary>
    ''' sender only decides whether an empty result shows a message: that happens only when the call
    ''' comes from a SimpleButton.
    ''' </summary>
    Protected Sub GetSalesPackDetail(ByVal sender As Object)
        Dim clPackDetail As clsNewSalesPack
        Dim dsPackDetail As DataSet
        Dim SearchPackCriteria As New clsNewSalesPack.SearchSalesPackCriteria

        ' Blank or missing search values are sent as String.Empty; pack number, customer and
        ' status keep their untrimmed text, while the SO number is trimmed.
        If Not glkPackListNo.EditValue Is Nothing AndAlso glkPackListNo.EditValue.ToString().Trim() <> String.Empty Then
            SearchPackCriteria.strPackNo = glkPackListNo.EditValue.ToString()
        Else
            SearchPackCriteria.strPackNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim() <> String.Empty Then
            SearchPackCriteria.strSoNo = txtSearchSoNo.Text.Trim()
        Else
            SearchPackCriteria.strSoNo = String.Empty
        End If

        If Not glkSearchCustomer.EditValue Is Nothing AndAlso glkSearchCustomer.EditValue.ToString().Trim() <> String.Empty Then
            SearchPackCriteria.strCustomer = glkSearchCustomer.EditValue.ToString()
        Else
            SearchPackCriteria.strCustomer = String.Empty
        End If

        'search status purpose
        If Not cboStatus.EditValue Is Nothing AndAlso cboStatus.EditValue.ToString().Trim() <> String.Empty Then
            SearchPackCriteria.strStatus = cboStatus.EditValue.ToString()
        Else
            SearchPackCriteria.strStatus = String.Empty
        End If

        ' Advanced criteria are only filled when an advanced search result exists; otherwise those
        ' fields keep the values a new criteria object starts with.
        If Not advSearchResult Is Nothing Then
            SearchPackCriteria.CustomerName = Common.GetString(advSearchResult.CustomerName)
            SearchPackCriteria.CreatorUser = Common.GetString(advSearchResult.CreatorUser)
            SearchPackCriteria.ModUser = Common.GetString(advSearchResult.ModifiedUser)
            SearchPackCriteria.SalesPerson = Common.GetString(advSearchResult.SalesPerson)
            SearchPackCriteria.TxnDateFrom = advSearchResult.TxnFromDate
            SearchPackCriteria.TxnDateTo = advSearchResult.TxnToDate
        End If

        clPackDetail = New clsNewSalesPack(gcCN)
        dsPackDetail = clPackDetail.GetSalesPackDetail(gnCurrentEntityID, SearchPackCriteria)

        If Not dsPackDetail Is Nothing Then
            ' If the call returns Nothing or no "TABLE" table, dsTxnList and the grid keep the
            ' previous results.
            If dsPackDetail.Tables.Contains("TABLE") Then
                dsTxnList.Tables.Clear()
                dsTxnList.Tables.Add(dsPackDetail.Tables("TABLE").Copy())

                Dim dvm As DataViewManager
                dvm = New DataViewManager(dsTxnList)
                Dim dv As DataView
                dv = dvm.CreateDataView(dsTxnList.Tables("TABLE"))

                ' Setting the source to Nothing first drops the old binding before the new view is
                ' attached.
                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = dv
                Call FormatGridColumn(GridViewTxnList, gc_bdr_v, glbUser.UserID, gnCurrentEntityID)

                ' The caption is set after FormatGridColumn so it takes precedence over the
                ' caption that call applies.
                GridViewTxnList.Columns("strTxnLstNo").Caption = "Pack No."

                If TypeOf sender Is DevExpress.XtraEditors.SimpleButton Then
                    If GridViewTxnList.RowCount = 0 Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If

        End If
        ' The column settings below run whether or not a new result was bound, so the grid must
        ' already have AutoID, lngTxnList and strTxnLstNo columns, or Columns(name) yields Nothing
        ' and the property access throws.
        clPackDetail = Nothing

        'Dont show AutoID column
        GridViewTxnList.Columns("AutoID").Visible = False
        GridViewTxnList.Columns("lngTxnList").OptionsColumn.ShowInCustomizationForm = False
        ' The ascending sort on pack number is reapplied after every rebind.
        GridViewTxnList.Columns("strTxnLstNo").SortIndex = 0
        GridViewTxnList.Columns("strTxnLstNo").SortOrder = ColumnSortOrder.Ascending

    End Sub

    ''' <summary>
    ''' For the active or deleted mode, cboStatus offers only that status and selects it, so the
    ''' next search sends that status; for gc_btnLookupEdit it offers a blank plus three statuses
    ''' and selects the blank, so strStatus is sent empty. Any other SearchType leaves the items as
    ''' they were.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        Select Case SearchType
            Case gc_strCaptionActive
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(gc_strCaptionActive)
                cboStatus.SelectedIndex = 0
                ' Both filtered modes give gcStxnNo the pack list caption, while the lookup-edit
                ' mode blanks it.
                gcStxnNo.Caption = gc_strCaptionPackList
            Case gc_strCaptionDeleted
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(gc_strCaptionDeleted)
                cboStatus.SelectedIndex = 0
                gcStxnNo.Caption = gc_strCaptionPackList

            Case gc_btnLookupEdit
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(gc_strCaptionActive)
                cboStatus.Properties.Items.Add(gc_strCaptionDeleted)
                cboStatus.Properties.Items.Add(gc_strCaptionInvoice)
                cboStatus.SelectedIndex = 0
                gcStxnNo.Caption = ""

        End Select
        ' DisplayIdealStatus is called for every SearchType, including values that match no Case.
        DisplayIdealStatus(Me, Nothing)
    End Sub

End Class
