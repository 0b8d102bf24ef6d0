' Prepares the stock edit form and handles its Close and Find buttons. InitScreen applies the
' skin, sets where layout customizations are saved and restored, attaches grid and key handlers,
' and loads the lookup data sets. It then fills the transaction grid, sets date bounds from the
' stored stock dates and restores each user's saved layouts. Any exception resets the cursor and
' shows the message in an error box. Close hands off to the main form's tab close handler, and
' Find runs the stock search.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid

Imports eStockCardCustomReport

Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables Declaration"

    'Forms Specific Class
    Private m_clsStockEdit As clsStockEdit

    ''' <summary>
    ''' Lookup data sets filled by InitScreen. The supplier, customer and packing sets get an extra
    ''' blank row at index 0.
    ''' </summary>
    Dim m_dsCurrency As DataSet
    Dim m_dsSupplier As DataSet
    Dim m_dsCustomer As DataSet
    Dim m_dsPacking As DataSet
    Dim m_dsProdStage As DataSet
    Dim m_dsLabelSetting As DataSet

#End Region

#Region "InitScreen"
    ''' <summary>
    ''' Attaches handlers with AddHandler, so calling it more than once would attach them again and
    ''' each event would run the handler repeatedly.
    ''' </summary>
    Public Sub InitScreen()
        Try
            Me.Cursor = Cursors.WaitCursor

            'Apply the Style
            BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
            BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
            Call ApplyDefaultSkin(Me)
            Call setActiveBackColor(Me)
            ' Both grids get the same skin settings, with False for both flags.
            Call ApplyDefaultSkinGridView(Me.gvStockEdit, Me.gdStockEdit, False, False)
            Call ApplyDefaultSkinGridView(Me.gvSETxn, Me.gcSETxn, False, False)

            'set default LocationDirectory for deploy/save LayoutControl
            lycFilter.OptionsCustomizationForm.DefaultRestoreDirectory = g_strUserPath & StringMessage(3412718)
            lycFilter.OptionsCustomizationForm.DefaultSaveDirectory = g_strUserPath & StringMessage(3412768)
            lycFilter.OptionsCustomizationForm.ShowPropertyGrid = True

            'set default LocationDirectory for deploy/save LayoutControl
            lycMain.OptionsCustomizationForm.DefaultRestoreDirectory = g_strUserPath & StringMessage(3412818)
            lycMain.OptionsCustomizationForm.DefaultSaveDirectory = g_strUserPath & StringMessage(3412868)
            lycMain.OptionsCustomizationForm.ShowPropertyGrid = True

            'add shortcut key for focus cbo
            AddHandler cboSerialNO.KeyPress, AddressOf WhenFindControl
            ' Both grids share one drag-drop handler and one column-width handler, so any change
            ' to these handlers affects both grids.
            AddHandler Me.gvStockEdit.DragObjectDrop, AddressOf Me.HandleDoDragDrop
            AddHandler Me.gvSETxn.DragObjectDrop, AddressOf Me.HandleDoDragDrop

            AddHandler Me.gvStockEdit.ColumnWidthChanged, AddressOf gvStockEditColumnWidthChanged
            AddHandler Me.gvSETxn.ColumnWidthChanged, AddressOf gvStockEditColumnWidthChanged

            'Control special keys
            Call SetHandler()

            ' Runs before the restore calls at the end, so a saved layout from RestoreGridLayout
            ' is applied over this one.
            Call SetGridLayout(gvStockEdit, StringMessage(3412918), g_ClsUserRight.UserID, g_strCurrCode)

            ' The button that opens the customization form is enabled only when fn_HasAdminRight
            ' returns True.
            If fn_HasAdminRight(g_ClsUserRight) = True Then
                Me.cmdShowCustForm.Enabled = True
            Else
                Me.cmdShowCustForm.Enabled = False
            End If

            m_dsCurrency = LookupCurrency(g_strAdminConn)
            m_dsSupplier = LookupSupplier(g_strAdminConn, g_strCurrCode, False)
            ' A row with an empty string in column 1 is put at position 0 to give an empty first
            ' choice. AcceptChanges sets its state to Unchanged, so it is not counted as a pending
            ' insert.
            Dim IsrowSupp As DataRow = m_dsSupplier.Tables(0).NewRow
            IsrowSupp.Item(1) = String.Empty
            m_dsSupplier.Tables(0).Rows.InsertAt(IsrowSupp, 0)
            m_dsSupplier.Tables(0).AcceptChanges()

            m_dsCustomer = LookupCustomer(g_strAdminConn, g_strCurrCode, False)
            Dim IsrowCust As DataRow = m_dsCustomer.Tables(0).NewRow
            IsrowCust.Item(1) = String.Empty
            m_dsCustomer.Tables(0).Rows.InsertAt(IsrowCust, 0)
            m_dsCustomer.Tables(0).AcceptChanges()

            m_dsPacking = LookupPacking(g_strAdminConn, g_strCurrCode, Nothing)
            Dim IsrowPack As DataRow = m_dsPacking.Tables(0).NewRow
            IsrowPack.Item(1) = String.Empty
            m_dsPacking.Tables(0).Rows.InsertAt(IsrowPack, 0)
            m_dsPacking.Tables(0).AcceptChanges()

            m_dsProdStage = LookupProductStageHistory(g_strAdminConn, g_strCurrCode)
            m_dsLabelSetting = LookupSettingLabel(g_strAdminConn, g_strCurrCode, False, LabelSettingSet.Both)

            ' Fills the transaction grid before its first row is focused.
            Call GetStockEditTxn()

            ' Row 0 is focused only when rows exist, so an empty grid keeps its default focus.
            If Me.gvSETxn.RowCount > 0 Then Me.gvSETxn.FocusedRowHandle = 0

            Call ApplyLanguage()

            m_clsStockEdit = Nothing
            m_clsStockEdit = New clsStockEdit
            Dim dsMinMaxDate As New DataSet
            dsMinMaxDate = m_clsStockEdit.GetMinMaxStockDate(g_strAdminConn, g_strCurrCode)
            Call FormatWithDateMask(dtFrom)
            Call FormatWithDateMask(dtTo)
            Call FormatWithDateMask(DateEdit1)
            Call FormatWithDateMask(DateEdit2)
            ' With no stored dates, dtFrom's minimum and dtTo's maximum are both today, and
            ' neither edit value is changed. Otherwise both bounds and both starting values come
            ' from the first returned row.
            If dsMinMaxDate.Tables(0).Rows.Count = 0 Then
                dtFrom.Properties.MinValue = Today
                dtTo.Properties.MaxValue = Today
            Else
                dtFrom.Properties.MinValue = GetDateTime(dsMinMaxDate.Tables(0).Rows(0)(StringMessage(3412940)))
                dtTo.Properties.MaxValue = GetDateTime(dsMinMaxDate.Tables(0).Rows(0)(StringMessage(3412960)))
                dtFrom.EditValue = GetDateTime(dsMinMaxDate.Tables(0).Rows(0)(StringMessage(3412980)))
                dtTo.EditValue = GetDateTime(dsMinMaxDate.Tables(0).Rows(0)(StringMessage(3413000)))
            End If

            RepTextEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
            ' The currency's decimal place count is appended to the mask. For example, a count of
            ' 2 adds "2" to the end of the mask string.
            RepTextEdit.Mask.EditMask = StringMessage(3413020) & CStr(g_CurrDecimalPlace)
            RepTextEdit.Mask.UseMaskAsDisplayFormat = True

            ' Runs last so the saved layouts replace the defaults set earlier.
            Call RestoreLayout(lycMain, StringMessage(3413026), g_ClsUserRight.UserID, g_strCurrCode)
            Call RestoreLayout(lycFilter, StringMessage(3413056), g_ClsUserRight.UserID, g_strCurrCode)
            Call RestoreGridLayout(gvStockEdit, StringMessage(3413090), g_ClsUserRight.UserID, g_strCurrCode)
            Call RestoreGridLayout(gvSETxn, StringMessage(3413112), g_ClsUserRight.UserID, g_strCurrCode)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Resets the cursor here as well, because a failure skips the reset in the Try block.
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

    Private Sub cmdAddRcpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing passes the same sender and arguments to the main form's tab close handler.
        MainForm.XtraTabControlMain_CloseButtonClick(sender, e)
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Call SearchStock()
    End Sub
End Class
