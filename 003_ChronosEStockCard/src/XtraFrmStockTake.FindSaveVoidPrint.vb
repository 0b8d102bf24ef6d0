' Runs the Find, Clear, Save, Void and Print List buttons for stock-take records. Find branches on
' the checked radio button. The transaction-number path reloads a saved count. The random sample,
' item, location and hit-rank paths build a filter and load candidate rows through
' clsStockTake.Get_Loc_Info. In every path the result goes into ds and is bound to the grid
' through the ods view. strTxnNo, set by the transaction-number path, is the number Void later
' acts on. Save passes through the rights check and SaveData, and Print List prints the bound grid
' only when ds holds rows.
Imports CPM.Linq
Imports System.Data.SqlClient
Imports Connection
Imports System.Text
Imports CPM.Utility_eStockCard
Imports Common
Imports CPM
Imports CPM.Front
Imports SystemFramework
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing


Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Replaced with a new clsStockTake before each candidate load, and used by Void to carry out
    ''' the void.
    ''' </summary>
    Private ocls As clsStockTake
    ''' <summary>
    ''' The view currently bound to gdStockTake. It is rebuilt from ds after every successful load.
    ''' </summary>
    Private ods As DataView
    ''' <summary>
    ''' Holds the transaction number typed in the last transaction-number Find. Void converts it to
    ''' an integer, so it must be numeric by then.
    ''' </summary>
    Private strTxnNo As String
    ''' <summary>
    ''' strWhere_Item is rebuilt on each Find. When strWhere_Sts or strWhere_Loc is non-empty, its
    ''' text is placed inside an In list as it stands. Otherwise a Like match on the typed text is
    ''' used.
    ''' </summary>
    Private strWhere_Item, strWhere_Loc, strWhere_Sts As StringBuilder

