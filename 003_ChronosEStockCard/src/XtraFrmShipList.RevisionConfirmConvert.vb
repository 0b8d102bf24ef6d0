' Drives the shipping form's revision switching, confirmation, convert-to menu, attachments,
' printing, auto picking and on-the-fly additions to grid lookup lists. m_dsShipMaster holds the
' ship-to values that the same-as-bill checkbox keeps in step, and m_dsTxnMaster supplies the row
' schema used to reload a chosen revision. m_strTxnNo and m_intRevTxnNo identify the loaded record
' for the confirm, print, revision and attachment calls. A revision picked from the dialog or
' typed into the box flows into GetRevision, which validates it, reloads the record and then sets
' which controls are enabled. ConfirmTxn checks that the shipping is still open, confirms it, and
' then refreshes the status, the side list and the conversion info.
Imports DevExpress.XtraReports.UI
Imports Chronos.clsMigrationTools
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors
Imports Chronos.eStockCardCustomReport
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only row 0 of table 0 is read or written in this file, and every access first checks that
    ''' the dataset, table and row exist.
    ''' </summary>
    Private m_dsShipMaster As DataSet
    ''' <summary>
    ''' Used here only as the schema for a blank key row in GetRevision, so it must hold at least
    ''' one table before a revision is chosen.
    ''' </summary>
    Private m_dsTxnMaster As DataSet

    ''' <summary>
    ''' Checked copies the bill-to text into the ship row and sets the flag. Unchecked clears the
    ''' copied address only while it still equals the bill-to text, so a ship-to the user has edited
    ''' survives unticking. The indeterminate state changes nothing.
    ''' </summary>
    Private Sub ChkShipSameBill_CheckStateChanged(sender As Object, e As EventArgs) Handles ChkShipSameBill.CheckStateChanged
        If ChkShipSameBill.CheckState = CheckState.Checked Then
            If Not m_dsShipMaster Is Nothing AndAlso m_dsShipMaster.Tables.Count > 0 AndAlso m_dsShipMaster.Tables(0).Rows.Count > 0 Then
                m_dsShipMaster.Tables(0).Rows(0)(DocumentKeys.Decode(3302168)) = MemoBillto.Text
                m_dsShipMaster.Tables(0).Rows(0)(DocumentKeys.Decode(3302186)) = True
            End If
        ElseIf ChkShipSameBill.CheckState = CheckState.Unchecked Then
            If Not m_dsShipMaster Is Nothing AndAlso m_dsShipMaster.Tables.Count > 0 AndAlso m_dsShipMaster.Tables(0).Rows.Count > 0 Then
                ' The column check guards only the compare-and-clear step; the flag below is reset
                ' to False either way.
                If m_dsShipMaster.Tables(0).Columns.Contains(DocumentKeys.Decode(3302210)) Then
                    If GetString(m_dsShipMaster.Tables(0).Rows(0)(DocumentKeys.Decode(3302228))).Equals(MemoBillto.Text) Then
                        m_dsShipMaster.Tables(0).Rows(0)(DocumentKeys.Decode(3302246)) = String.Empty
                    End If
                End If

                m_dsShipMaster.Tables(0).Rows(0)(DocumentKeys.Decode(3302264)) = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Revision key -1 is passed because only the revision number is known at this point; whatever
    ''' the view dialog returns is handed unchanged to GetRevision.
    ''' </summary>
    Private Sub txtRevision_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        Dim mCheckRevisionInfo As New CheckRevisionInfo
        mCheckRevisionInfo.intCompanyID = Common.gintCompanyID
        mCheckRevisionInfo.intRevTxnNo = -1
        mCheckRevisionInfo.strTxnNo = m_strTxnNo
        mCheckRevisionInfo.strRevisionNo = txtRevision.Text.Trim
        mCheckRevisionInfo.strType = DocumentKeys.Decode(3302288)
        Dim cRevisionInfo As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(mCheckRevisionInfo)
        GetRevision(cRevisionInfo)
    End Sub

    ''' <summary>
    ''' Revision numbers are compared case-insensitively after trimming, so " r2 " against a current
    ''' "R2" exits with no reload. A revision that SalesComm rejects also exits silently, leaving
    ''' the form as it was. Otherwise the record is reloaded and controls are enabled either by the
    ''' current status, for the latest revision, or by a fixed status value for older ones.
    ''' </summary>
    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(m_strRevision.ToUpper.Trim) Then Exit Sub
        Dim _cSalesComm As SalesComm = New SalesComm(Common.cnAdmin)
        If Not _cSalesComm.IsValidRevision(_RevisionInfo) Then
            _RevisionInfo = Nothing
            _cSalesComm = Nothing
            Exit Sub
        End If

        ' The row is never added to the table; it only carries the transaction number and revision
        ' key into GetTxnMasterRow.
        Dim mDR As DataRow = m_dsTxnMaster.Tables(0).NewRow
        mDR(DocumentKeys.Decode(3302300)) = m_strTxnNo
        mDR(DocumentKeys.Decode(3302316)) = _RevisionInfo.intRevTxnNo
        GetTxnMasterRow(mDR)
        mDR = Nothing

        ' The status text is read after GetTxnMasterRow has run, so EnableControl sees whatever
        ' status the reload left in the box.
        If _cSalesComm.IsLatestRevision(_RevisionInfo) Then
            EnableControl(txtStatus.Text)
        Else
            EnableControl(DocumentKeys.Decode(3302340))
        End If

        _RevisionInfo = Nothing
        _cSalesComm = Nothing
    End Sub

    Private Sub cmdConfirm_Click(sender As Object, e As EventArgs) Handles cmdConfirm.Click
        Call ConfirmTxn()
    End Sub
    ''' <summary>
    ''' Describes the current document as the source of a conversion. ToType stays empty until a
    ''' convert-to menu item sets it, and AlreadyConvert starts as False.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()
        _arrInfo.AlreadyConvert = False
        _arrInfo.StrSONO = txtSoNo.Text.Trim
        _arrInfo.FromTxnNo = txtTxnNo.Text.Trim
        _arrInfo.FromRevNo = m_intRevTxnNo
        _arrInfo.FromType = DocumentKeys.Decode(3302356)
        _arrInfo.ToType = String.Empty
    End Sub
    Protected Sub ConfirmTxn()
        ' A value of -1 in m_intRevTxnNo is treated as no record loaded, so nothing is confirmed.
        ' Print makes the same check.
        If m_intRevTxnNo = -1 Then Exit Sub

        ' The open check runs against the database by revision key before any confirm data is
        ' built; a closed shipping only shows a message.
        If Not clsNewSalesShip.IsSalesShippingStillOpen(Common.cnAdmin, m_intRevTxnNo) Then
            XtraMessageBox.Show(LookAndFeel, DocumentKeys.Decode(3302368), My.Resources.Resources.Msg_Title_INFO, _
                      MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim ConfirmInfo As New ConfirmInfo
        ConfirmInfo.strTxnNo = m_strTxnNo
        ConfirmInfo.intRevTxnNo = m_intRevTxnNo
        ConfirmInfo.strType = DocumentKeys.Decode(3302542)
        ConfirmInfo.UserID = Common.gUserInfo.UserID
        ConfirmInfo.intCompanyID = Common.gintCompanyID

        Dim cShip As New clsNewSalesShip(Common.cnAdmin)
        ' On success, the status box is set to a fixed value and passed to EnableControl so the
        ' controls match the confirmed state. The side list is refreshed, and
        ' PopulateConvertToInfo runs last so _arrInfo picks up the SO and transaction numbers as
        ' they stand after confirming. On failure nothing on the form changes.
        If cShip.ConfirmTxn(ConfirmInfo) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_OKAY, _
                       My.Resources.Resources.Msg_Title_INFO, _
                       MessageBoxButtons.OK, MessageBoxIcon.Information)

            txtStatus.Text = DocumentKeys.Decode(3302554)
            EnableControl(txtStatus.Text)

            Call UpdateBackTOLHSList()
            cShip = Nothing
            PopulateConvertToInfo()
        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_FAILED, _
                       My.Resources.Resources.Msg_Title_INFO, _
                       MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' A blank box is ignored. A typed revision goes straight to GetRevision without the dialog, so
    ''' the same-revision and validity checks there are the only filter.
    ''' </summary>
    Private Sub txtRevision_Validated(sender As Object, e As EventArgs) Handles txtRevision.Validated
        If txtRevision.Text.Trim <> String.Empty Then
            Dim mCheckRevisionInfo As New CheckRevisionInfo
            mCheckRevisionInfo.intCompanyID = Common.gintCompanyID
            mCheckRevisionInfo.intRevTxnNo = -1
            mCheckRevisionInfo.strTxnNo = m_strTxnNo
            mCheckRevisionInfo.strRevisionNo = txtRevision.Text.Trim
            mCheckRevisionInfo.strType = DocumentKeys.Decode(3302576)
            GetRevision(mCheckRevisionInfo)
        End If
    End Sub

    ''' <summary>
    ''' The dialog gets a copy of m_dsAttFiles, so the form's table changes only when a non-null
    ''' result is copied back. The control is rebound either way. m_dsAttFiles must already exist,
    ''' because Copy is called on it before and after the dialog.
    ''' </summary>
    Private Sub HyperLinkEditAttachment_Click(sender As Object, e As EventArgs) Handles HyperLinkEditAttachment.Click
        Dim mCheckAttachmentInfo As New CheckAttachmentInfo
        mCheckAttachmentInfo.intCompanyID = Common.gintCompanyID
        mCheckAttachmentInfo.intRevTxnNo = m_intRevTxnNo
        mCheckAttachmentInfo.strRevisionNo = txtRevision.Text.Trim
        mCheckAttachmentInfo.strType = DocumentKeys.Decode(3302588)
        mCheckAttachmentInfo.strTxnNo = m_strTxnNo
        mCheckAttachmentInfo.TxnStatus = txtStatus.Text.Trim
        mCheckAttachmentInfo.dtAttachment = Me.m_dsAttFiles.Copy

        mCheckAttachmentInfo = XtraFrmAddAttachment.AddAttachment(mCheckAttachmentInfo)

        If Not mCheckAttachmentInfo.dtAttachment Is Nothing Then
            m_dsAttFiles = mCheckAttachmentInfo.dtAttachment.Copy
        End If

        BindAttachment(Me.HyperLinkEditAttachment, Me.m_dsAttFiles.Copy)
    End Sub

    Private Sub cmdConvertTo_Click(sender As Object, e As EventArgs) Handles cmdConvertTo.Click
        Call CreateContextMenuForConvertToButton(cmdConvertTo)
    End Sub

    ''' <summary>
    ''' The clicked item's Tag becomes the conversion target type, and AlreadyConvert is reset so
    ''' the target counts as not yet converted.
    ''' </summary>
    Private Sub Convert_ToButton_ItemClick(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            _arrInfo.ToType = CType(sender, ToolStripMenuItem).Tag.ToString
            _arrInfo.AlreadyConvert = False

            Select Case CType(sender, ToolStripMenuItem).Tag.ToString
                Case DocumentKeys.Decode(3302600)
                Case DocumentKeys.Decode(3302608)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' A fresh menu is built on every click and shown at the button's position, mapped to the
    ''' screen through lycMain, opening above and to the right. Items the user lacks the privilege
    ''' code for stay visible but are disabled.
    ''' </summary>
    Protected Sub CreateContextMenuForConvertToButton(ByRef Button As SimpleButton)
        Button.ContextMenuStrip = Nothing
        Dim cMenus As ContextMenuStrip
        cMenus = New ContextMenuStrip
        cMenus.ShowImageMargin = False
        ' Disposal is posted with BeginInvoke so the strip is not torn down while its own Closed
        ' event is still running; since each click creates a new strip, this frees the previous
        ' one.
        AddHandler cMenus.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) Me.BeginInvoke(New MethodInvoker(Sub() CType(s, ContextMenuStrip).Dispose()))
        Dim Item As ToolStripMenuItem = Nothing

        Item = New ToolStripMenuItem(DocumentKeys.Decode(3302618), Nothing, AddressOf Convert_ToButton_ItemClick)
        Item.Tag = DocumentKeys.Decode(3302636)
        If Not Common.gUserInfo.IsPrivilegesCodeAllowed(DocumentKeys.Decode(3302646)) Then Item.Enabled = False
        cMenus.Items.Add(Item)

        Item = New ToolStripMenuItem(DocumentKeys.Decode(3302658), Nothing, AddressOf Convert_ToButton_ItemClick)
        Item.Tag = DocumentKeys.Decode(3302690)
        If Not Common.gUserInfo.IsPrivilegesCodeAllowed(DocumentKeys.Decode(3302698)) Then Item.Enabled = False
        cMenus.Items.Add(Item)

        cMenus.Show(Me.lycMain.PointToScreen(Button.Location), ToolStripDropDownDirection.AboveRight)
    End Sub

    ''' <summary>
    ''' Null or blank values are skipped so FillStatusAccordingToSearch only receives a real search
    ''' key.
    ''' </summary>
    Private Sub cmbSearchBy_EditValueChanged(sender As Object, e As EventArgs) Handles cmbSearchBy.EditValueChanged
        If cmbSearchBy.EditValue Is Nothing Then Exit Sub
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub

        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
    End Sub


    ''' <summary>
    ''' Returns True when the master setting is off, when the SO number is blank, or when SalesComm
    ''' reports that no auto picking is needed. Otherwise it runs picking with a master row whose
    ''' revision key is -1, and returns False after showing the picker's error text when that fails.
    ''' </summary>
    Protected Function AutoPicking() As Boolean
        If Not AllowAutoPickingMasterSetting Then Return True


        Dim mAns As Boolean = True

        If txtSoNo.Text.Trim <> String.Empty Then

            Dim AutoPickInfo As New CheckAutoPickInfo
            AutoPickInfo.strSoNO = txtSoNo.Text.Trim
            AutoPickInfo.intCompanyID = Common.gintCompanyID

            Dim cComm As New SalesComm(Common.cnAdmin)
            If cComm.IsAutoPickingNeed(AutoPickInfo) Then
                Dim cPick As clsNewSalesPicking
                Dim AutoPickResult As New clsNewSalesPicking.AutoPickingResult
                AutoPickResult.GetAutoPickInfo = AutoPickInfo
                AutoPickResult.MasterInfo.intCompanyID = Common.gintCompanyID
                AutoPickResult.MasterInfo.intRevTxnNo = -1
                AutoPickResult.MasterInfo.strTxnNo = DocumentKeys.Decode(3302710)


                cPick = New clsNewSalesPicking(Common.cnAdmin)
                ' The picker is given the master info filled above before AutoPicking runs.
                cPick.MasterRow = AutoPickResult.MasterInfo

                If Not cPick.AutoPicking(AutoPickResult) Then
                    XtraMessageBox.Show(LookAndFeel, AutoPickResult.strError, _
                                    My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    Return True
                End If
            End If


        End If

        Return mAns
    End Function


    Private Sub cmdASearch_Click(sender As Object, e As EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub

    ''' <summary>
    ''' Nothing is printed while no revision is loaded. The wait cursor is reset on both the failure
    ''' and success paths, and on failure before the message box shows.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        If m_intRevTxnNo = -1 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim _clsPreview As New clsPreviewSetting
        If Not _clsPreview.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesShipping, m_intRevTxnNo.ToString, Me.LookAndFeel()) Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel(), DocumentKeys.Decode(3302718), _
                                My.Resources.Resources.Msg_Title_ERR, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds one table with twelve columns added by name only, so each is a string column. The
    ''' names must match the keys PopulateShipDetail writes.
    ''' </summary>
    Private Function CreateTableForShipDetail() As DataSet
        Dim mDs As New DataSet
        mDs.Tables.Add(DocumentKeys.Decode(3302766))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302802))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302830))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302854))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302876))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302894))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302904))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302914))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302932))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302948))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302980))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3302998))
        mDs.Tables(0).Columns.Add(DocumentKeys.Decode(3303024))
        Return mDs
    End Function

    ''' <summary>
    ''' Rows are cleared first, so the table always ends up with exactly one row. glkPaymentTerm and
    ''' glkCustomer must hold a value, since ToString is called on them. The ship-to columns are
    ''' filled from the bill-to fields only when the checkbox is ticked, and are left DBNull
    ''' otherwise. The same dataset passed in is changed and returned.
    ''' </summary>
    Private Function PopulateShipDetail(ByRef mDs As DataSet) As DataSet
        mDs.Tables(0).Rows.Clear()

        Dim Dr As DataRow
        With mDs.Tables(0)
            Dr = .NewRow
            Dr(DocumentKeys.Decode(3303050)) = CType(glkPaymentTerm.EditValue, Object).ToString
            Dr(DocumentKeys.Decode(3303078)) = txtCustPo.Text.Trim
            Dr(DocumentKeys.Decode(3303102)) = CType(glkCustomer.EditValue, Object).ToString
            Dr(DocumentKeys.Decode(3303124)) = MemoBillto.Text.Trim
            Dr(DocumentKeys.Decode(3303142)) = txtCustTelNo.Text.Trim
            Dr(DocumentKeys.Decode(3303152)) = txtFaxNo.Text.Trim
            Dr(DocumentKeys.Decode(3303162)) = cboAttentionTo.Text.Trim
            Dr(DocumentKeys.Decode(3303180)) = MemoRemark.Text.Trim

            If ChkShipSameBill.Checked = True Then
                Dr(DocumentKeys.Decode(3303196)) = CType(glkCustomer.EditValue, Object).ToString
                Dr(DocumentKeys.Decode(3303228)) = MemoBillto.Text.Trim
                Dr(DocumentKeys.Decode(3303246)) = txtCustTelNo.Text.Trim
                Dr(DocumentKeys.Decode(3303272)) = txtFaxNo.Text.Trim
            End If

            .Rows.Add(Dr)
        End With

        Return mDs
    End Function

    ''' <summary>
    ''' After the user answers Yes, the term is saved to the database first. Only on success is a
    ''' row added locally, with a null key and the typed text in both display columns. AcceptChanges
    ''' keeps the new row from staying pending as Added. Handled=True tells the editor to accept the
    ''' value. On a save failure the value is refused and the editor is reopened. Answering No
    ''' leaves everything unchanged.
    ''' </summary>
    Private Sub RepShipMethod_ProcessNewValue(sender As Object, e As ProcessNewValueEventArgs) Handles RepShipMethod.ProcessNewValue
        If CType(e.DisplayValue, Object).ToString = String.Empty Then Exit Sub

        If XtraMessageBox.Show(Me, My.Resources.Resources.Msg_COM_ADD_LIST_START & CType(e.DisplayValue, Object).ToString & _
                               My.Resources.Resources.Msg_IN_ADDTOITEMLIST, My.Resources.Resources.Msg_Title_CFM, _
                            MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If OperationCommon.AddOnFlyShippingTerm(Common.cnAdmin, CType(e.DisplayValue, Object).ToString, Common.gintCompanyID) Then
                Dim _drOnFly As DataRow = TryCast(RepShipMethod.DataSource, DataTable).NewRow
                _drOnFly(DocumentKeys.Decode(3303298)) = DBNull.Value
                _drOnFly(DocumentKeys.Decode(3303306)) = CType(e.DisplayValue, Object).ToString
                _drOnFly(DocumentKeys.Decode(3303318)) = CType(e.DisplayValue, Object).ToString

                TryCast(RepShipMethod.DataSource, DataTable).Rows.Add(_drOnFly)

                TryCast(RepShipMethod.DataSource, DataTable).AcceptChanges()
                e.Handled = True
            Else
                e.Handled = False
                gv.ShowEditor()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the ship method list, the driver name is added only to the local data source: there
    ''' is no database call and no AcceptChanges.
    ''' </summary>
    Private Sub RepDriverName_ProcessNewValue(sender As Object, e As ProcessNewValueEventArgs) Handles RepDriverName.ProcessNewValue
        If CType(e.DisplayValue, Object).ToString = String.Empty Then Exit Sub

        If XtraMessageBox.Show(Me, My.Resources.Resources.Msg_COM_ADD_LIST_START & CType(e.DisplayValue, Object).ToString & _
                               My.Resources.Resources.Msg_IN_ADDTOITEMLIST, My.Resources.Resources.Msg_Title_CFM, _
                            MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim _drOnFly As DataRow = TryCast(RepDriverName.DataSource, DataTable).NewRow
            _drOnFly(DocumentKeys.Decode(3303344)) = CType(e.DisplayValue, Object).ToString
            TryCast(RepDriverName.DataSource, DataTable).Rows.Add(_drOnFly)

            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same flow as driver names: on Yes the typed truck number is added only to the grid's local
    ''' list.
    ''' </summary>
    Private Sub RepTruckNo_ProcessNewValue(sender As Object, e As ProcessNewValueEventArgs) Handles RepTruckNo.ProcessNewValue
        If CType(e.DisplayValue, Object).ToString = String.Empty Then Exit Sub

        If XtraMessageBox.Show(Me, My.Resources.Resources.Msg_COM_ADD_LIST_START & CType(e.DisplayValue, Object).ToString & _
                               My.Resources.Resources.Msg_IN_ADDTOITEMLIST, My.Resources.Resources.Msg_Title_CFM, _
                            MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim _drOnFly As DataRow = TryCast(RepTruckNo.DataSource, DataTable).NewRow
            _drOnFly(DocumentKeys.Decode(3303370)) = CType(e.DisplayValue, Object).ToString
            TryCast(RepTruckNo.DataSource, DataTable).Rows.Add(_drOnFly)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only when a valid row is focused. The dialog is prefilled with the row's current text,
    ''' and the result is written back only when the dialog was not cancelled.
    ''' </summary>
    Private Sub RepMoreDesc_Click(sender As Object, e As EventArgs) Handles RepMoreDesc.Click
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            Dim _clsAddMoreDesc As New clsResultAddMoreDesc
            _clsAddMoreDesc.strPreviousDesc = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, _
                                                                           DocumentKeys.Decode(3303390)))
            _clsAddMoreDesc = clsAddMoreDesc.AddMoreDesc(_clsAddMoreDesc)
            If _clsAddMoreDesc.Canceled = False Then
                gv.SetRowCellValue(gv.FocusedRowHandle, DocumentKeys.Decode(3303410), _
                                   _clsAddMoreDesc.strMoreDesc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The left dock panel layout is restored per form name, user and company when the dock manager
    ''' loads.
    ''' </summary>
    Private Sub DockManager1_Load(sender As Object, e As EventArgs) Handles DockManager1.Load
        LoadDockPanelLayout(DockPanelLeft, Me.Name, Common.gUserInfo.UserID, Common.gintCompanyID)
    End Sub

End Class
