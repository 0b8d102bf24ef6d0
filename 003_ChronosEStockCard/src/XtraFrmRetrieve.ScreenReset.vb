' Resets the stock-out retrieve screen and tracks the quantities entered against stock rows in the
' result grid. ClearScreen rebuilds the search results and reloads the two lookup-field datasets
' from the database for the current profile. It then calls InitialLookupField, which walks those
' datasets to blank each configured editor on the custom and search-info layouts. The
' CellValueChanged handler keeps a per-row STOCK_ON_HAND_TEMP copy of the applied out quantity and
' passes only the difference to ChangeSoH, so the running stock-on-hand figure stays in step with
' the grid. Before applying a positive quantity it may check the stock rule and warn, using
' SearchStockTopValue to find the first stocked row of a bin.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Declarations "

    ''' <summary>
    ''' Replaced with a new empty DataSet on each ClearScreen; nothing in this file reads it.
    ''' </summary>
    Private iLookupINDS As DataSet
    '************************** OUT PageData********************************
    Private ILookupOUTDS As DataSet  'Dataset of Looup field
    '*********************************************************************

    '**************************OUT Item************************************
    ' Result of advanced search for output: the criteria the search reads (m_AdvanceSearchCriteria).
    Private Property moItemOUTResult As AdvancedSearchResult
        Get
            ' Reads and writes the m_AdvanceSearchCriteria field directly, so assigning this
            ' property in ClearScreen also replaces whatever that field held.
            Return m_AdvanceSearchCriteria
        End Get
        Set(ByVal value As AdvancedSearchResult)
            m_AdvanceSearchCriteria = value
        End Set
    End Property
    ''' <summary>
    ''' Recreated as an empty SearchOUTResult by ClearScreen.
    ''' </summary>
    Private mvBinSearchOUTResult As SearchOUTResult ' result of Bin advanced search for output
    Private mvItemStockList As New ArrayList ' Show stock result of Stock Card search for item detail so shows for output pages
    ''' <summary>
    ''' Set to Nothing by ClearScreen; the grid this file edits is GridViewStockResult, not this
    ''' field.
    ''' </summary>
    Private GridViewItemStock As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' Read by InitialLookupField to blank controls on LayoutControlOUTSearchInfo, and reloaded
    ''' through Common.LookupINField in ClearScreen.
    ''' </summary>
    Private VlookupOUTDS As DataSet 'Dataset of visibles lookup field
    ''' <summary>
    ''' Cleared by ClearScreen, together with the total below being set to zero.
    ''' </summary>
    Private AllStockCardngandOUTQtyTable As New Hashtable  ' All stock qty and out qty on page
    Private AllStockCardngandOUTTotalLeftQty As Double  'OUT Total Toal that not saved yet
    ''' <summary>
    ''' Holds the value PositionOfSoHAfterSaved returns when the user declines a stock-rule warning
    ''' in the cell handler.
    ''' </summary>
    Private BalanceOfTopValueAfterSaved As Integer


#End Region

#Region " Public function "

    ''' <summary>
    ''' Blanks every editor named in the two lookup datasets. It must run after ClearScreen has
    ''' loaded them, because a dataset that is Nothing is skipped entirely.
    ''' </summary>
    Private Sub InitialLookupField()

        '************************ Out ****************************

        If Not Me.ILookupOUTDS Is Nothing Then
            ' Tables(0) is read without a table-count check, so a loaded dataset needs at least
            ' one table; an empty table skips the loop.
            If Me.ILookupOUTDS.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In Me.ILookupOUTDS.Tables(0).Rows
                    ' Deleted rows are skipped because reading their current field values would
                    ' throw.
                    If Not row.RowState = DataRowState.Deleted Then
                        ' The control looked up by CONTROL_NAME only decides whether to continue;
                        ' in the GridLookupEdit case the control named by LOOKUP_CONTROL_NAME is
                        ' the one cleared.
                        Dim objControl = Me.LayoutControlOUTCustom.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString())
                        If objControl IsNot Nothing Then
                            ' Control types not listed in this Select are left unchanged.
                            Select Case row(ConstFieldName.CONTROL_TYPE).ToString()
                                Case ConstControlType.TextEdit
                                    ' A TextEdit row whose LABEL_TEXT equals the GridLookupEdit
                                    ' constant marks a lookup pair, so the paired LookUpEdit is
                                    ' cleared instead of the text box.
                                    If row(ConstFieldName.LABEL_TEXT).ToString() <> ConstControlType.GridLookupEdit Then
                                        CType(Me.LayoutControlOUTCustom.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString()), DevExpress.XtraEditors.TextEdit).EditValue = Nothing
                                    Else
                                        CType(Me.LayoutControlOUTCustom.GetControlByName(row(ConstFieldName.LOOKUP_CONTROL_NAME).ToString()), DevExpress.XtraEditors.LookUpEdit).EditValue = Nothing
                                    End If
                                Case ConstControlType.SpinEdit
                                    CType(Me.LayoutControlOUTCustom.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString()), DevExpress.XtraEditors.SpinEdit).EditValue = Nothing
                                Case ConstControlType.CheckEdit
                                    CType(Me.LayoutControlOUTCustom.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString()), DevExpress.XtraEditors.CheckEdit).EditValue = Nothing
                                Case ConstControlType.DateEdit
                                    CType(Me.LayoutControlOUTCustom.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString()), DevExpress.XtraEditors.DateEdit).EditValue = Nothing
                            End Select
                        End If
                    End If
                Next
            End If

        End If

        '***************************************************************

        '************************ In ****************************
        If Not Me.VlookupOUTDS Is Nothing Then
            If Me.VlookupOUTDS.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In Me.VlookupOUTDS.Tables(0).Rows
                    If Not row.RowState = DataRowState.Deleted Then
                        ' Same pattern as the loop above, but the controls are looked up on the
                        ' search-info layout.
                        Dim objControl = Me.LayoutControlOUTSearchInfo.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString())
                        If objControl IsNot Nothing Then
                            Select Case row(ConstFieldName.CONTROL_TYPE).ToString()
                                Case ConstControlType.TextEdit
                                    If row(ConstFieldName.LABEL_TEXT).ToString() <> ConstControlType.GridLookupEdit Then
                                        CType(Me.LayoutControlOUTSearchInfo.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString()), DevExpress.XtraEditors.TextEdit).EditValue = Nothing
                                    Else
                                        CType(Me.LayoutControlOUTSearchInfo.GetControlByName(row(ConstFieldName.LOOKUP_CONTROL_NAME).ToString()), DevExpress.XtraEditors.LookUpEdit).EditValue = Nothing
                                    End If
                                Case ConstControlType.SpinEdit
                                    CType(Me.LayoutControlOUTSearchInfo.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString()), DevExpress.XtraEditors.SpinEdit).EditValue = Nothing
                                Case ConstControlType.CheckEdit
                                    CType(Me.LayoutControlOUTSearchInfo.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString()), DevExpress.XtraEditors.CheckEdit).EditValue = Nothing
                                Case ConstControlType.DateEdit
                                    CType(Me.LayoutControlOUTSearchInfo.GetControlByName(row(ConstFieldName.CONTROL_NAME).ToString()), DevExpress.XtraEditors.DateEdit).EditValue = Nothing
                            End Select
                        End If
                    End If
                Next
            End If
        End If
        ' The client clause and Where editors are not driven by the lookup datasets, so each is
        ' cleared by name here, and only if present.
        If Not Me.LayoutControlOUTSearchInfo.GetControlByName("ClientSearchClause") Is Nothing Then
            CType(Me.LayoutControlOUTSearchInfo.GetControlByName("ClientSearchClause"), DevExpress.XtraEditors.TextEdit).EditValue = Nothing
        End If
        If Not Me.LayoutControlOUTSearchInfo.GetControlByName("Where") Is Nothing Then
            CType(Me.LayoutControlOUTSearchInfo.GetControlByName("Where"), DevExpress.XtraEditors.ButtonEdit).EditValue = Nothing
        End If

        '***************************************************************
    End Sub
#End Region

    ''' <summary>
    ''' The m_alreadyInit flag is cleared first, then Reset and InitControl run on
    ''' CMultipleScanStock, in that order.
    ''' </summary>
    Public Sub ClearMultiScanControl()

        Me.CMultipleScanStock.m_alreadyInit = False
        CMultipleScanStock.Reset()
        CMultipleScanStock.InitControl()
    End Sub

    ''' <summary>
    ''' Returns the screen to its empty state. The lookup datasets are reloaded for g_ProfileID
    ''' before InitialLookupField runs, because it reads them to know which editors to blank.
    ''' </summary>
    Public Sub ClearScreen()

        moItemOUTResult = Nothing  'Result of advanced search for output
        ' Assigned through the property, so m_AdvanceSearchCriteria gets a fresh empty result.
        moItemOUTResult = New AdvancedSearchResult 'Result of advanced search for output

        mvBinSearchOUTResult = Nothing  'Result of advanced search for output
        mvBinSearchOUTResult = New SearchOUTResult 'Result of advanced search for output
        Me.ItemLookupEdit.EditValue = Nothing
        ' The item lookup ends holding an empty string rather than Nothing.
        Me.ItemLookupEdit.EditValue = String.Empty
        Me.lblSearchInfo.Text = String.Empty

        Me.iLookupINDS = New DataSet
        ILookupOUTDS = Nothing
        ILookupOUTDS = New Data.DataSet
        ' Only the result of LookupOUTField is kept; the two assignments just before it are
        ' overwritten.
        ILookupOUTDS = Common.LookupOUTField(g_DataAccess.DBConnection, g_ProfileID, False, True)
        Me.VlookupOUTDS = Common.LookupINField(g_DataAccess.DBConnection, g_ProfileID, False, False, True)
        Me.PicItem.EditValue = Nothing
        InitialLookupField()
        Me.GridControlStock.DataSource = Nothing

        ' Quantity tracking is reset along with the grid source, so no out quantity from the
        ' previous search stays in the totals.
        Me.AllStockCardngandOUTQtyTable.Clear()
        Me.AllStockCardngandOUTTotalLeftQty = 0
        Me.mvItemStockList.Clear()
        Me.ClearVlaidate()


        Me.GridViewItemStock = Nothing

    End Sub


    ''' <summary>
    ''' Handles two edits in the stock result grid: a new out quantity, and the clearing of
    ''' STOCK_ON_HAND_TEMP. In both cases ChangeSoH receives a signed change rather than an absolute
    ''' value.
    ''' </summary>
    Private Sub GridViewStockResult_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewStockResult.CellValueChanged

        ' TryCast gives Nothing for a non-string value, and Nothing equals String.Empty in a
        ' Visual Basic string comparison, so this branch runs only when e.Value is a non-empty
        ' String; non-numeric text then does nothing.
        If e.Column.FieldName = ConstFieldName.XTR_QTY_OUT And Not TryCast(e.Value, String) = System.String.Empty Then

            If IsNumeric(e.Value) Then

                ' A zero quantity is rejected. Any quantity already applied for this row (kept in
                ' STOCK_ON_HAND_TEMP) is taken back through ChangeSoH and the copy is cleared;
                ' e.g. a row that held 4 calls ChangeSoH(-4).
                If CDbl(e.Value) = 0 Then

                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_REQUIRED_QTY_MUST_POSITIVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    If CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current).ToString <> System.String.Empty Then
                        Me.ChangeSoH(-CDbl(CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current)))
                    End If

                    CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP) = String.Empty
                    CType(Me.GridViewStockResult, GridView).RefreshRow(e.RowHandle)

                    Exit Sub

                End If

                ' StockValue only decides whether the rule check runs; a negative quantity skips
                ' the check and goes straight to the stock update.
                Dim StockValue As Double = Math.Round(CDbl(e.Value), g_DecimialPlace)
                Dim firstRule As Integer = -1
                ' The check runs for a positive quantity when FirstNotFollowRuleStock returns
                ' non-zero for this row and g_IsNagativeStock is set. firstRule starts at -1 and
                ' is then tested to pick the warning: -1 for FIFO, -2 for LIFO.
                If StockValue > 0 AndAlso Me.FirstNotFollowRuleStock(CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle), firstRule) <> 0 AndAlso g_IsNagativeStock = True Then

                    ' With g_IsRefStockIDGreenZone set, no warning is shown and the quantity is
                    ' applied.
                    If g_IsRefStockIDGreenZone = True Then GoTo continuechecksoh
                    If firstRule = -1 Then
                        ' No is the default button, so pressing Enter declines.
                        Dim result As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_NOT_FOLLOW_RULE & vbNewLine & My.Resources.Msg_OUT_NOT_FOLLOW_RULE_FIFO, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

                        ' Declining takes back this row's applied quantity, clears its copy,
                        ' stores the position from PositionOfSoHAfterSaved and sends the cF10 key
                        ' before leaving, so the new quantity never reaches ChangeSoH.
                        If result = DialogResult.No Then

                            If CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current).ToString <> System.String.Empty Then
                                Me.ChangeSoH(-CDbl(CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current)))
                            End If

                            CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP) = String.Empty
                            CType(Me.GridViewStockResult, GridView).RefreshRow(e.RowHandle)

                            Me.BalanceOfTopValueAfterSaved = Me.PositionOfSoHAfterSaved(firstRule, CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_Stock_ID).ToString)

                            SendKeys.Send(Constants.cF10)
                            Exit Sub


                        End If
                    ElseIf firstRule = -2 Then
                        ' Same decline handling as the FIFO case, shown with the LIFO message.
                        Dim result As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_NOT_FOLLOW_RULE_LIFO & vbNewLine & My.Resources.Msg_OUT_NOT_FOLLOW_RULE_LIFO_P2, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                        If result = DialogResult.No Then

                            If CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current).ToString <> System.String.Empty Then
                                Me.ChangeSoH(-CDbl(CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current)))
                            End If

                            CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP) = String.Empty
                            CType(Me.GridViewStockResult, GridView).RefreshRow(e.RowHandle)

                            Me.BalanceOfTopValueAfterSaved = Me.PositionOfSoHAfterSaved(firstRule, CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_Stock_ID).ToString)
                            SendKeys.Send(Constants.cF10)
                            Exit Sub
                        End If
                    End If

                    ' Reached after Yes or for any other firstRule value. SendKeys.Send does not
                    ' wait for the key to be handled, and the quantity is still applied below.
                    SendKeys.Send(ConstFuncKey.F10EditorKey)

                End If