#Region "Event"

    ''' <summary>
    ''' CheckProceed runs first, so an unanswered prompt stops the search before the grid is
    ''' touched.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        If Not CheckProceed() Then
            Exit Sub
        End If
        ' A checked transaction-number button with an empty box does not stop here. It drops to
        ' the Else branch, where none of the other mode buttons match, so only the column
        ' formatting at the end runs.
        If rbTxnNo.Checked AndAlso cboRTxnNo.Text <> "" Then
            If Not IsDBNull(cboRTxnNo.Text) Then
                If (cboRTxnNo.Text.Trim = "") Then Exit Sub
                Cursor = Cursors.WaitCursor
                ' The first query reads the transaction header. The remark and status of its first
                ' row fill the form.
                ds = Get_Cycle(m_objSetting, PubCompanyID,
                               String_COM_VALUE_IS_INVALID_ASSIGN_PARAMETER_VALUE & Escape_SQ(cboRTxnNo.Text.Trim),
                               String.Empty)
                ' The number is recorded before the empty-result check, so it holds the typed text
                ' even when nothing is found.
                strTxnNo = cboRTxnNo.Text.Trim

                If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                    Cursor = Cursors.Default
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK,
                                        MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If (ds.Tables(0).Rows(0)(Col_RemarkVoid) Is Nothing) Then
                    txtRemark.Text = String.Empty
                Else
                    txtRemark.Text = ds.Tables(0).Rows(0)(Col_RemarkVoid).ToString()
                End If

                lblStatusText.Text = ds.Tables(0).Rows(0)(Col_TxnStatus).ToString()


                ' ds is replaced by the detail rows of the same transaction. After this, the
                ' header row is no longer in ds.
                ds = GetDailyCountInfo(m_objSetting,
                                       String_COM_VALUE_IS_INVALID_ASSIGN_PARAMETER_VALUE & Escape_SQ(cboRTxnNo.Text.Trim),
                                       String.Empty)

                Dim df As New DataViewManager(ds)

                ods = df.CreateDataView(ds.Tables(0))
                gdStockTake.DataSource = ods

                If ds.Tables(0).Rows.Count = 0 Then
                    Cursor = Cursors.Default
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' A status equal to String_MFG_STS_WIP keeps the count open: the heading grid is
                ' built and Save is enabled. Any other status gets the plain grid, with Save off
                ' and Print Label on.
                If (lblStatusText.Text.ToUpper() = String_MFG_STS_WIP) Then
                    CreateGridHead()
                    cmdSave.Enabled = True
                    cmdPrintLbl.Enabled = False
                Else
                    CreateGrid()
                    cmdSave.Enabled = False
                    cmdPrintLbl.Enabled = True
                End If
                cboLctCode.Text = ""
                cboItemCode.Text = ""
                txtNoSample.Text = ""
                ' Marks the loaded rows Unchanged, so row states later reflect only the user's
                ' grid edits.
                ds.Tables(0).AcceptChanges()
                Cursor = Cursors.Default
                Exit Sub
            End If
        Else
            If rbRandom.Checked Then
                ' The three checks run in this order. "abc" fails the integer test, "0" fails the
                ' greater-than-zero test, and a blank box is refused last, because the first two
                ' skip blank text.
                If txtNoSample.Text.Trim <> String.Empty AndAlso Not IsInteger(txtNoSample.Text.Trim) Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_AND_GREATER_ZERO_INTEGER, My.Resources.Msg_Title_Alert, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtNoSample.Focus()
                    Exit Sub
                End If

                If txtNoSample.Text.Trim <> String.Empty AndAlso CInt(txtNoSample.Text.Trim) < 1 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_SAMPLE_MUST_GREATER_ZERO, My.Resources.Msg_Title_Alert, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtNoSample.Focus()
                    Exit Sub
                End If

                If txtNoSample.Text.Trim = "" Then
                    Cursor = Cursors.Default
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0063, My.Resources.Msg_Title_Alert, _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtNoSample.Focus()
                    Exit Sub
                End If

                Cursor = Cursors.WaitCursor
                ClearGrid()
                CreateGrid()
                cmdSave.Enabled = True
                ocls = Nothing
                ocls = New clsStockTake
                ' The sample count is passed in the same argument position as the sample load in
                ' the validation handler. Here chkEmpty.Checked takes the place of that call's
                ' fixed True.
                ds = ocls.Get_Loc_Info(m_objSetting, PubCompanyID, "", String.Empty, txtNoSample.Text.Trim, True, chkEmpty.Checked)
                If ds.Tables.Count = 0 Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                Dim df As New DataViewManager(ds)
                ods = df.CreateDataView(ds.Tables(0))
                gdStockTake.DataSource = ods

                ' Zero rows shows the no-location message. Fewer rows than asked shows the
                ' not-enough message. For example, asking for 10 and getting 7 shows the message
                ' but still leaves the 7 rows in the grid.
                If txtNoSample.Text.Trim <> String.Empty Then
                    If ds.Tables(0).Rows.Count = 0 Then
                        Cursor = Cursors.Default
                        MsgNo_There_Is_No_Stocktake_Location()
                    ElseIf ds.Tables(0).Rows.Count < CInt(txtNoSample.Text.Trim) Then
                        Cursor = Cursors.Default
                        MsgNo_There_Is_No_Enough_Stocktake_Location()
                    End If
                End If

                ' The grid is opened for editing even after either message, so a partial sample
                ' can still be counted.
                gvStockTake.OptionsBehavior.Editable = True
                cboLctCode.Text = ""
                cboItemCode.Text = ""
                cboRTxnNo.Text = ""
                ds.Tables(0).AcceptChanges()

                Cursor = Cursors.Default
            End If

            If rbItem.Checked Then
                Cursor = Cursors.WaitCursor
                ClearGrid()
                CreateGrid()
                cmdSave.Enabled = True
                ocls = Nothing
                ocls = New clsStockTake
                strWhere_Item = New StringBuilder
                ' Unlike the exact-match filter in cboItemCode_Validated, this path matches any
                ' code containing the text. For example, "AB" also finds "XAB1".
                If Not strWhere_Sts Is Nothing AndAlso strWhere_Sts.ToString.Trim <> String.Empty Then
                    If cboItemCode.Enabled Then
                        If cboItemCode.Text.Trim <> String.Empty Then
                            strWhere_Item.Append("Item_Code In (" & strWhere_Sts.ToString.Trim & ")")
                        End If
                    End If
                Else
                    If cboItemCode.Enabled Then
                        If cboItemCode.Text.Trim <> String.Empty Then
                            If strWhere_Item.ToString <> String.Empty Then
                                strWhere_Item.Append(" AND")
                            End If
                            strWhere_Item.Append(" Item_Code Like '%" & Escape_SQ(cboItemCode.Text.Trim) & "%'")
                        End If
                    End If
                End If

                ds = ocls.Get_Loc_Info(m_objSetting, PubCompanyID, strWhere_Item.ToString(), String.Empty, "", False, True)
                ' In these filtered modes an empty result set shows the no-location message. The
                ' random path above exits without one.
                If ds.Tables.Count = 0 Then
                    Cursor = Cursors.Default
                    MsgNo_There_Is_No_Stocktake_Location()
                    Exit Sub
                End If
                Dim df As New DataViewManager(ds)
                ods = df.CreateDataView(ds.Tables(0))
                gdStockTake.DataSource = ods
                gvStockTake.OptionsBehavior.Editable = True
                cboLctCode.Text = ""
                cboRTxnNo.Text = ""
                txtNoSample.Text = ""
                ds.Tables(0).AcceptChanges()

                Cursor = Cursors.Default
            End If

            If rbLocation.Checked Then
                Cursor = Cursors.WaitCursor
                ClearGrid()
                CreateGrid()
                cmdSave.Enabled = True
                ocls = Nothing
                ocls = New clsStockTake
                strWhere_Item = New StringBuilder
                ' The same choice as the item branch, applied to location codes under the STL
                ' prefix.
                If Not strWhere_Loc Is Nothing AndAlso strWhere_Loc.ToString <> String.Empty Then
                    If cboLctCode.Enabled Then
                        If cboLctCode.Text.Trim <> String.Empty Then
                            strWhere_Item.Append("STL.Lct_Code In (" & strWhere_Loc.ToString & ")")
                        End If
                    End If
                Else
                    If cboLctCode.Enabled Then
                        If cboLctCode.Text.Trim <> String.Empty Then
                            strWhere_Item.Append("STL.Lct_Code Like '%" & Escape_SQ(cboLctCode.Text.Trim) & "%'")
                        End If
                    End If
                End If
                ds = ocls.Get_Loc_Info(m_objSetting, PubCompanyID, strWhere_Item.ToString, String.Empty, "", False, True)
                If ds.Tables.Count = 0 Then
                    Cursor = Cursors.Default
                    MsgNo_There_Is_No_Stocktake_Location()
                    Exit Sub
                End If
                Dim df As New DataViewManager(ds)
                ods = df.CreateDataView(ds.Tables(0))
                gdStockTake.DataSource = ods
                gvStockTake.OptionsBehavior.Editable = True
                cboRTxnNo.Text = ""
                cboItemCode.Text = ""
                txtNoSample.Text = ""
                ds.Tables(0).AcceptChanges()
                Cursor = Cursors.Default
            End If

            If rbHitRank.Checked Then
                Cursor = Cursors.WaitCursor
                ClearGrid()
                CreateGrid()
                cmdSave.Enabled = True
                strWhere_Item = New StringBuilder
                Dim strWhereItem As New SearchItemResult
                Dim strWhere As New StringBuilder
                ' Each ticked box adds one level, joined by OR. For example, High and Lower give
                ' "MTR.Mov_Frequency_Level = 'H' OR MTR.Mov_Frequency_Level = 'L'".
                If chkHigh.Checked Then
                    strWhere.Append("MTR.Mov_Frequency_Level = 'H'")
                End If
                If chkMedium.Checked Then
                    If strWhere.ToString <> String.Empty Then
                        strWhere.Append(" OR")
                    End If
                    strWhere.Append(" MTR.Mov_Frequency_Level = 'M'")
                End If
                If chkLower.Checked Then
                    If strWhere.ToString <> String.Empty Then
                        strWhere.Append(" OR")
                    End If
                    strWhere.Append(" MTR.Mov_Frequency_Level = 'L'")
                End If
                If chkNoMove.Checked Then
                    If strWhere.ToString <> String.Empty Then
                        strWhere.Append(" OR")
                    End If
                    strWhere.Append(" MTR.Mov_Frequency_Level = 'N'")
                End If
                If strWhere.ToString = String.Empty Then
                    Cursor = Cursors.Default
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_CHECKED_AT_LEAST_MOV_FRE, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, _
                                        MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' SearchItemSQL turns the frequency filter into item codes for an In list. A
                ' failed status or a blank clause leaves the grid cleared, with no message.
                strWhereItem = SearchItemSQL(m_objSetting, strWhere.ToString, PubCompanyID.ToString)
                If strWhereItem.bStatus AndAlso Trim(strWhereItem.strWhereClause) <> String.Empty Then
                    strWhere_Item.Append("Item_Code In (" & strWhereItem.strWhereClause & ")")
                    ocls = Nothing
                    ocls = New clsStockTake
                    ds = ocls.Get_Loc_Info(m_objSetting, PubCompanyID, strWhere_Item.ToString.Trim, String.Empty, "", False, True)
                    If ds.Tables.Count = 0 Then
                        Cursor = Cursors.Default
                        MsgNo_There_Is_No_Stocktake_Location()
                        Exit Sub
                    End If
                    Dim df As New DataViewManager(ds)
                    ods = df.CreateDataView(ds.Tables(0))
                    gdStockTake.DataSource = ods
                    gvStockTake.OptionsBehavior.Editable = True
                    cboLctCode.Text = ""
                    cboItemCode.Text = ""
                    txtNoSample.Text = ""
                    cboRTxnNo.Text = ""
                    ds.Tables(0).AcceptChanges()
                End If

                Cursor = Cursors.Default
                ' This Exit Sub means the hit-rank path skips the numeric column formatting below.
                Exit Sub
            End If
            ' Reached after the random, item and location paths. The edit mask uses Qty_Format.
            ' The system and actual quantity columns show NumOfDecimal places, so with 2 the
            ' format string is "n2". Each column is checked for Nothing first, because the current
            ' grid may lack it.
            RepTextEdit.Mask.EditMask = Qty_Format
            RepTextEdit.Mask.UseMaskAsDisplayFormat = True
            RepTextEdit.Mask.MaskType = MaskType.Numeric
            If Not gvStockTake.Columns(Col_SystemQty) Is Nothing Then
                gvStockTake.Columns(Col_SystemQty).DisplayFormat.FormatType = FormatType.Numeric
                gvStockTake.Columns(Col_SystemQty).DisplayFormat.FormatString = "n" & NumOfDecimal.ToString
            End If
            If Not gvStockTake.Columns(Col_ActualQty) Is Nothing Then
                gvStockTake.Columns(Col_ActualQty).DisplayFormat.FormatType = FormatType.Numeric
                gvStockTake.Columns(Col_ActualQty).DisplayFormat.FormatString = "n" & NumOfDecimal.ToString
            End If
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' The proceed prompt is shown only when ds holds tables. With nothing loaded, the form
        ' clears at once.
        If ds.Tables.Count > 0 AndAlso Not CheckProceed() Then
            Exit Sub
        End If
        ClearForm()
    End Sub

    ''' <summary>
    ''' Returns False only when the new-rights check fails or an exception is caught. A False from
    ''' SaveData skips the clear and the success message, but still reaches Return True.
    ''' </summary>
    Private Function InsertStockTake() As Boolean
        Try
            Cursor = Cursors.WaitCursor
            If Not CheckNewRight() Then
                Cursor = Cursors.Default
                Return False
            End If
            ' The form is cleared only after a successful save, so rows that failed to save stay
            ' on screen.
            If SaveData() Then
                clear()
                Cursor = Cursors.Default
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
            Else
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function


    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The result of InsertStockTake is not used. Its messages are the only feedback.
        InsertStockTake()
    End Sub

    Private Sub cmdVoid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        Try
            ' Void needs a transaction number from a transaction-number Find. A non-numeric value
            ' makes CInt throw, and the Catch below shows that error.
            If strTxnNo = "" Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_TXN_NO_IS_EMPTY, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            ' The void record is filled before confirmation. Answering No leaves nothing changed.
            Dim objStockTake As New clsStockTake.StockTakeTable
            objStockTake.intTxnNo = CInt(strTxnNo)
            objStockTake.strVoidUserID = ConnectionUserInfo.UserID
            objStockTake.strVoidDatetime = EStockCardComComFunc.Format_Date(NewTransactionControlLinq.Get_SysDate)
            objStockTake.strTxnStatusID = 4
            objStockTake.strRemark = txtRemark.Text
            objStockTake.intCompanyID = PubCompanyID
            Cursor = Cursors.Default
            ' Button2 makes No the default, so pressing Enter cancels the void.
            If XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0064, My.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, _
                                     MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = _
                                     DialogResult.Yes Then
                Cursor = Cursors.WaitCursor
            Else
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' On success the form is cleared first. The status label is then set to the void text,
            ' so the cleared form still shows the new status.
            If ocls.Void(m_objSetting, objStockTake) Then
                clear()
                lblStatusText.Text = My.Resources.String_COM_cmdVoid2_Text
                Cursor = Cursors.Default
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0065, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
                ' The grid is rebuilt after the message, so the cleared form is left with a fresh
                ' empty layout.
                CreateGrid()
            Else
                Cursor = Cursors.Default
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0066, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub cmdPrintList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintList.Click

        ' Printing needs rows in ds. An empty table, or no tables at all, gives the no-data
        ' warning.
        If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not Me.gdStockTake.IsPrintingAvailable Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Prints the grid as it stands, with Title_COM_StockTake as the heading.
        Free_Print(gdStockTake, Title_COM_StockTake, "", False, False)
    End Sub

#End Region

End Class
