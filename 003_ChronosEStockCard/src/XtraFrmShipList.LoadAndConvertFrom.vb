' Handles the shipping-list form's close prompt and its load sequence, adds runtime text fields
' for custom labels, and pre-fills a new ship list from an existing sales order, picking or
' packing document. Loading applies skins and grid settings, creates the custom fields, clears and
' initialises the screen, loads data and then applies any conversion before setting the screen
' mode. Each convert method records its source in m_FromConvertToInfo, copies the source master
' with a blanked number, fetches the detail rows and numbers them through m_intCurrentRow before
' filling the grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls  ' 2008-07-15 (SC388x)
Imports DevExpress.XtraLayout

Partial Public Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Written into the "by" column of the copied master row in each convert method.
    ''' </summary>
    Dim _strUserCode As String
    ''' <summary>
    ''' Each convert method overwrites every field it sets here before any early exit, so the record
    ''' reflects the last selected source even when nothing is loaded onto the screen.
    ''' </summary>
    Private m_FromConvertToInfo As SalesModuleConvertToInfo
    ''' <summary>
    ''' Running row number for the INT column, advanced by GiveNumberToEachMasterRow through ByRef,
    ''' so numbering continues across conversions instead of restarting; e.g. at 3, two detail rows
    ''' get 3 and 4 and the counter ends at 5.
    ''' </summary>
    Private m_intCurrentRow As Integer

    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return m_FromConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_FromConvertToInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Only closes started by the user are checked. Yes saves and keeps the form open if saving
    ''' fails, No discards and removes attachments that have pending changes, and Cancel keeps the
    ''' form open.
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub

        If Not m_dsSalesShipDetail Is Nothing Then
            If m_dsSalesShipDetail.HasChanges() Then

                ' Button2 is No, so accepting the default answer discards the changes.
                Dim nRes As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_DISCARD, My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If nRes = vbYes Then
                    If Not IsSavedSalesShipping() Then
                        e.Cancel = True
                    End If
                ElseIf nRes = vbNo Then

                    If m_dsAttachment IsNot Nothing Then
                        ' Reads as (GetChanges Is Nothing) = False, which is true only when the
                        ' attachment set holds pending changes.
                        If m_dsAttachment.GetChanges Is Nothing = False Then
                            RemoveAttachment(m_dsAttachment)
                        End If
                    End If
                ElseIf nRes = vbCancel Then
                    e.Cancel = True
                End If
            End If
        End If

        ' A form opened from a report is not removed from the main tab control.
        If m_CallFromReport Then
            Exit Sub
        End If


        ' Reached with no cancel when there were no changes, when a Yes save succeeded, or when No
        ' was chosen.
        If e.Cancel = False Then
            ' Call tab control to do the fn of removing this tab
            frmMain.XtraTabControlMain_CloseButtonClick(Me, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Custom fields are created before the screen is cleared, conversion runs after defaults and
    ''' existing data are loaded, and screen mode is applied last.
    ''' </summary>
    Private Sub frmShipping_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Turning off the default look and feel is what lets the skin name set here take effect on
        ' the bar controller.
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        Common.ApplyModuleRelatedFontColor(Me.lblLine)

        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkinGridView(gv, gc)
        Common.ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, , True)

        ' set up gv property (general)
        objGF.gf_GridPopulate_Property(gv, "Module6.Transaction.SalesOrder.ShippingSalesOrderDetail", g_User.UserID, g_GridSetting)

        'Custom Columns 
        InitCustomLabel(CustomTable.SO_ShippingDetail)

        objGF.GridPopulate_DrpSelection(lycMain, "Module6.Transaction.SalesOrder.Shipping", g_User.UserID, g_GridSetting)


        'Clear Screen refall data 
        ClearScreen()

        'Initialization 
        InitData()

        'Set Initial Value for drop down list value 
        InitDefaultValue()

        'Data 
        GetSalesShipDetaill(Me)

        'Convert From existing document 
        InitConvertFromData()

        ' InitScreenInfo 
        InitScreenMode(m_ScreenMode, m_InitScreenInfo)

        ' below line is to start the cursor from Customer Code input
        glkCustomer.Focus()
    End Sub