continuechecksoh:

                ' Only the change from the previous quantity is passed on. With STOCK_ON_HAND_TEMP
                ' empty, the full value goes to ChangeSoH; with 3.00 stored and 5 entered,
                ' ChangeSoH(2) is called.
                If CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current).ToString = System.String.Empty Then
                    Me.ChangeSoH(Math.Round(CDbl(e.Value), g_DecimialPlace))
                Else
                    Me.ChangeSoH(Math.Round(CDbl(e.Value), g_DecimialPlace) - CDbl(CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current)))
                End If

                ' The formatted quantity is stored as the row's applied amount for the next edit;
                ' e.g. 5 with two decimal places becomes 5.00.
                CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP) = FormatNumber(e.Value, g_DecimialPlace)
                CType(Me.GridViewStockResult, GridView).RefreshRow(e.RowHandle)

            End If
        ElseIf e.Column.FieldName = ConstFieldName.STOCK_ON_HAND_TEMP AndAlso TryCast(e.Value, String) = String.Empty Then
            Dim QtyOutFirstHandle As Double
            ' Rows with a blank stock ID skip the rule check and go straight to removing their out
            ' quantity.
            Dim MyStockCard4 As String = CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_Stock_ID, DataRowVersion.Current).ToString.Trim
            If MyStockCard4 <> String.Empty Then

                ' The rule is checked against the first stocked row of the same bin, which need
                ' not be the edited row.
                Dim dr4 = SearchStockTopValue(CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_Bin).ToString)
                Dim Rule As Integer = -1
                If Not dr4 Is Nothing Then
                    ' Gated the same way as the out-quantity branch: a non-zero rule result with
                    ' g_IsNagativeStock set, and no warning at all when g_IsRefStockIDGreenZone is
                    ' set.
                    If Me.FirstNotFollowRuleStock(dr4, Rule) <> 0 AndAlso g_IsNagativeStock = True Then
                        If g_IsRefStockIDGreenZone = True Then GoTo continuefortopcheck
                        If Rule = -1 Then
                            Dim result As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_NOT_FOLLOW_RULE & vbNewLine & My.Resources.Msg_OUT_NOT_FOLLOW_RULE_FIFO, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

                            ' Declining here takes back the row's XTR_QTY_OUT rather than its temp
                            ' copy. It then clears the copy, records the position and sends
                            ' F10EditorKey before leaving.
                            If result = DialogResult.No Then

                                If CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current).ToString <> System.String.Empty Then
                                    Me.ChangeSoH(-CDbl(CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_QTY_OUT, DataRowVersion.Current)))
                                End If

                                CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP) = String.Empty
                                CType(Me.GridViewStockResult, GridView).RefreshRow(e.RowHandle)

                                Me.BalanceOfTopValueAfterSaved = Me.PositionOfSoHAfterSaved(Rule, CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_Stock_ID).ToString)
                                SendKeys.Send(ConstFuncKey.F10EditorKey)
                                Exit Sub

                            End If
                        ElseIf Rule = -2 Then

                            ' Same decline handling as the FIFO case above, shown with the LIFO
                            ' message.
                            Dim result As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_NOT_FOLLOW_RULE_LIFO & vbNewLine & My.Resources.Msg_OUT_NOT_FOLLOW_RULE_LIFO_P2, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                            If result = DialogResult.No Then

                                If CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP, DataRowVersion.Current).ToString <> System.String.Empty Then
                                    Me.ChangeSoH(-CDbl(CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_QTY_OUT, DataRowVersion.Current)))
                                End If

                                CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.STOCK_ON_HAND_TEMP) = String.Empty
                                CType(Me.GridViewStockResult, GridView).RefreshRow(e.RowHandle)

                                Me.BalanceOfTopValueAfterSaved = Me.PositionOfSoHAfterSaved(Rule, CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_Stock_ID).ToString)
                                SendKeys.Send(ConstFuncKey.F10EditorKey)
                                Exit Sub


                            End If
                        End If

                        ' After Yes, or for any other Rule value, the key is sent and the out
                        ' quantity is removed below.
                        SendKeys.Send(ConstFuncKey.F10EditorKey)


                    End If
                End If

            End If
