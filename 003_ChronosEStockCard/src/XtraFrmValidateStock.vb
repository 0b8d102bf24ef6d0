' Shows a stock transaction's rows next to the stock held in storage, lets the user remove rows,
' and checks the transaction against the stock before accepting it. The caller sets dsTransaction,
' dsStockStorage and txnType before the form loads, because the Load handler builds both grids
' from them once. txnType is "STOCK " followed by one of the kind constants, and it decides which
' transaction columns are shown, which checks ValidateDataset runs and whether serial edits lead
' to a partial-transfer prompt. On a valid OK the form sets hasChanges, accepts the transaction
' changes and closes, so the caller reads hasChanges and the same DataSet objects afterwards.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient

Partial Public Class XtraFrmValidateStock

#Region "Private Variable"
    Private m_printCaption As String = String.Empty
    ''' <summary>
    ''' Bound to the transaction grid through a DataView. ValidateDataset can replace its first
    ''' table for the correction-adjustment kind.
    ''' </summary>
    Private m_dsTrans As DataSet = Nothing

    ''' <summary>
    ''' First table is bound straight to the stock grid, so deleting a row from that grid marks the
    ''' matching DataRow here as Deleted.
    ''' </summary>
    Private m_dsStk As DataSet = Nothing
    ''' <summary>
    ''' Compared against "STOCK " joined with a kind constant. A value matching no case gets the
    ''' default layout and passes validation with no checks.
    ''' </summary>
    Private m_txnType As String = String.Empty
    ''' <summary>
    ''' Stays False unless OK passes validation, so the caller can tell an accepted edit from a
    ''' cancelled one.
    ''' </summary>
    Private m_hasChanges As Boolean
#End Region

#Region "Public Properties"
    Public Property PrintCaption() As String
        Get
            Return Me.m_printCaption
        End Get
        Set(ByVal value As String)
            Me.m_printCaption = value
        End Set
    End Property

    ''' <summary>
    ''' The caller's DataSet object is kept, not a copy, so row deletions and edits made here reach
    ''' the caller.
    ''' </summary>
    Public Property dsTransaction() As DataSet
        Get
            Return m_dsTrans
        End Get
        Set(ByVal value As DataSet)
            If m_dsTrans Is Nothing Then
                m_dsTrans = New DataSet()
            End If
            m_dsTrans = value
        End Set
    End Property

    Public Property dsStockStorage() As DataSet
        Get
            Return Me.m_dsStk
        End Get
        Set(ByVal value As DataSet)
            Me.m_dsStk = value
        End Set
    End Property

    Public Property txnType() As String
        Get
            Return m_txnType
        End Get
        Set(ByVal value As String)
            m_txnType = value
        End Set
    End Property

    Public Property hasChanges() As Boolean
        Get
            Return Me.m_hasChanges
        End Get
        Set(ByVal value As Boolean)
            Me.m_hasChanges = value
        End Set
    End Property

#End Region

#Region "Event"
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintGridControl(Me.gcTransaction, Me.PrintCaption, "", False, False)
    End Sub

    Private Sub XtraFrmValidateStock_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' The transaction grid's columns are rebuilt before the location lookup is filled. Lookup
    ''' editors assigned during that rebuild show their values once the lookup's DataSource is set.
    ''' </summary>
    Private Sub XtraFrmValidateStock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadTransactionDetail()
        Dim dsLocation As DataSet = Common.LookupLocationBasic(dbSetting, -1)
        If Not dsLocation Is Nothing AndAlso dsLocation.Tables.Count > 0 Then
            repoGlkLocation.DataSource = dsLocation.Tables(0)
        End If
    End Sub
#End Region

