' Runs the sales delivery order screen: it sets which buttons and fields are usable for each
' document status, binds the unit-of-measure lookup and the left-hand transaction listing, and
' saves the document. EnableControl picks the button states for a status and hands field locking
' to EnableEntry. IsSavedSalesDeliveryOrder checks input, auto-picks, builds master, revision and
' detail records into a clsNewSalesDeliveryOrder object and saves it. On success it copies the
' key, revision and attachments back into form fields. It then calls UpdateBackTOLHSList so the
' lookup and the listing, which reads m_dsListing, show the saved status.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Field"
    ''' <summary>
    ''' Its pending changes are accepted only after a successful save.
    ''' </summary>
    Dim m_dsSalesDeliveryOrder As DataSet
    Dim m_dsUOM As DataSet
    ''' <summary>
    ''' Backs the left-hand listing grid. CreateLHSGridTableStyle builds its schema, and
    ''' UpdateBackTOLHSList adds rows to its first table or removes rows from the grid.
    ''' </summary>
    Dim m_dsListing As DataSet

    ''' <summary>
    ''' Key of the current document. It is empty before the first save, is sent in the master row
    ''' and is replaced by the key the save returns.
    ''' </summary>
    Dim strTxnNo As String
    ''' <summary>
    ''' Copied into the business object before saving and replaced by a copy of the returned table
    ''' after a successful save.
    ''' </summary>
    Dim m_dtAttachment As New DataTable
    ''' <summary>
    ''' Passed into the save and replaced from the business object after a successful save.
    ''' </summary>
    Dim m_FromConvertToInfo As SalesModuleConvertToInfo

#End Region

