' Handles setting up, clearing and closing a sales receive-payment screen. On load it applies
' skins and saved colours, adds one read-only text box per custom label, and rebuilds empty master
' and detail datasets, input masks and the search panel. It then marks the screen as a new
' transaction and, in View mode, reloads an existing transaction by its number and revision. The
' detail dataset and attachment table built here are what the closing handler checks for unsaved
' work. Text boxes added for custom labels are later filled from the selected customer's record.
Imports Chronos.EStockCard.Common
Imports DevExpress.XtraLayout

Partial Public Class XtraFrmSalesReceivePayment

    Inherits DevExpress.XtraEditors.XtraForm

#Region "Screen Variable"

    ''' <summary>
    ''' ClearGridDetail sets this to Nothing and relies on the scheme fill call to supply a dataset
    ''' with a first table before NewRow is taken from it.
    ''' </summary>
    Private m_dsMasterScheme As DataSet
    ''' <summary>
    ''' InitScreenMode uses only the schema of its first table, to build a key row for the View-mode
    ''' lookup.
    ''' </summary>
    Private m_dsTxnMaster As DataSet
    ''' <summary>
    ''' -1 marks a new, unsaved transaction; InitScreenMode loads nothing while it is -1.
    ''' </summary>
    Private m_RevTxnNo As Integer 'revision no
    ''' <summary>
    ''' Holds NEWFLAG for a new transaction, otherwise the number being viewed.
    ''' </summary>
    Private m_TxnNo As String 'Txn No
    ''' <summary>
    ''' Text shown in txtRevision; a new transaction starts at "1".
    ''' </summary>
    Private m_RevisionNo As String
    ''' <summary>
    ''' On a discarded close, every non-deleted row with a session id has its attachment deleted.
    ''' </summary>
    Private m_Attachments As DataTable 'Attachment
    ''' <summary>
    ''' Replaced with a fresh instance each time the search panel is cleared.
    ''' </summary>
    Private m_SearchCriteria As clsResultAdvancedSearchSales
    Private m_FromConvertToInfo As SalesModuleConvertToInfo
    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return m_FromConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_FromConvertToInfo = value
        End Set
    End Property

#End Region

#Region "Event Handle"

    ''' <summary>
    ''' Only closes started by the user are checked. If the detail dataset has pending changes the
    ''' user chooses: Yes saves and keeps the form open if saving fails, No discards pending
    ''' attachments, Cancel keeps the form open.
    ''' </summary>
    Private Sub XtraFrmSalesReceivePayment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        'Cancel Close if is user click the close button and there is unsaved information
        If e.CloseReason = CloseReason.UserClosing Then

            'Ask user whether to save first if there is any unsaved information
            If Not Me.m_dsSalesReceivePayDetail Is Nothing AndAlso Me.m_dsSalesReceivePayDetail.HasChanges Then

                ' Button2 is No, so pressing Enter discards the changes rather than saving them.
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If result = Windows.Forms.DialogResult.Yes Then
                    If Not IsSavedSalesInvoiceOK() Then
                        e.Cancel = True
                    End If
                ElseIf result = Windows.Forms.DialogResult.No Then

                    ' DataTable.GetChanges returns Nothing when no row is added, modified or
                    ' deleted, so attachments are removed only when the table has pending edits.
                    If m_Attachments IsNot Nothing AndAlso m_Attachments.GetChanges IsNot Nothing Then
                        RemoveAttachment(m_Attachments)
                    End If

                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If

            End If

            ' When the screen was opened from a report, it returns here and never reaches the
            ' main tab control call below.
            If m_CallFromReport Then
                Exit Sub
            End If

            ' A failed save or Cancel leaves e.Cancel set, so the main form's tab is closed only
            ' when the close goes ahead.
            If Not e.Cancel Then
                g_frmMain.XtraTabControlMain_CloseButtonClick(Me, Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Order matters: ClearScreen rebuilds the datasets and masks before lookups are bound, and
    ''' InitDefaultValue sets the new-transaction values before InitScreenMode, which in View mode
    ''' overwrites them with the transaction to show.
    ''' </summary>
    Private Sub XtraFrmSalesReceivePayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        Common.ApplyModuleRelatedFontColor(Me.lblLine, True, False)

        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkinGridView(gv, gc, True, False)
        Common.ApplyDefaultSkinGridView(Me.gvSearch, Me.gcSearch, True, True)

        ' Colours are stored separately for the detail grid and the search grid, keyed by form
        ' name, user and company.
        LoadColor(gv, Common.FORMNAME_SALES_RCV_PAYMENT, g_User.UserID, g_strCompanyID)
        LoadColor(gvSearch, Common.FORMNAME_SALES_RCV_PAYMENT_SEARCH, g_User.UserID, g_strCompanyID)

        ' Must run before a customer is picked, because GetSelectedCustomerInfo fills the text
        ' boxes this adds to txtCustom.
        InitCustomLabel(Common.UDFTABLE_TPLSLSHD)

        ApplyCustomControlColor(lycMain, Common.UDFTABLE_TPLSLSHD, g_User.UserID, g_strCompanyID)

        ClearScreen()

        InitData()

        InitDefaultValue()

        GetSalesReceivePayDetail(Me)

        InitScreenMode(m_ScreenMode, m_InitScreenInfo)
        Me.glkCustomer.Focus()
    End Sub

#End Region

#Region "Private Method"

    ''' <summary>
    ''' Loads the custom label definitions for the given table and creates one dynamic text box for
    ''' each, using its reserve column as the control name and its label as the caption key.
    ''' </summary>
    Public Sub InitCustomLabel(ByVal customTable As String)
        Dim objCustomInfoOp As New clsCustomInfoOp
        Dim objCustomInfoData As New clsCustomInfoData
        Dim arr_DynamicText As System.Collections.ArrayList

        arr_DynamicText = New ArrayList
        objCustomInfoOp.LoadCustomLabel(customTable, g_DefDBSetting)

        For Each objCustomInfoData In objCustomInfoOp.GetCustomInfoList
            AddDynamicText(objCustomInfoData.reserveCol, objCustomInfoData.labelName)
        Next

    End Sub

    ''' <summary>
    ''' The layout item goes into HiddenItems, so it stays off the visible layout until it is placed
    ''' through layout customisation. The box is disabled for display only, and its Tag keeps the
    ''' reserve column name that GetSelectedCustomerInfo uses to pick the customer field.
    ''' </summary>
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
        Dim itmDynamicText As New LayoutControlItem
        Dim ctrTextBox As DevExpress.XtraEditors.TextEdit

        Me.lycMain.HiddenItems.AddRange(New BaseLayoutItem() {itmDynamicText})

        ctrTextBox = New DevExpress.XtraEditors.TextEdit
        ctrTextBox.Name = txtName
        ctrTextBox.Font = DefaultFont
        ctrTextBox.Tag = txtName

        itmDynamicText.Control = ctrTextBox
        itmDynamicText.Name = txtLabel
        itmDynamicText.Text = g_objLocalize.GetLocalizeText(txtLabel)
        itmDynamicText.Control.Enabled = False
        itmDynamicText.Control.BackColor = Color.White
        itmDynamicText.AppearanceItemCaption.Font = DefaultFont

        itmDynamicText.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        Me.txtCustom.Add(ctrTextBox)
    End Sub

    ''' <summary>
    ''' Blanks every dynamic text box but leaves the boxes and their layout items in place.
    ''' </summary>
    Public Sub ClearDynamicText()
        Dim ctrTextBox As New DevExpress.XtraEditors.TextEdit

        For Each ctrTextBox In Me.txtCustom
            ctrTextBox.EditValue = String.Empty
        Next
    End Sub

    ''' <summary>
    ''' Writes a running number into each non-deleted row of the first table, starting at
    ''' currentrow, and returns the next free number through the ByRef argument. Example: currentrow
    ''' 1 and three rows with the second deleted gives 1 and 2, and currentrow ends at 3. Deleted
    ''' rows are skipped because their fields cannot be written.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As System.Data.DataSet, ByRef currentrow As Integer)
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In ds.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then
                    row(COL_RUNNING) = currentrow
                    currentrow = currentrow + 1
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Acts only in View mode with screen info supplied; a NEWFLAG number or a -1 revision leaves
    ''' the screen as a new transaction.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        If ScreenMode = Global.Chronos.EStockCard.ScreenMode.View Then
            If Not InitScreenInfo Is Nothing Then
                m_TxnNo = InitScreenInfo.TxnNo
                m_RevTxnNo = InitScreenInfo.RevTxnNo
                If m_TxnNo.Trim <> NEWFLAG AndAlso m_RevTxnNo <> -1 Then

                    ' The row is only a key holder for GetTxnMasterRow and is never added to the
                    ' table. m_dsTxnMaster must already hold a table with the txn no and revision
                    ' columns.
                    Dim masterRow As DataRow = m_dsTxnMaster.Tables(0).NewRow
                    ' Only the transaction number and revision are set; GetTxnMasterRow receives
                    ' this unattached row as the key.
                    masterRow(COL_TXNNO) = m_TxnNo
                    masterRow(COL_REVISIONNO) = m_RevTxnNo
                    GetTxnMasterRow(masterRow)
                    masterRow = Nothing
                    ' Same control-state call InitData makes, run again after the transaction is
                    ' loaded.
                    EnableControl(String.Empty)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank code returns at once and leaves every field as it is. When no customer is found, the
    ''' bill-to address, phone, fax and attention are cleared, but currency and the custom boxes
    ''' keep their old values.
    ''' </summary>
    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)
        If CustomerCode.Trim.Equals(String.Empty) Then Exit Sub

        Dim ds As New DataSet
        ds = LookupCustomer(g_DefDBSetting, CStr(g_strCompanyID), CustomerCode)

        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim obj As New DevExpress.XtraEditors.TextEdit
            For Each obj In txtCustom
                ' The customer column read is TPLSMCUS_UDF followed by the box's Tag, the reserve
                ' column name set in AddDynamicText.
                obj.EditValue = ds.Tables(0).Rows(0)(TPLSMCUS_UDF & obj.Tag.ToString)
            Next
            ' The mobile number replaces the phone field only when it is neither null nor blank,
            ' so a customer without one leaves the previous value.
            If Not System.Convert.IsDBNull(ds.Tables(0).Rows(0)(COL_MOBILE)) Then
                If ds.Tables(0).Rows(0)(COL_MOBILE).ToString.Trim <> String.Empty Then
                    Me.txtCustTelNo.EditValue = ds.Tables(0).Rows(0)(COL_MOBILE).ToString.Trim
                End If
            Else
                'Do nothing
            End If


            ' In effect the fax number is copied only when it is not blank after trimming;
            ' otherwise the previous value stays.
            If Not System.Convert.IsDBNull(ds.Tables(0).Rows(0)(COL_FAXNO).ToString) Then
                If ds.Tables(0).Rows(0)(COL_FAXNO).ToString.Trim <> String.Empty Then
                    Me.txtFaxNo.EditValue = ds.Tables(0).Rows(0)(COL_FAXNO).ToString.Trim
                End If
            Else
                'Do nothing
            End If

            Me.cboAttentionTo.EditValue = ds.Tables(0).Rows(0)(COL_ATTENTION).ToString
            Dim strAddress As String = ""
            If ds.Tables(0).Rows(0)(TPLCUS_ADDR1).ToString <> String.Empty Then
                strAddress = strAddress & ds.Tables(0).Rows(0)(TPLCUS_ADDR1).ToString
            End If

            If ds.Tables(0).Rows(0)(TPLCUS_ADDR2).ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbCrLf
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)(TPLCUS_ADDR2).ToString
            End If

            If ds.Tables(0).Rows(0)(TPLCUS_ADDR3).ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbCrLf
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)(TPLCUS_ADDR3).ToString
            End If

            If ds.Tables(0).Rows(0)(TPLCUS_ADDR4).ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbCrLf
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)(TPLCUS_ADDR4).ToString
            End If

            If ds.Tables(0).Rows(0)(TPLCUS_TOWN).ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbCrLf
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)(TPLCUS_TOWN).ToString
            End If

            If ds.Tables(0).Rows(0)(TPLCUS_POSTCODE).ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbCrLf
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)(TPLCUS_POSTCODE).ToString
            End If

            If ds.Tables(0).Rows(0)(TPLCUS_STATE).ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbCrLf
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)(TPLCUS_STATE).ToString
            End If

            If ds.Tables(0).Rows(0)(TPLCUS_COUNTRY).ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbCrLf
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)(TPLCUS_COUNTRY).ToString
            End If

            ' Currency changes only when the customer has one; otherwise the current selection
            ' stays.
            If ds.Tables(0).Rows(0)(TPLCUS_CURRENCY).ToString <> String.Empty Then
                Me.glkCurrency.EditValue = ds.Tables(0).Rows(0)(TPLCUS_CURRENCY).ToString
            End If

            If ds.Tables(0).Rows(0)(COL_ATTENTION).ToString <> String.Empty Then Me.cboAttentionTo.EditValue = ds.Tables(0).Rows(0)(COL_ATTENTION).ToString

            MemoBillTo.EditValue = strAddress
        Else
            MemoBillTo.EditValue = Nothing
            txtCustTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing
        End If

    End Sub

    Protected Sub InitNewTransactionValue()
        'This is used to initiate the screen value base on the DB store and also default

        m_TxnNo = NEWFLAG
        ' -1 and NEWFLAG together are the new-transaction markers InitScreenMode tests.
        m_RevTxnNo = -1
        m_RevisionNo = "1"
        Me.txtRevision.Text = m_RevisionNo
        Me.txtTxnNo.Text = String.Empty

        Me.txtStatus.Text = String.Empty

        Me.dtTxnDate.EditValue = Today

    End Sub

    ''' <summary>
    ''' Selects the first search option only when the list has items, then resets the screen to a
    ''' new transaction.
    ''' </summary>
    Protected Sub InitDefaultValue()
        If Me.cbSearchBy.Properties.Items.Count > 0 Then
            Me.cbSearchBy.SelectedIndex = 0
        End If
        InitNewTransactionValue()
    End Sub

    ''' <summary>
    ''' Empties both search lookups, unbinds the result grid and starts fresh search criteria.
    ''' </summary>
    Protected Sub ClearSearchPanel()
        Me.glkCust.EditValue = Nothing
        Me.glkCust.EditValue = String.Empty
        Me.glkPayNo.EditValue = Nothing
        Me.glkPayNo.EditValue = String.Empty
        Me.gcSearch.DataSource = Nothing
        Me.m_SearchCriteria = New clsResultAdvancedSearchSales
    End Sub

    ''' <summary>
    ''' Puts the shared amount mask, shown also as the display format, on the grid's repository
    ''' editor and on the four amount boxes. The key-press number check is attached to less-credit,
    ''' due and receive amounts only, not to net amount.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()
        'restrict to key stroke only 
        RepTextEdit.Mask.EditMask = g_strAmountMask
        RepTextEdit.Mask.UseMaskAsDisplayFormat = True
        RepTextEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric


        AddHandler Me.txtLessCredit.KeyPress, AddressOf NumberValidationKeyPressHandler

        Me.txtLessCredit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtLessCredit.Properties.Mask.EditMask = g_strAmountMask
        Me.txtLessCredit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtLessCredit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric


        AddHandler Me.txtDueAmt.KeyPress, AddressOf NumberValidationKeyPressHandler

        Me.txtDueAmt.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDueAmt.Properties.Mask.EditMask = g_strAmountMask
        Me.txtDueAmt.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDueAmt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric


        Me.txtNetAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNetAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNetAmount.Properties.Mask.EditMask = g_strAmountMask
        Me.txtNetAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtNetAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

        AddHandler Me.txtReceiveAmt.KeyPress, AddressOf NumberValidationKeyPressHandler

        Me.txtReceiveAmt.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtReceiveAmt.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtReceiveAmt.Properties.Mask.EditMask = g_strAmountMask
        Me.txtReceiveAmt.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtReceiveAmt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
    End Sub

    ''' <summary>
    ''' Binds the lookup sources to the grid before setting control states.
    ''' </summary>
    Protected Sub InitData()
        BindLookupToGrid()
        EnableControl(String.Empty)
    End Sub

    ''' <summary>
    ''' Resets the attachment link caption, allows the layout property grid, then clears customer,
    ''' reserve column, grid, transaction and search data before applying the input masks.
    ''' </summary>
    Protected Sub ClearScreen()
        Me.HyperLinkEditAttachment.EditValue = GRID_HEADERINFO_TXT
        Me.lycMain.OptionsCustomizationForm.ShowPropertyGrid = True
        CreateLHSGridTableStyle()
        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ClearSearchPanel()
        AddRestrictKeyStroke()
    End Sub

    ''' <summary>
    ''' The grid is unbound first so it does not keep showing the old master data. A new detail
    ''' dataset replaces the old one, so FormClosing checks for changes against this dataset and not
    ''' the previous transaction's.
    ''' </summary>
    Protected Sub ClearGridDetail()
        Dim data As DataRow

        'Clear Grid Master
        Me.gc.DataSource = Nothing

        'Clear Master DataSet
        Me.m_dsMasterScheme = Nothing
        'fill in the master detail table
        clsNewSalesReceivePayment.FillSalesReceivePaymentMasterScheme(Me.m_dsMasterScheme)

        data = Me.m_dsMasterScheme.Tables(0).NewRow()
        Common.AddDBNullValueIntoDataRow(data)

        'Clear Detail DataSet
        Me.m_dsSalesReceivePayDetail = Nothing
        Me.m_dsSalesReceivePayDetail = New DataSet
        'fill in the detail table
        clsNewSalesReceivePayment.FillSalesReceivePaymentDetailScheme(Me.m_dsSalesReceivePayDetail)

        AddFormatToGridColumn()
    End Sub

    ''' <summary>
    ''' Deleted rows are skipped because their fields cannot be read; every other row with a
    ''' non-null session id has that attachment deleted, whether or not the row itself changed.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If Not attachment Is Nothing Then
            For Each data As DataRow In attachment.Rows
                If data.RowState = DataRowState.Deleted Then Continue For
                If Not System.Convert.IsDBNull(data(COL_ATT_SESSIONID)) Then DeleteAttachment(CType(data(COL_ATT_SESSIONID), Long))
            Next
        End If
    End Sub

    Protected Sub ResetGridLookup()
    End Sub
#End Region

End Class