#Region "Function"
    ''' <summary>
    ''' Compares each live transaction row with each live stock row of the same trimmed PART_NO and
    ''' returns False on the first failed rule. Both loops run from the last row down, but the order
    ''' does not change the result.
    ''' </summary>
    Function ValidateDataset() As Boolean
        Dim b_isValid As Boolean = True
        ' A missing dataset on either side fails at once, so OK cannot close the form without
        ' both.
        If m_dsStk Is Nothing Then
            Return False
        End If

        If m_dsTrans Is Nothing Then
            Return False
        End If

        If m_dsStk.Tables.Count > 0 AndAlso m_dsTrans.Tables.Count > 0 Then
            Select Case m_txnType
                ' Correction: a stock row for the part that has a serial but no positive QTY
                ' fails. For example, transaction part "A" against a stock row for "A" with a
                ' serial and QTY 0 returns False. Stock rows with a null serial are not checked.
                Case String.Concat("STOCK ", COR_ONLY)
                    For i As Integer = m_dsTrans.Tables(0).Rows.Count - 1 To 0 Step -1
                        Dim tblTrans As DataRow = m_dsTrans.Tables(0).Rows(i)

                        For j As Integer = m_dsStk.Tables(0).Rows.Count - 1 To 0 Step -1
                            Dim tblStk As DataRow = m_dsStk.Tables(0).Rows(j)
                            If Not tblTrans.RowState = DataRowState.Deleted AndAlso Not tblStk.RowState = DataRowState.Deleted Then
                                If tblTrans.Item("PART_NO").ToString.Trim = tblStk.Item("PART_NO").ToString.Trim Then
                                    If Not IsDBNull(tblStk.Item("SERIAL_NO")) Then
                                        If Not CDbl(tblStk.Item("QTY")) > 0 Then
                                            'no record
                                            Return False
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                ' Further adjustment: the same zero-stock rule as correction, plus quantity rules
                ' for transaction rows that have a serial.
                Case String.Concat("STOCK ", FUR_GDT_ADJ_ONLY)
                    For i As Integer = m_dsTrans.Tables(0).Rows.Count - 1 To 0 Step -1
                        Dim tblTrans As DataRow = m_dsTrans.Tables(0).Rows(i)
                        For j As Integer = m_dsStk.Tables(0).Rows.Count - 1 To 0 Step -1
                            Dim tblStk As DataRow = m_dsStk.Tables(0).Rows(j)
                            If Not tblTrans.RowState = DataRowState.Deleted AndAlso Not tblStk.RowState = DataRowState.Deleted Then
                                If tblTrans.Item("PART_NO").ToString.Trim = tblStk.Item("PART_NO").ToString.Trim Then
                                    If Not IsDBNull(tblStk.Item("SERIAL_NO")) Then
                                        If Not CDbl(tblStk.Item("QTY")) > 0 Then
                                            'no record
                                            Return False
                                        End If
                                    End If
                                    If Not IsDBNull(tblTrans.Item("SERIAL_NO")) Then
                                        ' Asking for more than the stock row holds fails. For
                                        ' example, QTY 5 against stock QTY 3 returns False.
                                        If CDbl(tblTrans.Item("QTY").ToString) > CDbl(tblStk.Item("QTY").ToString()) Then
                                            'qty not enough
                                            Return False
                                        End If
                                        ' Asking for less fails only when the serials match, so
                                        ' the whole serial must move. For example, 2 of serial S
                                        ' against 3 of serial S fails, and 3 against 3 passes.
                                        If CDbl(tblTrans.Item("QTY").ToString) < CDbl(tblStk.Item("QTY").ToString()) Then
                                            'must transfer all 
                                            If tblTrans.Item("SERIAL_NO").ToString = tblStk.Item("SERIAL_NO").ToString Then
                                                Return False
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                ' Correction adjustment first copies only the rows whose SELLABLE is 'Y' into a
                ' clone of the table. It then empties m_dsTrans and adds the clone, so the
                ' caller's dataset keeps only those rows afterwards.
                Case String.Concat("STOCK ", COR_GDT_ADJ)
                    Dim dtDel As DataTable = Nothing
                    dtDel = m_dsTrans.Tables(0).Clone
                    ' Select skips rows already marked Deleted, so removed rows are not copied.
                    Dim rowDel() As DataRow = m_dsTrans.Tables(0).Select("SELLABLE='Y'")

                    For Each dr As DataRow In rowDel
                        dtDel.ImportRow(dr)
                    Next

                    m_dsTrans.Tables.Clear()
                    m_dsTrans.Tables.Add(dtDel)

                    For i As Integer = m_dsTrans.Tables(0).Rows.Count - 1 To 0 Step -1
                        Dim tblTrans As DataRow = m_dsTrans.Tables(0).Rows(i)
                        For j As Integer = m_dsStk.Tables(0).Rows.Count - 1 To 0 Step -1
                            Dim tblStk As DataRow = m_dsStk.Tables(0).Rows(j)
                            ' This loop uses Continue For to skip deleted rows, unlike the nested
                            ' Ifs of the other cases. Imported rows keep their state, so the skip
                            ' matters mainly for stock rows.
                            If tblTrans.RowState = DataRowState.Deleted Or tblStk.RowState = DataRowState.Deleted Then
                                Continue For
                            End If

                            If Not IsDBNull(tblTrans.Item("PART_NO")) Then
                                If tblTrans.Item("PART_NO").ToString.Trim = tblStk.Item("PART_NO").ToString.Trim Then
                                    ' Any stock row with the same part but a different trimmed
                                    ' serial fails the row. For example, stock rows for part A
                                    ' with serials S1 and S2 make a transaction row A/S1 fail
                                    ' against S2.
                                    If tblTrans.Item("SERIAL_NO").ToString.Trim <> tblStk.Item("SERIAL_NO").ToString.Trim Then
                                        'no serial number in destination
                                        Return False
                                    Else
                                        ' With the serial matched, the transaction may not ask for
                                        ' more than that stock row holds.
                                        If CDbl(tblTrans.Item("QTY").ToString.Trim) > CDbl(tblStk.Item("QTY").ToString.Trim) Then
                                            Return False
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                Case String.Concat("STOCK ", B2B), String.Concat("STOCK ", DECREASE_SELLABLE)

            End Select
        End If
        ' Reached when no rule failed, when either dataset has no tables, or for kinds with no
        ' checks such as B2B and decrease-sellable.
        Return b_isValid
    End Function

    ''' <summary>
    ''' Binds the first transaction table through a DataView, adds an unbound Remove column, then
    ''' hides or re-edits columns by kind. Afterwards it binds the stock table and makes that grid
    ''' read-only. Sorting is switched off on both grids, leaving only the PART_NO order set here.
    ''' </summary>
    Private Sub LoadTransactionDetail()
        If Not m_dsTrans Is Nothing AndAlso m_dsTrans.Tables.Count > 0 Then
            ' Clearing first removes the columns from any earlier binding, so the columns made
            ' from the new DataSource are the ones the per-kind loops walk.
            gvTransaction.Columns.Clear()

            Dim dvManager As DataViewManager = New DataViewManager(m_dsTrans)
            Dim dv1 As DataView = dvManager.CreateDataView(m_dsTrans.Tables(0))
            Me.gcTransaction.DataSource = dv1

            ' -- Add Col for Delete Button --
            Dim colDel As GridColumn = gvTransaction.Columns.Add
            ' The field name does not need to exist in the table. It only gives the Remove button
            ' cell a column, and the button's click is handled by repoBtnDel_Click.
            colDel.FieldName = "DELETE"
            colDel.Caption = "Remove"
            colDel.ColumnEdit = repoBtnDel
            colDel.VisibleIndex = 0
            colDel.OptionsColumn.AllowSize = False
            Select Case m_txnType
                Case String.Concat("STOCK ", B2B)

                    ' Only the Remove, part, quantity and serial columns stay visible. Hidden
                    ' columns are also kept out of the customization form, so the user cannot
                    ' bring them back.
                    If gvTransaction.Columns.Count > 0 Then
                        For i As Integer = 0 To gvTransaction.Columns.Count - 1
                            Dim col As GridColumn = gvTransaction.Columns.Item(i)
                            Select Case col.FieldName
                                Case "DELETE"
                                Case "PART_NO"
                                Case "QTY"
                                Case "SERIAL_NO"
                                Case Else
                                    col.VisibleIndex = -1
                                    col.Visible = False
                                    col.OptionsColumn.ShowInCustomizationForm = False
                            End Select
                        Next
                    End If
                    gvTransaction.Columns("PART_NO").SortOrder = ColumnSortOrder.Ascending
                Case String.Concat("STOCK ", DECREASE_SELLABLE)
                    If gvTransaction.Columns.Count > 0 Then
                        For i As Integer = 0 To gvTransaction.Columns.Count - 1
                            Dim col As GridColumn = gvTransaction.Columns.Item(i)
                            Select Case col.FieldName
                                Case "DELETE"
                                Case "LOCATION_CODE"
                                    ' The location column uses the lookup editor, which gets its
                                    ' list after this method returns in the Load handler.
                                    col.ColumnEdit = repoGlkLocation
                                Case "PART_NO"
                                Case "QTY"
                                Case "SERIAL_NO"
                                Case "IS_NEW"
                                    ' The IS_NEW check editor posts its value on each click
                                    ' through chkNewSerial_CheckedChanged.
                                    col.ColumnEdit = repoChkNewSerial
                                Case Else
                                    col.VisibleIndex = -1
                                    col.Visible = False
                                    col.OptionsColumn.ShowInCustomizationForm = False
                            End Select
                        Next
                        gvTransaction.Columns("PART_NO").SortOrder = ColumnSortOrder.Ascending
                    End If
                Case String.Concat("STOCK ", COR_ONLY)
                    If gvTransaction.Columns.Count > 0 Then
                        For i As Integer = 0 To gvTransaction.Columns.Count - 1
                            Dim col As GridColumn = gvTransaction.Columns.Item(i)
                            Select Case col.FieldName
                                Case "DELETE"
                                Case "LOCATION_CODE_FROM"
                                    col.ColumnEdit = repoGlkLocation
                                Case "REMARK"
                                Case "PART_NO"
                                Case "QTY"
                                Case "SERIAL_NO"
                                Case Else
                                    col.VisibleIndex = -1
                                    col.Visible = False
                                    col.OptionsColumn.ShowInCustomizationForm = False
                            End Select
                        Next
                    End If
                Case String.Concat("STOCK ", FUR_GDT_ADJ_ONLY)

                Case String.Concat("STOCK ", COR_GDT_ADJ)
            End Select

            For i As Integer = 0 To gvTransaction.Columns.Count - 1
                ' Turning off sorting keeps the PART_NO order chosen above, and it stops the user
                ' reordering rows in the grid.
                gvTransaction.Columns(i).OptionsColumn.AllowSort = DefaultBoolean.False
            Next
        End If

        If Not m_dsStk Is Nothing AndAlso m_dsStk.Tables.Count > 0 Then
            Me.gcStockStorage.DataSource = m_dsStk.Tables(0)

            Dim dvManager As DataViewManager = New DataViewManager(m_dsStk)
            Dim dv1 As DataView = dvManager.CreateDataView(m_dsStk.Tables(0))

            ' Stock rows with a blank serial get "N.A" written into CREATED_DATETIME. That text
            ' goes into the bound DataTable, not only the display.
            For i As Integer = 0 To gvStockStorage.DataRowCount - 1
                If gvStockStorage.GetRowCellValue(i, "SERIAL_NO").ToString.Trim = String.Empty Then
                    gvStockStorage.SetRowCellValue(i, "CREATED_DATETIME", "N.A")
                End If
            Next

            gvStockStorage.Columns("PART_NO").SortOrder = ColumnSortOrder.Ascending

            ' The stock grid stays read-only. Its rows change only when the Remove button deletes
            ' the row with the same handle.
            gvStockStorage.OptionsBehavior.Editable = False

            For i As Integer = 0 To gvStockStorage.Columns.Count - 1
                gvStockStorage.Columns(i).OptionsColumn.AllowSort = DefaultBoolean.False
            Next
        End If
    End Sub

    Private Sub btnAutoCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoCorrect.Click
        Select Case m_txnType
            Case String.Concat("STOCK ", B2B)
            Case String.Concat("STOCK ", COR_ONLY)
            Case String.Concat("STOCK ", FUR_GDT_ADJ_ONLY)
            Case String.Concat("STOCK ", COR_GDT_ADJ)
            Case String.Concat("STOCK ", DECREASE_SELLABLE)
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the focused transaction row. It then deletes the stock row with the same handle, so
    ''' the two grids are treated as lined up row for row.
    ''' </summary>
    Private Sub repoBtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles repoBtnDel.Click
        Dim intFocusRow As Integer = gvTransaction.FocusedRowHandle
        If gvTransaction.IsValidRowHandle(intFocusRow) Then
            gvTransaction.GetDataRow(intFocusRow).Delete()
        End If
        If gvStockStorage.IsValidRowHandle(intFocusRow) Then
            gvStockStorage.GetDataRow(intFocusRow).Delete()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Posting the editor first commits a cell still being edited before changes are accepted.
        gvTransaction.PostEditor()
        ' Accepting changes before validation removes rows marked Deleted for good, so validation
        ' sees only the transaction rows that are left.
        m_dsTrans.AcceptChanges()
        If ValidateDataset() = False Then
            XtraMessageBox.Show(LookAndFeel, "Transfer quantity exceed stock available quantity!")
            Return
        Else
            m_hasChanges = True
            m_dsTrans.AcceptChanges()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Acts only for the correction-adjustment kind when IS_NEW changes. When a row with stock on
    ''' hand now carries a different serial from its stock row, the user chooses whether to keep the
    ''' new serial or restore the stored one.
    ''' </summary>
    Private Sub gvTransaction_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvTransaction.CellValueChanged
        Select Case m_txnType
            Case String.Concat("STOCK ", B2B)
            Case String.Concat("STOCK ", COR_GDT_ADJ)
                If e.Column.FieldName = "IS_NEW" Then
                    Dim isNew As Boolean = False
                    If Not gvTransaction.GetRowCellValue(e.RowHandle, e.Column) Is Nothing Then
                        ' With Option Strict off, the cell value is converted to Boolean
                        ' implicitly.
                        isNew = gvTransaction.GetRowCellValue(e.RowHandle, e.Column)
                    End If
                    'Check is New Serial No
                    If CDbl(gvStockStorage.GetRowCellValue(e.RowHandle, "QTY")) > 0 Then
                        ' Serials are compared as trimmed text, so "0012" and "12" are different
                        ' serials.
                        If Not Convert.ToString(gvStockStorage.GetRowCellValue(e.RowHandle, "SERIAL_NO")).Trim = _
                            Convert.ToString(gvTransaction.GetRowCellValue(e.RowHandle, "SERIAL_NO")).Trim Then
                            'Check the Serial is Exist on the Location
                            If isNew = True Then
                                ' Looks for transaction rows with the focused row's serial. The
                                ' serial is quoted through CheckDbNull so that a ' in it does not
                                ' break the filter.
                                Dim restore() As DataRow = m_dsTrans.Tables(0).Select("SERIAL_NO ='" & CheckDbNull(gvTransaction.GetRowCellValue(gvTransaction.FocusedRowHandle, "SERIAL_NO").ToString) & "'")
                                If Not restore Is Nothing AndAlso restore.Length > 0 Then

                                    ' -- Check Privileges
                                    If ProductEditonLimitControl.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoPartialTransfer) Then
                                        ProductEditonLimitControl.ShowEditionLockMsg(Me.LookAndFeel)
                                        Exit Sub
                                    Else
                                        Dim msg As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_STOCK_TRANSFER_PARTIAL_TRANSFER, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                                        If msg = DialogResult.Yes Then
                                            ' Yes appends a space and the next sequence number for
                                            ' this serial to NEW_SN. For example, NEW_SN "X" and a
                                            ' next sequence of 3 become "X 3".
                                            gvTransaction.GetDataRow(e.RowHandle).Item("NEW_SN") = _
                                                gvTransaction.GetDataRow(e.RowHandle).Item("NEW_SN").ToString & " " & _
                                                    GetSequenceToAddForSerial(dbSetting, gvTransaction.GetDataRow(e.RowHandle).Item("SERIAL_NO").ToString).ToString
                                            gvTransaction.RefreshRow(e.RowHandle)
                                        ElseIf msg = DialogResult.No Then
                                            ' No puts the stock row's serial back into the
                                            ' transaction row.
                                            gvTransaction.GetDataRow(e.RowHandle).Item("SERIAL_NO") = gvStockStorage.GetRowCellValue(e.RowHandle, "SERIAL_NO").ToString
                                            gvTransaction.RefreshRow(e.RowHandle)
                                        End If
                                    End If

                                    ' --
                                End If
                            End If
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Finds the highest SQ_NO already used for the serial, both in the database at the company
    ''' location and in the unsaved grid rows, and returns one more. When nothing matches on either
    ''' side, the result is 0 + 1 = 1.
    ''' </summary>
    Protected Function GetSequenceToAddForSerial(ByRef dbset As DBSetting, ByVal serial_no As String) As Integer
        Dim sqlCmd As New SqlCommand
        Dim result As Object = Nothing
        Dim value As Integer = 0

        ' The connection is opened just for this query and closed right after the scalar is read.
        dbset.OpenDB()
        sqlCmd.Connection = dbset.DBConnection
        ' Parameters carry the serial and location, so no quoting is needed here. The LIKE limits
        ' the match to rows whose NEW_SN ends with the serial.
        sqlCmd.CommandText = "Select max(SQ_NO) from STK_STOCK_CARD_TXN where SERIAL_NO=@SerialNo and LOCATION_CODE=@LocationCode and NEW_SN LIKE '%' + @SerialNo"
        sqlCmd.Parameters.AddWithValue("@SerialNo", If(serial_no, String.Empty))
        sqlCmd.Parameters.AddWithValue("@LocationCode", CStr(CompanyLocationID))

        result = sqlCmd.ExecuteScalar
        ' MAX over no rows returns DBNull, so value stays 0 in that case.
        If Not Convert.IsDBNull(result) Then
            value = result
        End If
        dbset.CloseDB()
        result = Nothing

        If Not m_dsTrans Is Nothing AndAlso m_dsTrans.Tables.Count > 0 AndAlso m_dsTrans.Tables(0).Rows.Count > 0 Then
            ' DataTable.Compute can't take parameters, so the serial is put into the filter text
            ' with its quotes doubled. The second LIKE narrows the match to NEW_SN values that end
            ' with the serial.
            result = m_dsTrans.Tables(0).Compute("max(SQ_NO)", "NEW_SN LIKE '%" & CheckDbNull(serial_no) & "%' and NEW_SN LIKE '%" & CheckDbNull(serial_no) & "'")
            If Not Convert.IsDBNull(result) Then
                ' The larger of the database maximum and the in-memory maximum is kept. For
                ' example, a stored max of 2 and an in-grid max of 1 gives 2, and the function
                ' returns 3.
                value = Math.Max(value, CInt(result))
            End If
        End If

        Return value + 1
    End Function

    Private Sub chkNewSerial_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles repoChkNewSerial.CheckedChanged
        ' Posting on each check change commits the value at once. That raises gvTransaction's
        ' CellValueChanged without waiting for the cell to lose focus.
        gvTransaction.PostEditor()
    End Sub
