' Keeps a serial-number scan box for the retrieve (OUT) screen: each Enter in txtSerialNo looks
' the serial up as stock not yet issued, adds what it finds to a stock result set shown in the
' host screen's grid, and records the serial in a local Scan table. Scanning a serial already in
' Scan offers to remove it from both tables instead. The two DataSets are shared state, and the
' OUT screen binds the stock set on the first successful scan. Callers must run InitControl after
' construction or Reset, because Reset leaves a DataSet with no tables; until then scans are
' neither checked for duplicates nor recorded.
Option Strict On
Imports DevExpress.XtraEditors
Partial Public Class CMultipleScan
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the Scan table, with one row per scanned serial and its item code and quantity, keyed
    ''' by serial once InitControl has run.
    ''' </summary>
    Private MultipleScanITEMDs As DataSet
    ''' <summary>
    ''' Found stock rows for the OUT screen's grid; Nothing before the first successful lookup and
    ''' after Reset.
    ''' </summary>
    Private m_OUTStockToRetrieve As DataSet
    ''' <summary>
    ''' True once the stock set has been bound into the OUT screen grid, so later scans only add
    ''' rows to that bound set; Reset clears it.
    ''' </summary>
    Public m_alreadyInit As Boolean = False
    Public Sub New()

        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Returns the live Scan DataSet, so callers see each serial as it is added or removed.
    ''' </summary>
    Public ReadOnly Property MultipleScanDataSet() As DataSet
        Get
            Return MultipleScanITEMDs
        End Get
    End Property
    ''' <summary>
    ''' A lookup clones a new set only when this is Nothing or lacks StockTable, so a set handed in
    ''' here is extended rather than replaced.
    ''' </summary>
    Public Property OUTStockResult() As DataSet
        Get
            Return m_OUTStockToRetrieve
        End Get
        Set(ByVal value As DataSet)
            m_OUTStockToRetrieve = value
        End Set
    End Property
    ''' <summary>
    ''' Drops every scan and found row and the bound flag. It leaves Scan without tables, so
    ''' InitControl has to follow before the next scan.
    ''' </summary>
    Public Sub Reset()
        MultipleScanITEMDs = New DataSet
        Me.txtSerialNo.Text = String.Empty
        Me.m_OUTStockToRetrieve = Nothing
        Me.m_alreadyInit = False
        ' Hands the OUT screen back to normal search, undoing what the first successful scan
        ' switched off.
        frmMain.frmOUTScreen.m_SerialScanMode = False
        frmMain.frmOUTScreen.cmdSearch.Enabled = True

    End Sub
    ''' <summary>
    ''' Skins and localizes the control, then builds the Scan table if it is missing (SerialNo,
    ''' ItemCode and a Double Qty defaulting to 0), empties it and keys it on SerialNo. Existing
    ''' columns are left as they are, so repeated calls only clear the rows.
    ''' </summary>
    Public Sub InitControl()
        Common.ApplyDefaultSkin(Me)

        Dim Lang As New clsChronosLocalization(Me, False)
        Lang.Localize()

        If Me.MultipleScanITEMDs Is Nothing Then Me.MultipleScanITEMDs = New DataSet
        If MultipleScanITEMDs.Tables.Count = 0 Then
            MultipleScanITEMDs.Tables.Add("Scan")
        End If
        If MultipleScanITEMDs.Tables(TBL_SCAN).Columns.Count = 0 Then
            MultipleScanITEMDs.Tables(TBL_SCAN).Columns.Add(FLD_SERIAL_NO)
            MultipleScanITEMDs.Tables(TBL_SCAN).Columns.Add(FLD_ITEM_CODE)
            MultipleScanITEMDs.Tables(TBL_SCAN).Columns.Add(FLD_QTY)
            MultipleScanITEMDs.Tables(TBL_SCAN).Columns(FLD_QTY).DataType = GetType(Double)
            'Setting Default value of qty column
            MultipleScanITEMDs.Tables(TBL_SCAN).Columns(FLD_QTY).DefaultValue = 0


        End If

        ' Rows are cleared before the key is set again, so rows left from an earlier session
        ' cannot collide with the new key.
        MultipleScanITEMDs.Tables(TBL_SCAN).Clear()

        'Don't set AutoIncrement on Table Scan
        MultipleScanITEMDs.Tables(TBL_SCAN).PrimaryKey = Nothing
        ' Keying on SerialNo makes LoadDataRow in AddScanSerial update the row of a serial already
        ' present instead of adding a second row.
        Dim dtColumns(1) As DataColumn
        dtColumns(0) = MultipleScanITEMDs.Tables(TBL_SCAN).Columns(FLD_SERIAL_NO)
        MultipleScanITEMDs.Tables(TBL_SCAN).PrimaryKey = dtColumns
    End Sub
    ''' <summary>
    ''' Records one serial in Scan and returns True. It returns False for a Nothing or blank serial,
    ''' or when Scan does not exist, as after Reset and before InitControl.
    ''' </summary>
    Public Function AddScanSerial(ByVal SerialNo As String, ByVal itemCode As String, ByVal qty As Double) As Boolean
        Dim result As Boolean = False
        If SerialNo Is Nothing OrElse SerialNo.Trim = String.Empty Then
            Return False
        End If
        If Not Me.MultipleScanITEMDs Is Nothing AndAlso MultipleScanITEMDs.Tables.Contains(TBL_SCAN) Then
            If MultipleScanITEMDs.Tables(TBL_SCAN).Columns.Count = 0 Then
                ' InitControl builds the columns and key here, and also clears the table's rows.
                InitControl()
            End If
            Dim NewRow As DataRow = MultipleScanITEMDs.Tables(TBL_SCAN).NewRow
            NewRow.Item(FLD_SERIAL_NO) = SerialNo
            NewRow.Item(FLD_ITEM_CODE) = itemCode
            NewRow.Item(FLD_QTY) = qty
            ' With the serial key, a new serial adds a row and a known serial is overwritten; for
            ' example, X1 with qty 1 and then X1 with qty 2 leaves one row, X1 with 2.
            MultipleScanITEMDs.Tables.Item(TBL_SCAN).LoadDataRow(NewRow.ItemArray, False)
            ' Commits at once, so every Scan row is left Unchanged.
            MultipleScanITEMDs.Tables(TBL_SCAN).AcceptChanges()
            result = True
        End If
        Return result
    End Function
    ''' <summary>
    ''' Loads one found stock row, committed, into the first table of the given set, then records
    ''' its serial, item code and quantity in Scan. A Nothing argument, or a set without tables,
    ''' does nothing. ItemArray copies values by position, so the row's columns must line up with
    ''' the target table's, and Qty must convert to Double.
    ''' </summary>
    Public Sub AddScanToRetrieveGrid(ByVal StocKToAdd As DataRow, ByRef dsStockToRetrieve As DataSet)
        If StocKToAdd Is Nothing Then Return
        If dsStockToRetrieve Is Nothing Then Return
        If dsStockToRetrieve.Tables.Count = 0 Then Return
        dsStockToRetrieve.Tables(0).LoadDataRow(StocKToAdd.ItemArray, True)
        AddScanSerial(StocKToAdd(FLD_SERIAL_NO).ToString, StocKToAdd(FLD_ITEM_CODE).ToString, CDbl(StocKToAdd(FLD_QTY)))
    End Sub

    ''' <summary>
    ''' Acts only on Enter. A blank box shows an error. Otherwise, and only when the box sits on the
    ''' retrieve screen, the serial is either offered for removal as a duplicate or looked up and
    ''' added.
    ''' </summary>
    Private Sub txtSerialNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNo.KeyPress

        If e.KeyChar = Chr(13) Then

            If Me.txtSerialNo.Text.Trim = String.Empty Then

                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_OUT_INSERT_FAIL_NO_SERIAL, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtSerialNo.Focus()

            ElseIf gsFormCaption = FORM_CAPTION_OUT Then
                Me.Cursor = Cursors.WaitCursor

                Dim Founds() As DataRow
                If MultipleScanITEMDs IsNot Nothing AndAlso MultipleScanITEMDs.Tables.Contains(TBL_SCAN) Then
                    ' Duplicate check against the local Scan table. ChangeQuoteChar doubles
                    ' quotes, so the serial AB'1 gives the filter SerialNo='AB''1'.
                    Founds = Me.MultipleScanITEMDs.Tables(TBL_SCAN).Select(FLD_SERIAL_NO & "='" & ChangeQuoteChar(Me.txtSerialNo.Text.Trim) & "'")
                    If Founds.Length > 0 Then


                        'When the user scans a duplicate Serial No,
                        'the system asks the user whether to remove the duplicate Serial No from the list

                        Dim answer As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_OUT_DUP_SERIAL_PICK, My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                        ' Yes removes the serial. No, the default button, falls through to a
                        ' normal lookup, where the serial key makes Scan overwrite its row rather
                        ' than repeat it.
                        If answer = DialogResult.Yes Then

                            ' Exit For limits removal to the first live match in each table; with
                            ' the serial key, Scan has at most one match.
                            For Each r As DataRow In Founds
                                If r.RowState <> DataRowState.Deleted Then

                                    'Remove serial in datatable OutStockResult by serial
                                    If Not Me.m_OUTStockToRetrieve Is Nothing AndAlso Me.m_OUTStockToRetrieve.Tables.Contains(TBL_STOCK) Then
                                        Dim matches() As DataRow

                                        ' Only one stock row for the serial is deleted, even if a
                                        ' lookup added several.
                                        matches = Me.m_OUTStockToRetrieve.Tables(TBL_STOCK).Select(FLD_SERIAL_NO & "='" & ChangeQuoteChar(Me.txtSerialNo.Text.Trim) & "'")
                                        If (matches.Length > 0) Then
                                            For Each r1 As DataRow In matches
                                                If r1.RowState <> DataRowState.Deleted Then
                                                    r1.Delete()
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        ' Committing the delete takes the row out of the table,
                                        ' and so out of any grid bound to it.
                                        Me.m_OUTStockToRetrieve.Tables(TBL_STOCK).AcceptChanges()

                                    End If
                                    'End Remove serial in table OutStockResult by serial
                                    r.Delete()
                                    Exit For


                                End If
                            Next

                            Me.MultipleScanITEMDs.Tables(TBL_SCAN).AcceptChanges()

                            Me.txtSerialNo.Text = String.Empty
                            Me.txtSerialNo.Focus()
                            Me.Cursor = Cursors.Default
                            ' Leaves here so the removed serial is not looked up again.
                            Exit Sub
                        End If

                    End If

                End If
                Dim ods As DataSet = Nothing, ors As New SearchOUTResult

                Dim osp As New SearchOUTParams
                osp.DefaultRetrieveQty = True
                osp.m_CompanyID = CurrentCpnID
                osp.GetAllStockInfo = ReturnStockResultList.Simple
                ' Quotes are doubled because the serial goes into an SQL filter string.
                Dim TmpSerial As String = Me.txtSerialNo.Text.Trim.Replace("'", "''")
                ' Matches stock with this serial whose StockID appears in none of seven subqueries
                ' over the OUT document views, so stock already issued on any of those documents
                ' is not offered again. Each subquery drops NULL ids, because one NULL in a NOT IN
                ' list makes the test unknown for every row and would hide all stock.
                osp.m_StrStockFilter = FLD_SERIAL_NO & "='" & TmpSerial & "'" & _
                      " AND ( " & FLD_STOCK_ID & " NOT IN " & _
                      " (SELECT DISTINCT " & FLD_STOCK_ID & _
                      " FROM " & VIEW_OUT_DOC2 & _
                                     " WHERE " & FLD_SERIAL_NO & "='" & TmpSerial & "' AND " & FLD_STOCK_ID & " IS NOT NULL ))" & _
             " AND ( " & FLD_STOCK_ID & " NOT IN " & _
             " (SELECT DISTINCT " & FLD_STOCK_ID_GI & _
             " FROM " & VIEW_OUT_DOC_ALL_EXCEPT_GI & _
                         " WHERE " & FLD_SERIAL_NO & "='" & TmpSerial & "' AND " & FLD_STOCK_ID_GI & " IS NOT NULL ))" & _
             " AND ( " & FLD_STOCK_ID & " NOT IN " & _
             " (SELECT DISTINCT " & FLD_STOCK_ID & _
             " FROM " & VIEW_OUT_DOC_GI & _
             " WHERE " & FLD_SERIAL_NO & "='" & TmpSerial & "' AND " & FLD_STOCK_ID & " IS NOT NULL ))" & _
                     " AND ( " & FLD_STOCK_ID & " NOT IN " & _
             " (Select DISTINCT " & FLD_STOCK_ID & _
             " FROM " & VIEW_OUT_DOC_HH & " where " & FLD_SERIAL_NO & "='" & TmpSerial & "' AND " & FLD_STOCK_ID & " IS NOT NULL ))" & _
                     " AND ( " & FLD_STOCK_ID & " NOT IN " & _
             " (Select DISTINCT " & FLD_STOCK_ID_HH & _
             " FROM " & VIEW_OUT_DOC_HH & " where " & FLD_SERIAL_NO & "='" & TmpSerial & "' AND " & FLD_STOCK_ID_HH & " IS NOT NULL ))" & _
        " AND ( " & FLD_STOCK_ID & " NOT IN " & _
             " (Select DISTINCT " & FLD_STOCK_ID & _
             " FROM " & VIEW_OUT_DOC_CN & " where " & FLD_SERIAL_NO & "='" & TmpSerial & "' AND " & FLD_STOCK_ID & " IS NOT NULL ))" & _
        " AND ( " & FLD_STOCK_ID & " NOT IN " & _
             " (Select DISTINCT " & FLD_STOCK_ID_CN & _
             " FROM " & VIEW_OUT_DOC_CN & " where " & FLD_SERIAL_NO & "='" & TmpSerial & "' AND " & FLD_STOCK_ID_CN & " IS NOT NULL ))"
                ors = clsOUT.SearchStockCommon(osp, m_LicenseInfo)
                ' Status 0 continues. Statuses -1 to -3 show the returned message, and any other
                ' negative status ends the scan without a message.
                Select Case ors.m_ReturnStatusCode
                    Case 0
                    Case -1
                        XtraMessageBox.Show(Me.LookAndFeel, ors.m_ReturnStatusMsg, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case -2
                        XtraMessageBox.Show(Me.LookAndFeel, ors.m_ReturnStatusMsg, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case -3
                        XtraMessageBox.Show(Me.LookAndFeel, ors.m_ReturnStatusMsg, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)


                End Select
                ' The cursor is restored on every failing status before the sub exits.
                If ors.m_ReturnStatusCode < 0 Then Me.Cursor = Cursors.Default : Exit Sub
                Dim srcr As DataRow = Nothing
                ' An empty result changes nothing but the cursor and leaves the serial in the box.
                If ors.m_ReturnDataSet IsNot Nothing AndAlso ors.m_ReturnDataSet.Tables.Count > 0 AndAlso ors.m_ReturnDataSet.Tables(0).Rows.Count > 0 Then

                    ' Clone copies only the structure, so the first hit creates an empty set of
                    ' the right shape that later hits keep adding to.
                    If Me.m_OUTStockToRetrieve Is Nothing OrElse Not Me.m_OUTStockToRetrieve.Tables.Contains(TBL_STOCK) Then
                        Me.m_OUTStockToRetrieve = ors.m_ReturnDataSet.Clone
                    End If

                    ' Each live returned row goes into both the stock set and Scan. srcr ends as
                    ' the last of them, and that row's picture is shown.
                    For Each r As DataRow In ors.m_ReturnDataSet.Tables(0).Rows
                        If r.RowState <> DataRowState.Deleted Then
                            srcr = r
                            AddScanToRetrieveGrid(srcr, Me.m_OUTStockToRetrieve)
                        End If
                    Next

                    ' Only the first successful scan binds the set to the OUT screen grid and
                    ' switches that screen into serial scan mode with Search disabled. Later rows
                    ' reach the grid through the same bound set.
                    If Not Me.m_alreadyInit AndAlso frmMain.frmOUTScreen IsNot Nothing Then
                        frmMain.frmOUTScreen.BindDataSetIntoGridView(Me.m_OUTStockToRetrieve, False)
                        frmMain.frmOUTScreen.m_SerialScanMode = True
                        frmMain.frmOUTScreen.cmdSearch.Enabled = False
                        frmMain.frmOUTScreen.lblSearchInfo.Text = String.Empty
                        frmMain.frmOUTScreen.GridViewStockResult.Columns(FLD_SERIAL_NO).SummaryItem.DisplayFormat = ""

                        Me.m_alreadyInit = True
                    End If



                    If Not srcr Is Nothing AndAlso srcr.ItemArray.Length > 0 AndAlso Not frmMain.frmOUTScreen Is Nothing Then

                        ' FLD_STOCK_CODE is the ItemCode column, so the picture is found by item
                        ' code.
                        Dim fileName As String = srcr(FLD_STOCK_CODE).ToString
                        OperationCommon.LoadPictureIntoBox(frmMain.frmOUTScreen.PicItem, fileName, CurrentCpnID, m_LicenseInfo, RootElementHasSubDir)
                    End If

                    ' The box is cleared only after rows were found, ready for the next scan.
                    Me.txtSerialNo.Text = String.Empty
                    Me.txtSerialNo.Focus()
                End If

                Me.Cursor = Cursors.Default
            End If

        End If
    End Sub

#Region "Members the scan uses"
    ''' <summary>Table and fields of the scanned serials and of the stock found (SearchStockCommon's StockTable).</summary>
    Private Const TBL_SCAN As String = "Scan"
    Private Const TBL_STOCK As String = "StockTable"
    Private Const FLD_SERIAL_NO As String = "SerialNo"
    Private Const FLD_ITEM_CODE As String = "ItemCode"
    Private Const FLD_STOCK_CODE As String = "ItemCode"
    Private Const FLD_QTY As String = "Qty"
    ''' <summary>Stock id columns and views of the documents that already issued a serial.</summary>
    Private Const FLD_STOCK_ID As String = "StockID"
    Private Const FLD_STOCK_ID_GI As String = "StockID_GI"
    Private Const FLD_STOCK_ID_HH As String = "StockID_HH"
    Private Const FLD_STOCK_ID_CN As String = "StockID_CN"
    Private Const VIEW_OUT_DOC2 As String = "vwOutDoc2"
    Private Const VIEW_OUT_DOC_ALL_EXCEPT_GI As String = "vwOutDocAllExceptGI"
    Private Const VIEW_OUT_DOC_GI As String = "vwOutDocGI"
    Private Const VIEW_OUT_DOC_HH As String = "vwOutDocHH"
    Private Const VIEW_OUT_DOC_CN As String = "vwOutDocCN"
    ''' <summary>The OUT screen, the only one on which a scan looks the serial up.</summary>
    Private Const FORM_CAPTION_OUT As String = "XtraFrmRetrieve"
    ''' <summary>Picture kind of the item picture shown for a found serial.</summary>
    Private Const RootElementHasSubDir As String = "item"

    ''' <summary>Class name of the screen the scan box sits on (the designer leaves the form's Name blank).</summary>
    Private ReadOnly Property gsFormCaption As String
        Get
            ' Empty when the control is on no form. That fails the retrieve-screen check, so Enter
            ' then does nothing beyond the blank check.
            Dim frm As Form = Me.FindForm()
            Return If(frm Is Nothing, String.Empty, frm.GetType.Name)
        End Get
    End Property

    ''' <summary>The session's company and connection under the names the scan uses.</summary>
    Private ReadOnly Property CurrentCpnID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property m_LicenseInfo As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>Text for a quoted filter value: each ' doubled.</summary>
    Private Shared Function ChangeQuoteChar(ByVal value As String) As String
        Return FixQuote(value)
    End Function
#End Region

End Class