#Region "Procedure"

    'Enable Entry
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)
        ' Lock set to True makes these fields editable and False disables them.
        Me.glkServices.Enabled = Lock
        Me.dtDeliveryDate.Enabled = Lock
        Me.ChkShipSameBill.Enabled = Lock
        Me.cmdMultipleServices.Enabled = Lock

        ' Revision editing: Confirmed always enables it, other statuses follow Lock, and Void then
        ' forces it off. For Void, this block also disables the customer form, clear,
        ' ship-same-bill and remark controls whatever Lock says.
        If Status = PublicDeclaration.Confirmed Then
            Me.txtRevision.Enabled = True
        End If

        If Status <> PublicDeclaration.Confirmed Then
            Me.txtRevision.Enabled = Lock
        End If
        If Status = PublicDeclaration.Void Then
            Me.txtRevision.Enabled = False
            Me.cmdShowCustForm.Enabled = False
            Me.cmdClear.Enabled = False
            Me.ChkShipSameBill.Enabled = False
            Me.MemoRemark.Enabled = False
        End If
        Me.dtTxnDate.Enabled = Lock
        Me.txtReserveCol1.Enabled = Lock
        Me.txtReserveCol2.Enabled = Lock
        Me.txtReserveCol3.Enabled = Lock
        Me.txtReserveCol4.Enabled = Lock
        Me.txtReserveCol5.Enabled = Lock
        Me.txtReserveCol6.Enabled = Lock
        Me.txtReserveCol7.Enabled = Lock
        Me.txtReserveCol8.Enabled = Lock
        Me.dtTxnDate.Enabled = Lock
        Me.dtpReserveCol10.Enabled = Lock
        Me.spnReserveCol11.Enabled = Lock
        Me.spnReserveCol12.Enabled = Lock
        Me.spnReserveCol11.Enabled = Lock
        Me.spnReserveCol12.Enabled = Lock
        Me.memoreserveCol15.Enabled = Lock
        ' Grid cell editing follows the same flag as the header fields.
        gv.OptionsBehavior.Editable = Lock


    End Sub

    'Enable Control
    Protected Sub EnableControl(ByVal Status As String)
        ' Any status that matches none of these constants, such as a new unsaved entry, falls to
        ' Case Else: saving is allowed, print, void and confirm are off, and fields are unlocked.
        Select Case Status
            ' A confirmed document stays fully editable and can be voided, saved, printed and
            ' confirmed, but not converted.
            Case PublicDeclaration.Confirmed
                Me.cmdVoid.Enabled = True
                Me.cmdSave.Enabled = True
                Me.cmdPrint.Enabled = True
                Me.cmdConfirm.Enabled = True
                Me.cmdConvertTo.Enabled = False

                EnableOrDisableIfSONOExistsEnabele(True)
                EnableEntry(True, Status)

            ' The only status that enables ConvertTo. It also disables the control held by the
            ' lycConfirm layout item and locks all entry.
            Case PublicDeclaration.PartiallyDelivered
                Me.cmdVoid.Enabled = False
                Me.cmdSave.Enabled = False
                Me.cmdPrint.Enabled = True
                Me.lycConfirm.Control.Enabled = False
                Me.cmdConfirm.Enabled = False

                Me.cmdConvertTo.Enabled = True

                EnableOrDisableIfSONOExistsEnabele(False)
                EnableEntry(False, Status)


            Case PublicDeclaration.FullyDelivered, PublicDeclaration.Void
                Me.cmdVoid.Enabled = False
                Me.cmdSave.Enabled = False
                Me.cmdPrint.Enabled = True
                Me.cmdConfirm.Enabled = False
                Me.cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(False)
                EnableEntry(False, Status)


            Case PublicDeclaration.Closed
                Me.cmdVoid.Enabled = False
                Me.cmdSave.Enabled = False
                Me.cmdPrint.Enabled = True
                Me.cmdConfirm.Enabled = False
                Me.cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(False)
                EnableEntry(False, PublicDeclaration.Closed)


            Case Else
                Me.cmdVoid.Enabled = False
                Me.cmdSave.Enabled = True
                Me.cmdPrint.Enabled = False
                Me.cmdConfirm.Enabled = False
                Me.cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(True)
                EnableEntry(True, Status)
        End Select


    End Sub

    Protected Sub CreateItemUOMTableStyle()


        ' The schema is built only when the dataset has no tables. Each call clears the rows, so
        ' the lookup starts empty until something refills the table.
        If m_dsUOM Is Nothing Then
            m_dsUOM = New DataSet
        End If

        If m_dsUOM.Tables.Count = 0 Then
            m_dsUOM.Tables.Add("CHRONOS")
            m_dsUOM.Tables("CHRONOS").Columns.Add("intCompanyID")
            m_dsUOM.Tables("CHRONOS").Columns.Add("intUOMID")
        End If

        If m_dsUOM.Tables.Contains("CHRONOS") Then
            m_dsUOM.Tables("CHRONOS").Clear()
        End If

        'Incoming 
        Dim dcChild(2) As DataColumn

        ' Company ID and UOM ID together form the key, so the same UOM ID may appear once per
        ' company.
        dcChild(0) = m_dsUOM.Tables("CHRONOS").Columns("intCompanyID")
        dcChild(1) = m_dsUOM.Tables("CHRONOS").Columns("intUOMID")
        ' The old key is cleared before the new one is assigned.
        m_dsUOM.Tables("CHRONOS").PrimaryKey = Nothing
        m_dsUOM.Tables("CHRONOS").PrimaryKey = dcChild


        Dim dsview As DataView
        Dim myDSManager As New DataViewManager(m_dsUOM)
        dsview = myDSManager.CreateDataView(m_dsUOM.Tables("CHRONOS"))
        ' Setting the source to Nothing first makes the lookup rebind to the new view rather than
        ' keep the old one.
        Me.RepUOM.DataSource = Nothing
        Me.RepUOM.DataSource = dsview

        Me.RepUOM.View.Columns("IntCompanyID").Visible = False
        Me.RepUOM.View.Columns("IntCompanyID").OptionsColumn.ShowInCustomizationForm = False
        Me.RepUOM.View.Columns("intUOMID").OptionsColumn.ReadOnly = True

        ' The editor shows strUOM but stores intUOMID as its value.
        Me.RepUOM.DisplayMember = "strUOM"
        Me.RepUOM.ValueMember = "intUOMID"

        Me.RepUOM.View.OptionsView.ShowFilterPanelMode = ShowFilterPanelMode.Never
    End Sub

    Protected Sub CreateLHSGridTableStyle()
        'Master
        If m_dsListing Is Nothing Then
            m_dsListing = New DataSet
        End If

        ' Five untyped columns are added only when the dataset has no tables, so later calls reuse
        ' the schema and its rows.
        If m_dsListing.Tables.Count = 0 Then
            m_dsListing.Tables.Add("CHRONOS")
            m_dsListing.Tables("CHRONOS").Columns.Add("strTxnNo")
            m_dsListing.Tables("CHRONOS").Columns.Add("strCode")
            m_dsListing.Tables("CHRONOS").Columns.Add("strName")
            m_dsListing.Tables("CHRONOS").Columns.Add("strStatus")
            m_dsListing.Tables("CHRONOS").Columns.Add("dtTxnDate")
        End If

        Dim dsview As DataView

        Dim myDSManager As New DataViewManager(m_dsListing)

        dsview = myDSManager.CreateDataView(m_dsListing.Tables(0))

        Me.gcTxnList.DataSource = dsview

        ' Forces the grid to create its columns from the view so the caption lookups below can
        ' find them.
        Me.gcTxnList.ForceInitialize()
        Me.GridViewTxnList.Columns("strTxnNo").Caption = "Sales Delivery Order No"
        Me.GridViewTxnList.Columns("strCode").Caption = "Customer Code"
        Me.GridViewTxnList.Columns("strName").Caption = "Customer Name"
        Me.GridViewTxnList.Columns("strStatus").Caption = "Status"
        Me.GridViewTxnList.Columns("dtTxnDate").Caption = "Txn Date"

        GridViewTxnList.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Returns False when input checks, auto-picking or the save fail. Exit Function leaves the
    ''' Boolean at its default of False.
    ''' </summary>
    Protected Function IsSavedSalesDeliveryOrder() As Boolean
        ' Changes to False only when Save fails. Early exits return before reaching it.
        Dim bln As Boolean = True

        ' A negative result from VerifyInput means the input failed its checks.
        If VerifyInput() < 0 Then Return False

        'Retrieve Auto-picking Data
        If Not AutoPicking() Then
            Exit Function
        End If

        Dim objBLSales As New clsNewSalesDeliveryOrder(gRow.gConnectionInfo)



        Dim objMaster As clsNewSalesDeliveryOrder.SalesDeliveryOrderMasterTable
        objMaster.intCompanyID = gRow.intCompanyID
        ' A blank revision box keeps iRevTxnNo. Text that differs from strRevisionNo, ignoring
        ' case, sends -1 instead. For example, stored "R1" with typed "r2" gives -1, while typed
        ' "r1" keeps iRevTxnNo.
        If Me.txtRevision.Text.Trim() = String.Empty Then
            objMaster.intRevTxnNo = iRevTxnNo
        ElseIf Not Me.txtRevision.Text.Trim.ToUpper.Equals(strRevisionNo.ToUpper) Then
            objMaster.intRevTxnNo = -1
        Else
            objMaster.intRevTxnNo = iRevTxnNo
        End If

        objMaster.strTxnNo = strTxnNo

        objBLSales.MasterRow = objMaster

        Dim objMasterRev As New clsNewSalesDeliveryOrder.SalesDeliveryOrderRevRelTable
        ConstructValueForMasterRev(objMasterRev)

        ' Clearing first stops a repeated save from adding a second revision record.
        objBLSales.ClearMasterRev()
        objBLSales.AddMasterRev(objMasterRev)

        Dim objDetailObj As clsNewSalesDeliveryOrder.SalesDeliveryOrderRevRelDetailTable = Nothing

        ' The rate is looked up only when a currency is chosen. With no currency or a zero rate it
        ' falls back to 1, so detail values are never built with a zero rate.
        Dim dbSystemForexRate As Double = 0.0
        If Not Me.glkCurrency.EditValue Is Nothing AndAlso Not Me.glkCurrency.EditValue.ToString.Trim = String.Empty Then
            dbSystemForexRate = Common.getTodayCurrencyRate(gRow.gConnectionInfo, Me.glkCurrency.EditValue.ToString, gRow.datFinancialYear, gRow.intCompanyID)
        End If

        If dbSystemForexRate = 0.0 Then
            dbSystemForexRate = 1
        End If

        objBLSales.ClearRevDetail()

        ' One detail record is built for each grid row index from 0 to RowCount-1, each filled by
        ' ContructValueForRevDetail with the same rate.
        For iCount As Integer = 0 To gv.RowCount - 1

            objDetailObj = New clsNewSalesDeliveryOrder.SalesDeliveryOrderRevRelDetailTable
            ContructValueForRevDetail(objDetailObj, iCount, dbSystemForexRate)
            objBLSales.AddRevDetail(objDetailObj)

        Next

        ' A copy is passed, so the save works on its own table and not on the form's.
        objBLSales.AttachmentTable = m_dtAttachment.Copy




        objBLSales.FromConvertToInfo = m_FromConvertToInfo

        'Saving....
        If objBLSales.Save Then


            ' An empty key before saving marks a first save, so the status box is set before
            ' EnableControl reads it.
            If strTxnNo = String.Empty Then

                Me.txtStatus.Text = PublicDeclaration.EntryStatus
            End If

            m_FromConvertToInfo = objBLSales.FromConvertToInfo

            'Keep the returned attachments.
            m_dtAttachment = objBLSales.AttachmentTable.Copy
            'Capture back the retrieved PK.
            strTxnNo = objBLSales.MasterRow.strTxnNo
            iRevTxnNo = objBLSales.MasterRow.intRevTxnNo
            ' Kept so the next save can compare the revision box against it.
            strRevisionNo = objMasterRev.strRevisionNo

            If Me.txtRevision.Text.Trim() = String.Empty Then
                Me.txtRevision.Text = objMasterRev.strRevisionNo
            End If
            Me.txtTxnNo.Text = objBLSales.MasterRow.strTxnNo

            objBLSales = Nothing
            ' Button and field states are reapplied for the status now in the box.
            EnableControl(txtStatus.Text)
            ' Marks the saved rows as unchanged, so they no longer show as pending edits.
            m_dsSalesDeliveryOrder.AcceptChanges()
            m_dsSalesDeliveryOrderDetail.AcceptChanges()
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            bln = False
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
        ' Runs after both a successful and a failed save.
        UpdateBackTOLHSList()
        Return bln
    End Function

    Protected Sub UpdateBackTOLHSList()
        'Performance Checking
        If strTxnNo.Trim = PublicDeclaration.EntryStatus AndAlso iRevTxnNo = -1 Then Exit Sub

        Dim iRow As Integer = -1
        Dim row As DataRow = Nothing

        '1. To update the record back on the LHS
        iRow = Me.glkDoNoList.Properties.View.LocateByValue(0, Me.glkDoNoList.Properties.View.Columns("strTxnNo"), strTxnNo)
        If Me.glkDoNoList.Properties.View.IsValidRowHandle(iRow) Then
            Me.glkDoNoList.Properties.View.SetRowCellValue(iRow, "intRevTxnNo", iRevTxnNo)
            Me.glkDoNoList.Properties.View.SetRowCellValue(iRow, "strStatus", txtStatus.Text)
            Me.glkDoNoList.Properties.View.RefreshRow(iRow)
        End If


        '2. For LHS listing (Gridview Listing)

        ' See status if currently the search is for "ALL" or "strStatus" is this status
        ' OR if user change any record from   "<ALL>" to deleted
        If Me.cboStatus.Text.Trim = String.Empty Or Me.txtStatus.Text.Equals(Me.cboStatus.Text) Then
            iRow = Me.GridViewTxnList.LocateByValue(0, Me.gcTxnNo, strTxnNo)
            If Me.GridViewTxnList.IsValidRowHandle(iRow) Then

                GridViewTxnList.SetRowCellValue(iRow, "intRevTxnNo", iRevTxnNo)
                GridViewTxnList.SetRowCellValue(iRow, "strStatus", Me.txtStatus.Text)
                Me.GridViewTxnList.RefreshRow(iRow)
            Else
                'the record is not in the LHS gridview.  Reason may be that user change the Draft status to others (eg. Confirmed)
                Select Case Common.GetString(Me.cmbSearchBy.EditValue).Trim.ToUpper
                    ' A missing row is added back only when searching by "TXN NO". Other search
                    ' modes leave it out of the list.
                    Case "TXN NO"
                        '==> we can add the record back to the LHS
                        row = m_dsListing.Tables(0).NewRow
                        row("strRevTxnNo") = txtTxnNo.Text
                        row("strTxnNo") = strTxnNo
                        row("strStatus") = txtStatus.Text
                        ' The listing shows today's date for the added row.
                        row("dtTxnDate") = Today
                        row("intTxnNo") = iRevTxnNo
                        m_dsListing.Tables(0).Rows.Add(row)
                End Select
            End If
        Else
            'this record not suitable for searching criteria
            iRow = Me.GridViewTxnList.LocateByValue(0, Me.gcTxnNo, strTxnNo)
            If Me.GridViewTxnList.IsValidRowHandle(iRow) Then
                ' PostEditor follows the delete so the open cell editor does not keep a value for
                ' the removed row.
                Me.GridViewTxnList.DeleteRow(iRow)
                GridViewTxnList.PostEditor()
            End If
        End If

        ' Rebinds the listing if the grid has lost its data source.
        If Me.gcTxnList.DataSource Is Nothing Then
            CreateLHSGridTableStyle()
        End If

        Dim objSO As New SalesComm

        'to remove the SO record from the list if whole SO was fully delivered
        objSO.RemoveSalesOrderIfFullyDelivered(gRow.gConnectionInfo, m_dsListing, txtSoNo.Text, gRow.intCompanyID)
        objSO = Nothing
    End Sub

#End Region

End Class