#End Region

#Region "Members the checks use"
    ''' <summary>Kinds of stock transaction the screen checks (m_txnType is "STOCK " and one of these).</summary>
    Private Const COR_ONLY As String = "CORRECTION"
    Private Const FUR_GDT_ADJ_ONLY As String = "FURTHER ADJUSTMENT"
    Private Const COR_GDT_ADJ As String = "CORRECTION ADJUSTMENT"
    Private Const B2B As String = "B2B"
    Private Const DECREASE_SELLABLE As String = "DECREASE SELLABLE"

    ''' <summary>The company's location the serial numbers are looked up at.</summary>
    Private ReadOnly Property CompanyLocationID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The session's edition limits.</summary>
    Private ReadOnly Property ProductEditonLimitControl As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>Text for a quoted filter value: each ' doubled.</summary>
    Private Shared Function CheckDbNull(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>Shows the grid's print preview.</summary>
    Private Sub PrintGridControl(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strTitle As String, ByVal strSubTitle As String, ByVal bLandscape As Boolean, ByVal bPrintDirect As Boolean)
        ' The title is passed on, and the subtitle and the two flags are always sent as empty and
        ' False, whatever arguments come in.
        modGeneral.ShowGridPrintPreview(grid, strTitle, String.Empty, False, False)
    End Sub
#End Region

End Class
