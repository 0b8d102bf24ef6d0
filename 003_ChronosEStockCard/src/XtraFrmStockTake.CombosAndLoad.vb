' Fills the stock-take form's lookup combos for item code, location and reference stock-take
' number, and checks for unsaved edits before they are lost. Each combo gets a blank first row
' ahead of its lookup rows. The form-level fields hold shared state: PStkTakeTxn serves the
' location and reference lookups, PQtySpecXML filters the reference lookup, and PBzDS holds the
' rows that IsOpenedEntry checks. The handlers here also tie the empty option to random mode and
' restore the dock panel layout for each user and company.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used by InitialLocationCombo and InitialRefTxnNoCombo, so it must be assigned before either
    ''' runs or the calls throw NullReferenceException.
    ''' </summary>
    Dim PStkTakeTxn As clsStockTake
    ''' <summary>
    ''' IsOpenedEntry reads Tables(0) of this dataset, so it must be non-null whenever that check
    ''' runs.
    ''' </summary>
    Dim PBzDS As DataSet
    Dim PQtySpecXML As String

    Private Sub InitialItemCodeCombo()
        Dim lDS As DataSet
        Dim drAdd As DataRow
        lDS = New DataSet
        lDS = Common.LookupItem(_session.gStockCardUISetting, _session.gCompCode, False, -1)

        lDS.Tables(0).Columns(ItemInfo.DESC1).ColumnName = ItemInfo.DESCRIPTION1
        lDS.Tables(0).Columns(ItemInfo.DESC2).ColumnName = ItemInfo.DESCRIPTION2
        lDS.Tables(0).Columns(ItemInfo.BARCODE).ColumnName = ItemInfo.BARCODE1
        lDS.Tables(0).Columns(ItemInfo.GROUPCODE).ColumnName = ItemInfo.GROUP_CODE
        lDS.Tables(0).Columns(ItemInfo.GRPDESC).ColumnName = ItemInfo.GROUP_DESC
        lDS.Tables(0).Columns(ItemInfo.UOMCODE).ColumnName = ItemInfo.UOM_CODE
        lDS.Tables(0).Columns(ItemInfo.UOMDESC).ColumnName = ItemInfo.UOM_DESC
        ' The blank row at index 0 lets the user pick no item code.
        drAdd = lDS.Tables(0).NewRow
        drAdd(ItemInfo.ITEMCODE) = ""
        lDS.Tables(0).Rows.InsertAt(drAdd, 0)
        cboItemCode.Properties.DataSource = lDS.Tables(0)
        cboItemCode.Properties.DisplayMember = ItemInfo.ITEMCODE
        cboItemCode.Properties.ValueMember = ItemInfo.ITEMCODE
        ' The barcode stays in the data source but is hidden from the dropdown grid.
        cboItemCode.Properties.View.Columns(ItemInfo.BARCODE1).Visible = False
    End Sub

    Private Sub InitialLocationCombo()
        Dim lDS As DataSet
        Dim drAdd As DataRow
        lDS = New DataSet
        lDS = PStkTakeTxn.Get_Location(_session.gStockCardUISetting, _session.gCompCode)

        drAdd = lDS.Tables(0).NewRow
        ' The blank row's first column is set by index, not by name, to an empty string.
        drAdd(0) = ""
        lDS.Tables(0).Rows.InsertAt(drAdd, 0)
        cboLctCode.Properties.DataSource = lDS.Tables(0)
        cboLctCode.Properties.DisplayMember = Lctcode.CODE
        cboLctCode.Properties.ValueMember = Lctcode.CODE
        ' The default location is applied only after the data source is bound, so the combo has
        ' rows to match against.
        _session.SetDefaultLocationCode(cboLctCode)
    End Sub

    Private Sub ShowCycleCountNotEnoughMessage()
        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_RECORD_SELECTED_IS_LESS_THAN_NO_OF_NEED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub ShowMsg0012()
        XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub InitialRefTxnNoCombo()
        Dim lDS As DataSet
        Dim drAdd As DataRow
        lDS = New DataSet
        lDS = PStkTakeTxn.Get_StockTakeNo(_session.gStockCardUISetting, _session.gCompCode, PQtySpecXML, 0)
        ' With no result or no tables, the user is alerted and the combo keeps its previous data
        ' source.
        If lDS Is Nothing OrElse lDS.Tables.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0062, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        drAdd = lDS.Tables(0).NewRow
        ' This blank row uses DBNull rather than an empty string, so choosing it yields a null
        ' value.
        drAdd(StockTake.STKTKNO) = Convert.DBNull
        lDS.Tables(0).Rows.InsertAt(drAdd, 0)
        cboRTxnNo.Properties.DataSource = lDS.Tables(0)
        cboRTxnNo.Properties.DisplayMember = StockTake.STKTKNO
        cboRTxnNo.Properties.ValueMember = StockTake.STKTKNO
        _session.SetDefaultLocationCode(cboRTxnNo)
    End Sub

    ''' <summary>
    ''' Returns True when the caller may go on. For example, with status Active and one Modified
    ''' row, OK clears the rows and returns True, while Cancel returns False. Only Modified rows
    ''' trigger the prompt, and scanning stops at the first one found.
    ''' </summary>
    Private Function IsOpenedEntry() As Boolean
        If PBzDS.Tables.Count > 0 Then
            If lblStatusText.Text = My.Resources.String_FrmStockTake_lblStatusText_Active_Text _
                OrElse lblStatusText.Text.Trim = String.Empty Then
                For i As Integer = 0 To PBzDS.Tables(0).Rows.Count - 1
                    If PBzDS.Tables(0).Rows(i).RowState = DataRowState.Modified Then
                        Dim lResult As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD_CHANGES, _
                                                                          My.Resources.Msg_Title_WAR, MessageBoxButtons.OKCancel, _
                                                                          MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                        If lResult = DialogResult.OK Then
                            PBzDS.Tables(0).Rows.Clear()
                            ' AcceptChanges after Clear leaves the table with no pending changes,
                            ' so the same rows cannot trigger the prompt again.
                            PBzDS.Tables(0).AcceptChanges()
                            Return True
                        End If
                        Return False
                    End If
                Next
            End If
        End If
        Return True
    End Function

    Private Sub rbRandom_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbRandom.CheckedChanged
        ' The empty option can be used only while random mode is selected.
        If rbRandom.Checked Then
            chkEmpty.Enabled = True
        Else
            chkEmpty.Enabled = False
        End If
    End Sub

    Private Sub OnDockManagerLoad(sender As Object, e As System.EventArgs) Handles DockManager1.Load
        ' The saved layout is keyed by form name, user ID and company code.
        _session.DeserializeWindowPosition(Me.DockPanel1, Me.Name, _session.gUser.UserID, _session.gCompCode)
    End Sub

    Private Sub XtraFrmStockTake_Load(sender As Object, e As System.EventArgs)
        Common.ApplyDefaultSkin(Me)
    End Sub

    Private Sub XtraFrmStockTake_FormClosing(sender As Object, e As System.EventArgs)

    End Sub

End Class
