' Loads the sales delivery order screen and prefills a new delivery order converted from a sales
' order, a sales picking or a sales packing record. The Load handler applies skins, grid access
' rights and custom labels, resets and initialises the screen, then calls InitConvertFromData
' before setting the screen mode. Each conversion method reads a selected row, stops when a
' non-empty linked sales order number is reported as already converted, records the source in
' m_ConvertToInfo, then fetches master and detail datasets and hands them to the populate
' routines. FormClosing asks before discarding unsaved detail changes and pending attachments.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Written into the SCMUserID column of the converted master row by each conversion method.
    ''' </summary>
    Private m_strUserCode As String

    ''' <summary>
    ''' Shared conversion state: the three conversion methods assign its fields directly, without
    ''' creating it first, and FromConvertToInfo exposes the same instance.
    ''' </summary>
    Private m_ConvertToInfo As SalesModuleConvertToInfo
    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return m_ConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_ConvertToInfo = value
        End Set
    End Property
    Private m_strSqlFilter As String
    Public Property SQLFilter() As String
        Get
            Return m_strSqlFilter
        End Get
        Set(ByVal value As String)
            m_strSqlFilter = value
        End Set
    End Property
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow whenever converted detail rows are numbered.
    ''' </summary>
    Private m_intLineNo As Integer

    Private Sub XtraFrmSalesDeliveryOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub

    ''' <summary>
    ''' Only a close started by the user prompts; Yes saves and keeps the form open if saving fails,
    ''' No drops pending attachment changes, and Cancel keeps the form open.
    ''' </summary>
    Private Sub XtraFrmSalesDeliveryOrder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        If e.CloseReason = CloseReason.UserClosing Then

            ' Only detail dataset changes trigger the prompt, so attachment changes alone close
            ' without asking.
            If m_dsSalesDeliveryOrderDetail IsNot Nothing AndAlso m_dsSalesDeliveryOrderDetail.HasChanges Then
                ' The default button is the second one, No, so pressing Enter discards the
                ' changes.
                Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If dlgResult = Windows.Forms.DialogResult.Yes Then
                    If Not IsSavedSalesDeliveryOrder() Then
                        e.Cancel = True
                    End If
                ElseIf dlgResult = Windows.Forms.DialogResult.No Then
                    ' GetChanges returns Nothing when the table has no added, modified or deleted
                    ' rows, so RemoveAttachment runs only when there is something pending.
                    If mdtAttachment IsNot Nothing AndAlso mdtAttachment.GetChanges IsNot Nothing Then
                        RemoveAttachment(mdtAttachment)
                    End If
                ElseIf dlgResult = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If

            ' A form opened from a report leaves its hosting tab alone; otherwise the tab is
            ' closed unless the close was cancelled above.
            If m_CallFromReport Then
            ElseIf Not e.Cancel Then
                MasterPage.XtraTabControlMain_CloseButtonClick(Me, Nothing)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Screen setup runs in a fixed order: clear, load base data and defaults, load detail, apply
    ''' any conversion data, and set the screen mode last so it acts on the filled screen.
    ''' </summary>
    Private Sub XtraFrmSalesDeliveryOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        Me.BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        ApplyModuleRelatedFontColor(Me.lblLine, True, False)
        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        ApplyDefaultSkinGridView(gv, Me.gc, True, False)
        ApplyDefaultSkinGridView(Me.GridViewTxnList, gcTxnList, True, True)

        ' Both grids are checked against the same right key, user and system.
        GetSystemAccessRight(gv, Common.g_ls_MasterAdd + Common.g_ls_SystemID, CurrentUser.UserID, SystemID)
        GetSystemAccessRight(GridViewTxnList, Common.g_ls_MasterAdd + Common.g_ls_SystemID, CurrentUser.UserID, SystemID)

        ' Custom editors are added to the layout before the layout language pass runs on lycMain.
        InitCustomLabel("txnSalesDeliveryOrderDtl")
        ApplyLanguageChangeOnLayout(Me.lycMain, Common.g_ls_MasterAdd + Common.g_ls_SystemID, CurrentUser.UserID, SystemID)

        ClearScreen()
        InitData()
        InitDefaultValue()

        Me.GetSalesDeliveryOrderDetail(Me)
        InitConvertFromData()
        InitScreenMode(m_ScreenMode, m_InitScreenInfo)
        glkCustomer.Focus()


    End Sub

    ''' <summary>
    ''' For each custom info record loaded for the given table, adds one editor named by its
    ''' reserveCol and captioned by its labelName.
    ''' </summary>
    Sub InitCustomLabel(ByVal customTable As String)

        Dim CustomdataTable As New clsCustomInfoOp
        Dim objSingleCustomData As New clsCustomInfoData
        Dim arrDataList As New ArrayList

        CustomdataTable.LoadCustomLabel(customTable, MasterConnection)

        For Each objSingleCustomData In CustomdataTable.GetCustomInfoList()
            AddDynamicText(objSingleCustomData.reserveCol, objSingleCustomData.labelName)

        Next
    End Sub

    ''' <summary>
    ''' Blanks every editor collected in txtCustom; the TextEdit created on the next line is
    ''' replaced by the loop variable before it is used.
    ''' </summary>
    Sub ClearDynamicText()

        Dim c As New DevExpress.XtraEditors.TextEdit
        For Each c In Me.txtCustom
            c.EditValue = String.Empty
        Next

    End Sub

    ''' <summary>
    ''' Creates a disabled text editor wrapped in a layout item placed among the hidden items of
    ''' lycMain, so it does not appear in the visible layout until moved there.
    ''' </summary>
    Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)

        Dim textBox As DevExpress.XtraEditors.TextEdit

        Dim tb As New LayoutControlItem

        Me.lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {tb})

        'Create a new instance of a textBox
        textBox = New DevExpress.XtraEditors.TextEdit()

        'Give it a unique ID
        textBox.Name = txtName
        ' Name and Tag both hold the column name passed in.
        textBox.Font = DefaultFont
        textBox.Tag = txtName
        'Attach the textbox to a Layout Item
        tb.Control = textBox
        'Give it a label
        tb.Name = txtLabel
        ' The caption is the localized text, while the item Name keeps the untranslated label.
        tb.Text = MultiLanguageTools.GetLocalizeText(txtLabel)
        'Disable control
        tb.Control.Enabled = False
        tb.Control.BackColor = Color.White
        tb.AppearanceItemCaption.Font = DefaultFont
        tb.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        ' Registering the editor in txtCustom is what lets ClearDynamicText reach it.
        txtCustom.Add(textBox)


    End Sub

    ''' <summary>
    ''' Column 0 of the row is the sales order number and column 2 its revision; a revision of -1
    ''' fills m_ConvertToInfo but loads no data.
    ''' </summary>
    Protected Sub GetConvertSalesOrderToDeliveryOrder(ByVal SelectedRow As DataRow)

        Dim txtValue As String
        Dim intRevNo As Integer
        Dim cs As clsNewSalesOrder
        Dim cs1 As clsNewSalesOrder.GetTxnCriteria
        Dim dsDeliveryOrderDetail As DataSet

        txtValue = SelectedRow(0).ToString()
        intRevNo = SelectedRow.Item(2)

        If txtValue.Trim <> String.Empty Then
            Dim strResult As String = String.Empty
            ' The target type "3" matches the ToType written to m_ConvertToInfo below.
            If SalesComm.IsSalesOrderBeenConvertToBefore(MasterConnection, SystemID, txtValue, "3", strResult) = True Then
                XtraMessageBox.Show(Me.LookAndFeel, "SO No. " & vbNewLine & txtValue & vbNewLine & "has already been converted to " & vbNewLine & _
                                    strResult + ".", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        End If
        ' These fields are set before the revision and empty-number checks, so those early exits
        ' still leave the conversion source recorded.
        m_ConvertToInfo.AlreadyConvert = False
        m_ConvertToInfo.StrSONO = txtValue
        m_ConvertToInfo.FromTxnNo = txtValue
        m_ConvertToInfo.FromRevNo = intRevNo
        m_ConvertToInfo.FromType = "2"
        m_ConvertToInfo.ToType = "3"

        If intRevNo <> -1 Then

            ' An empty number skipped the already-converted check above, and this exit stops it
            ' from reaching the data fetch.
            If txtValue.Trim.Equals("") Then
                Exit Sub
            End If

            cs1.strSoNoNo = txtValue
            cs1.intRevTxnNo = intRevNo
            cs1.strType = "SalesDeliveryOrder"

            cs = New clsNewSalesOrder(MasterConnection)

            Dim dsTransactionMaster As DataSet = cs.GetTransactionMaster(cs1)

            ' The master guard does not cover the detail fetch, which runs even when no master row
            ' came back.
            If Not dsTransactionMaster Is Nothing AndAlso dsTransactionMaster.Tables.Count > 0 AndAlso dsTransactionMaster.Tables(0).Rows.Count > 0 Then
                ' The header becomes a new document: sales order number cleared, current user,
                ' today's date and no first remark.
                dsTransactionMaster.Tables(0).Rows(0)("SONO") = String.Empty
                dsTransactionMaster.Tables(0).Rows(0)("SCMUserID") = m_strUserCode
                dsTransactionMaster.Tables(0).Rows(0)("TxnDate") = DateAndTime.Today
                dsTransactionMaster.Tables(0).Rows(0)("Remark1") = System.DBNull.Value

                ' The search mode is set before the master data is populated.
                cmbSearchBy.EditValue = "By Sales Order"

                PopulateTxnMasterData(dsTransactionMaster)
                InitNewTransactionValue()

            End If

            ' Detail rows are numbered first and then populated; an empty or missing result leaves
            ' the detail grid untouched.
            dsDeliveryOrderDetail = cs.GetTransactionDetailConvertToDeliveryOrder(cs1)

            If Not dsDeliveryOrderDetail Is Nothing AndAlso dsDeliveryOrderDetail.Tables.Count > 0 AndAlso dsDeliveryOrderDetail.Tables(0).Rows.Count > 0 Then

                GiveNumberToEachMasterRow(dsDeliveryOrderDetail, m_intLineNo)
                PopulateTxnDetailData(dsDeliveryOrderDetail)

            End If
            cs = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Column 0 is the picking number, column 1 its revision and column 2 the linked sales order
    ''' number, which drives the already-converted check.
    ''' </summary>
    Protected Sub GetConvertSalesPickingToDeliveryOrder(ByVal SelectedRow As DataRow)

        Dim txtValue As String
        Dim intRevNo As Integer
        Dim cs As clsNewSalesPicking
        Dim cs1 As clsNewSalesPicking.GetTxnCriteria
        Dim dsDeliveryOrderDetail As DataSet


        txtValue = SelectedRow(0).ToString()
        intRevNo = SelectedRow.Item(1)
        Dim strSONO As String = SelectedRow.Item(2).ToString()
        If strSONO.Trim <> String.Empty Then
            Dim strResult As String = String.Empty
            ' The check uses the linked sales order with type "4", the same code written as
            ' FromType below, while the picking number becomes FromTxnNo.
            If SalesComm.IsSalesOrderBeenConvertToBefore(MasterConnection, SystemID, strSONO, "4", strResult) = True Then
                XtraMessageBox.Show(Me.LookAndFeel, "SO No. " & vbNewLine & strSONO & vbNewLine & "has already been converted to " & vbNewLine & _
                                    strResult + ".", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        m_ConvertToInfo.AlreadyConvert = False
        m_ConvertToInfo.StrSONO = strSONO
        m_ConvertToInfo.FromTxnNo = txtValue
        m_ConvertToInfo.FromRevNo = intRevNo
        m_ConvertToInfo.FromType = "4"
        m_ConvertToInfo.ToType = "3"

        If intRevNo <> -1 Then

            If txtValue.Trim.Equals("") Then
                Exit Sub
            End If

            cs1.strPickingNo = txtValue
            cs1.intRevTxnNo = intRevNo
            cs1.strType = "SalesDeliveryOrder"
            ' The criteria carry both the picking number and the linked sales order number.
            cs1.strSONO = strSONO

            cs = New clsNewSalesPicking(MasterConnection)

            Dim dsTransactionMaster As DataSet = cs.GetTransactionMaster(cs1)

            If Not dsTransactionMaster Is Nothing AndAlso dsTransactionMaster.Tables.Count > 0 AndAlso dsTransactionMaster.Tables(0).Rows.Count > 0 Then
                dsTransactionMaster.Tables(0).Rows(0)("SONO") = String.Empty
                dsTransactionMaster.Tables(0).Rows(0)("SCMUserID") = m_strUserCode
                dsTransactionMaster.Tables(0).Rows(0)("TxnDate") = DateAndTime.Today
                dsTransactionMaster.Tables(0).Rows(0)("Remark1") = System.DBNull.Value

                ' Picking conversions switch the search mode to sales picking.
                cmbSearchBy.EditValue = "By Sales Picking"

                PopulateTxnMasterData(dsTransactionMaster)
                InitNewTransactionValue()

            End If

            dsDeliveryOrderDetail = cs.GetTransactionDetailConvertToDeliveryOrder(cs1)

            If Not dsDeliveryOrderDetail Is Nothing AndAlso dsDeliveryOrderDetail.Tables.Count > 0 AndAlso dsDeliveryOrderDetail.Tables(0).Rows.Count > 0 Then

                GiveNumberToEachMasterRow(dsDeliveryOrderDetail, m_intLineNo)
                PopulateTxnDetailData(dsDeliveryOrderDetail)

            End If
            cs = Nothing

        End If


    End Sub

    ''' <summary>
    ''' Same flow as the picking conversion, with column 0 the packing number, column 1 its revision
    ''' and column 2 the linked sales order, using type "5".
    ''' </summary>
    Protected Sub GetConvertSalesPackingToDeliveryOrder(ByVal SelectedRow As DataRow)

        Dim txtValue As String
        Dim intRevNo As Integer
        Dim cs As clsNewSalesPack
        Dim cs1 As clsNewSalesPack.GetTxnCriteria
        Dim dsDeliveryOrderDetail As DataSet


        txtValue = SelectedRow(0).ToString()
        intRevNo = SelectedRow.Item(1)
        Dim strSONO As String = SelectedRow.Item(2).ToString()
        If strSONO.Trim <> String.Empty Then
            Dim strResult As String = String.Empty
            ' Type "5" is also written as FromType below, tying the check to this source.
            If SalesComm.IsSalesOrderBeenConvertToBefore(MasterConnection, SystemID, strSONO, "5", strResult) = True Then
                XtraMessageBox.Show(Me.LookAndFeel, "SO No. " & vbNewLine & strSONO & vbNewLine & "has already been converted to " & vbNewLine & _
                                    strResult + ".", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        m_ConvertToInfo.AlreadyConvert = False
        m_ConvertToInfo.StrSONO = strSONO
        m_ConvertToInfo.FromTxnNo = txtValue
        m_ConvertToInfo.FromRevNo = intRevNo
        m_ConvertToInfo.FromType = "5"
        m_ConvertToInfo.ToType = "3"

        If intRevNo <> -1 Then

            If txtValue.Trim.Equals("") Then
                Exit Sub
            End If

            cs1.strPackNo = txtValue
            cs1.intRevTxnNo = intRevNo
            cs1.strType = "SalesDeliveryOrder"
            cs1.strSONO = strSONO

            cs = New clsNewSalesPack(MasterConnection)

            Dim dsTransactionMaster As DataSet = cs.GetTransactionMaster(cs1)

            If Not dsTransactionMaster Is Nothing AndAlso dsTransactionMaster.Tables.Count > 0 AndAlso dsTransactionMaster.Tables(0).Rows.Count > 0 Then

                dsTransactionMaster.Tables(0).Rows(0)("SONO") = String.Empty
                dsTransactionMaster.Tables(0).Rows(0)("SCMUserID") = m_strUserCode
                dsTransactionMaster.Tables(0).Rows(0)("TxnDate") = DateAndTime.Today
                dsTransactionMaster.Tables(0).Rows(0)("Remark1") = System.DBNull.Value

                ' The search mode here is set to the delivery order option, unlike the other two
                ' conversions.
                cmbSearchBy.EditValue = "By Delivery Order"

                PopulateTxnMasterData(dsTransactionMaster)
                InitNewTransactionValue()

            End If

            ' Detail rows come from GetTransactionDetailConvertIntoDeliveryOrder, which the
            ' packing class names differently from the other two.
            dsDeliveryOrderDetail = cs.GetTransactionDetailConvertIntoDeliveryOrder(cs1)

            If Not dsDeliveryOrderDetail Is Nothing AndAlso dsDeliveryOrderDetail.Tables.Count > 0 AndAlso dsDeliveryOrderDetail.Tables(0).Rows.Count > 0 Then

                GiveNumberToEachMasterRow(dsDeliveryOrderDetail, m_intLineNo)
                PopulateTxnDetailData(dsDeliveryOrderDetail)

            End If
            cs = Nothing

        End If


    End Sub

End Class