#Region "CreateDynamicText"
    ''' <summary>
    ''' Each loaded entry yields one field: its reserveCol becomes the editor name and tag, and its
    ''' labelName becomes the caption key.
    ''' </summary>
    Public Sub InitCustomLabel(ByVal customTable As String)
        Dim custom As New clsCustomInfoOp
        Dim _custom_data As New clsCustomInfoData

        Dim customlist As ArrayList = New ArrayList

        custom.LoadCustomLabel(customTable, g_CON)

        For Each _custom_data In custom.GetCustomInfoList
            AddDynamicText(_custom_data.reserveCol, _custom_data.labelName)
        Next
    End Sub

    ''' <summary>
    ''' The new item goes into the layout's hidden items, so it is not shown until moved into the
    ''' layout; the editor is disabled and kept in txtCustom so ClearDynamicText can blank it later.
    ''' </summary>
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
        Dim tx As LayoutControlItem = New LayoutControlItem
        Me.lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {tx})
        Dim text As TextEdit = New TextEdit
        text.Name = txtName
        text.Font = System.Windows.Forms.Control.DefaultFont
        text.Tag = txtName
        tx.Control = text
        ' The item name keeps the untranslated label key, while the caption shows the localised
        ' text.
        tx.Name = txtLabel
        tx.Text = g_LangResource.GetLocalizeText(txtLabel)
        tx.Control.Enabled = False
        tx.Control.BackColor = Color.White
        tx.AppearanceItemCaption.Font = System.Windows.Forms.Control.DefaultFont
        tx.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtCustom.Add(text)
    End Sub

    ''' <summary>
    ''' Resets the value of every editor in txtCustom and leaves the controls themselves in place.
    ''' </summary>
    Public Sub ClearDynamicText()
        Dim text As TextEdit = New TextEdit
        For Each text In txtCustom
            text.EditValue = String.Empty
        Next
    End Sub
#End Region

#Region "Convert From Sales Order"


    ''' <summary>
    ''' The sales order number serves as both the order number and the source number of the
    ''' conversion.
    ''' </summary>
    Protected Sub GetConvertSalesOrderToShipList(ByVal SelectedRow As DataRow)

        Dim strSONO As String = SelectedRow.Item("strSONO").ToString
        Dim intRevTxnNo As Integer = SelectedRow.Item("intRevTxnNo")

        m_FromConvertToInfo.AlreadyConvert = False
        m_FromConvertToInfo.StrSONO = strSONO
        m_FromConvertToInfo.FromTxnNo = strSONO
        m_FromConvertToInfo.FromRevNo = intRevTxnNo
        m_FromConvertToInfo.FromType = ConvertFromType.SalesOrder
        m_FromConvertToInfo.ToType = ConvertToType.ShipList

        ' A revision of -1, or a number equal to gc_strINVOICE_NEW_TXN_NO, stops here: the source
        ' is recorded, but nothing is loaded onto the screen.
        If intRevTxnNo = -1 Then
            Exit Sub
        End If


        If strSONO.Trim.Equals(gc_strINVOICE_NEW_TXN_NO) Then
            Exit Sub
        End If

        Dim ds As DataSet
        ' DataParameter
        Dim crit As New clsNewSalesOrder.GetTxnCriteria
        crit.strSoNoNo = strSONO
        crit.intRevTxnNo = intRevTxnNo
        crit.strType = "SO"

        Dim objSales As New clsNewSalesOrder(g_CON)
        Dim dscopy As DataSet = objSales.GetTransactionMaster(crit)


        If Not dscopy Is Nothing Then
            If dscopy.Tables.Count > 0 Then
                If dscopy.Tables(0).Rows.Count > 0 Then
                    ' The copied master becomes a new ship list: its number is blanked, the user
                    ' and today's date are stamped, and the comment is cleared before the screen
                    ' is filled and new-transaction defaults are applied.
                    dscopy.Tables(0).Rows(0).Item("PIM_TXN_NO") = String.Empty

                    dscopy.Tables(0).Rows(0).Item("PIM_TXN_BY") = _strUserCode

                    dscopy.Tables(0).Rows(0).Item("PIM_TXN_DATE") = Today
                    dscopy.Tables(0).Rows(0).Item("PIM_TXN_COMMENT") = System.DBNull.Value
                    cmbSearchBy.EditValue = "txtSOPONo"

                    PopulateTxnMasterData(dscopy)
                    InitNewTransactionValue()
                End If
            End If
        End If


        ' Detail rows are fetched even when no master row was found.
        ds = objSales.GetTransactionDetailConvertToShippingList(crit)

        If Not ds Is Nothing Then

            If ds.Tables.Count > 0 Then
                'populate to the gridview
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Rows are numbered before the grid is filled, so the INT values appear in the
                    ' grid and follow any rows numbered earlier.
                    GiveNumberToEachMasterRow(ds, m_intCurrentRow)

                    PopulateTxnDetailData(ds)

                End If
            End If

        End If

        objSales = Nothing

    End Sub
    ''' <summary>
    ''' Same flow as the sales order conversion, but the source number is the picking number while
    ''' the sales order number is kept separately and passed in the criteria with type "DO".
    ''' </summary>
    Protected Sub GetConvertSalesPickingToShipList(ByVal SelectedRow As DataRow)
        Dim strPickingNo As String = SelectedRow.Item("strPickingNo").ToString
        Dim intRevTxnNo As Integer = SelectedRow.Item("intRevTxnNo")
        Dim strSONO As String = SelectedRow.Item("strSONO").ToString
        m_FromConvertToInfo.AlreadyConvert = False
        m_FromConvertToInfo.StrSONO = strSONO
        m_FromConvertToInfo.FromTxnNo = strPickingNo
        m_FromConvertToInfo.FromRevNo = intRevTxnNo
        m_FromConvertToInfo.FromType = ConvertFromType.SalesPicking
        m_FromConvertToInfo.ToType = ConvertToType.ShipList

        If intRevTxnNo = -1 Then
            Exit Sub
        End If


        If strPickingNo.Trim.Equals(gc_strINVOICE_NEW_TXN_NO) Then
            Exit Sub
        End If

        Dim ds As DataSet
        ' DataParameter
        Dim crit As New clsNewSalesPicking.GetTxnCriteria
        crit.strPickingNo = strPickingNo
        crit.intRevTxnNo = intRevTxnNo
        crit.strType = "DO"
        crit.strSONO = strSONO

        Dim objSales As New clsNewSalesPicking(g_CON)
        Dim dscopy As DataSet = objSales.GetTransactionMaster(crit)


        If Not dscopy Is Nothing Then
            If dscopy.Tables.Count > 0 Then
                If dscopy.Tables(0).Rows.Count > 0 Then
                    ' Picking master columns use the PING_ prefix; the number is blanked so the
                    ' copy is saved as a new document.
                    dscopy.Tables(0).Rows(0).Item("PING_TXN_NO") = String.Empty

                    dscopy.Tables(0).Rows(0).Item("PING_TXN_BY") = _strUserCode

                    dscopy.Tables(0).Rows(0).Item("PING_TXN_DATE") = Today
                    dscopy.Tables(0).Rows(0).Item("PING_TXN_COMMENT") = System.DBNull.Value
                    cmbSearchBy.EditValue = "txtSOPONo"

                    PopulateTxnMasterData(dscopy)
                    InitNewTransactionValue()
                End If
            End If
        End If


        ds = objSales.GetTransactionDetailConvertToShippingList(crit)

        If Not ds Is Nothing Then

            If ds.Tables.Count > 0 Then
                'populate to the gridview
                If ds.Tables(0).Rows.Count > 0 Then
                    GiveNumberToEachMasterRow(ds, m_intCurrentRow)

                    PopulateTxnDetailData(ds)

                End If
            End If

        End If

        objSales = Nothing

    End Sub
    ''' <summary>
    ''' Same flow for packing documents, with POKG_ columns and detail rows taken from
    ''' GetTransactionDetailConvertIntoShippingList.
    ''' </summary>
    Protected Sub GetConvertSalesPackingToShipList(ByVal SelectedRow As DataRow)

        Dim strPackNo As String = SelectedRow.Item("strPackNo").ToString
        Dim intRevTxnNo As Integer = SelectedRow.Item("intRevTxnNo")
        Dim strSONO As String = SelectedRow.Item("strSONO").ToString

        m_FromConvertToInfo.AlreadyConvert = False
        m_FromConvertToInfo.StrSONO = strSONO

        m_FromConvertToInfo.FromTxnNo = strPackNo
        m_FromConvertToInfo.FromRevNo = intRevTxnNo
        m_FromConvertToInfo.FromType = ConvertFromType.Packing
        m_FromConvertToInfo.ToType = ConvertToType.ShipList

        If intRevTxnNo = -1 Then
            Exit Sub
        End If

        If strPackNo.Trim.Equals(gc_strINVOICE_NEW_TXN_NO) Then
            Exit Sub
        End If

        Dim ds As DataSet
        ' DataParameter
        Dim crit As New clsNewSalesPack.GetTxnCriteria
        crit.strPackNo = strPackNo
        crit.intRevTxnNo = intRevTxnNo
        crit.strType = "DO"
        crit.strSONO = strSONO

        Dim objSales As New clsNewSalesPack(g_CON)
        Dim dscopy As DataSet = objSales.GetTransactionMaster(crit)


        If Not dscopy Is Nothing Then
            If dscopy.Tables.Count > 0 Then
                If dscopy.Tables(0).Rows.Count > 0 Then
                    dscopy.Tables(0).Rows(0).Item("POKG_TXN_NO") = String.Empty

                    dscopy.Tables(0).Rows(0).Item("POKG_TXN_BY") = _strUserCode

                    dscopy.Tables(0).Rows(0).Item("POKG_TXN_DATE") = Today
                    dscopy.Tables(0).Rows(0).Item("POKG_TXN_COMMENT") = System.DBNull.Value
                    cmbSearchBy.EditValue = "txtSOPONo"

                    PopulateTxnMasterData(dscopy)
                    InitNewTransactionValue()
                End If
            End If
        End If

        ds = objSales.GetTransactionDetailConvertIntoShippingList(crit)
        If Not ds Is Nothing Then

            If ds.Tables.Count > 0 Then
                'populate to the gridview
                If ds.Tables(0).Rows.Count > 0 Then
                    GiveNumberToEachMasterRow(ds, m_intCurrentRow)

                    PopulateTxnDetailData(ds)

                End If
            End If

        End If

        objSales = Nothing

    End Sub

    ''' <summary>
    ''' Numbers every non-deleted row of the first table in order and leaves the counter unchanged
    ''' for a null or empty data set; a deleted row cannot be edited, so it is skipped and uses no
    ''' number.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim dr As DataRow
                    For Each dr In ds.Tables(0).Rows
                        If dr.RowState <> DataRowState.Deleted Then
                            dr.Item("INT") = CInt(currentrow)
                            currentrow = currentrow + 1
                        End If
                    Next
                End If
            End If
        End If
    End Sub

#End Region

End Class