continuefortopcheck:
            ' The row's out quantity is taken off the running total as a negative change; e.g. an
            ' XTR_QTY_OUT of 6 gives ChangeSoH(-6). An empty quantity changes nothing.
            If CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_QTY_OUT, DataRowVersion.Current).ToString <> System.String.Empty Then
                QtyOutFirstHandle = -CDbl(CType(Me.GridViewStockResult, GridView).GetDataRow(e.RowHandle)(ConstFieldName.XTR_QTY_OUT, DataRowVersion.Current))
                Me.ChangeSoH(QtyOutFirstHandle)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Scans rows by visible handle from 0 to RowCount-1, so the top row follows the grid's current
    ''' sort and filter. Returns the first row whose bin equals BinNumber exactly (case-sensitive,
    ''' untrimmed) and whose trimmed stock ID is not blank, or Nothing when no row matches.
    ''' </summary>
    Private Function SearchStockTopValue(ByVal BinNumber As String) As DataRow

        For i = 0 To Me.GridViewStockResult.RowCount - 1
            If Me.GridViewStockResult.GetDataRow(i)(ConstFieldName.XTR_Bin).ToString.Equals(BinNumber) AndAlso Me.GridViewStockResult.GetDataRow(i)(ConstFieldName.XTR_Stock_ID).ToString.Trim <> String.Empty Then

                Return Me.GridViewStockResult.GetDataRow(i)

            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Sends F10EditorKey, the same key the cell handler sends after a stock-rule warning, without
    ''' waiting for it to be handled.
    ''' </summary>
    Protected Sub ResetActiveEditorValueandDoFocus()

        SendKeys.Send(ConstFuncKey.F10EditorKey)
    End Sub

End Class
