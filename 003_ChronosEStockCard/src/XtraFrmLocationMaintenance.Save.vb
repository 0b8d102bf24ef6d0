' Saves the location maintenance screen's pending edits to the database through one button
' handler, after a pre-save check. cmdSave_Click first runs CheckDuplicateLctCode, which rejects
' modified rows whose serial-number limit the clsLocation check flags. In SCM-plus mode it then
' caps the projected location count. Next it stores each location-map tab's canvas as a drawing
' and registers the map, or removes stored drawings when there are no tabs. Finally it turns the
' row states of the TABLE1 location table and the TABLE fixed-item table into clsLocation batches
' and submits them with InsertLocation, accepting the dataset's changes only on the success code.
Option Explicit On
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports Chronos.EStockCard.clsCommonValidating
Imports Chronos.CPM
Imports Chronos.CPM.Controls
Imports System.IO

Partial Public Class XtraFrmLocationMaintenance
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The location list the save checks and writes is the one the grid edits (dsLocation).</summary>
    Private ReadOnly Property datsLocation As DataSet
        Get
            Return dsLocation
        End Get
    End Property


    ''' <summary>
    ''' Unsaved-edit flag for the form. The save clears it when the map insert reports nothing left
    ''' to send, and when InsertLocation returns the success code.
    ''' </summary>
    Private IsDataChanged As Boolean

    ''' <summary>
    ''' Checks whether a new limit of amount of serial no. is under the current store serial no.
    ''' The purpose is to validate before saving.
    ''' </summary>
    Private Function CheckDuplicateLctCode() As Integer
        ' Returns -1 when at least one modified row fails the serial-limit check, otherwise the
        ' Integer default 0, and cmdSave_Click aborts on any negative result. Only modified rows
        ' are examined, so added rows are not checked here.
        Dim datChanges As DataSet = New DataSet
        Dim i As Integer
        Dim dtr As DataRow

        If datsLocation.HasChanges = True Then
            ' GetChanges returns Nothing when no row is in the Modified state, hence the test
            ' below. Tables(0) of that copy is the dataset's first table.
            datChanges = datsLocation.GetChanges(DataRowState.Modified)
            If Not IsNothing(datChanges) Then
                Dim locItem As New clsLocation

                For Each dtr In datChanges.Tables(0).Rows

                    ' Rows from a Modified-only change set are never Deleted, so this test passes
                    ' for every row it sees.
                    If dtr.RowState <> DataRowState.Deleted Then

                        ' The loop does not stop at the first failure. Each failing row shows its
                        ' own message and moves grid focus, so the last failing row ends up
                        ' focused.
                        If (locItem.IsNewLimitOverCurrentStoreSerialNo(clsActivationManager._Connection.DBConnection, dtr.Item("intLocationID").ToString, Common.GetInteger(dtr.Item("pSerialNoLimitdr")), True) = True) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SerialLimit_Need_Check, My.Resources.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)


                            'Grid Focus
                            i = GridViewLocation.LocateByValue(0, GridViewLocation.Columns("strLctCode"), dtr.Item("strLctCode").ToString)
                            ' LocateByValue gives an invalid handle when no grid row carries that
                            ' code, and then the focus is left unchanged.
                            If GridViewLocation.IsValidRowHandle(i) Then
                                GridViewLocation.FocusedRowHandle = i
                                ' Focus lands on the description cell of the offending row.
                                GridViewLocation.FocusedColumn = GridViewLocation.Columns("strLctDesc")
                                GridViewLocation.Focus()
                            End If

                            CheckDuplicateLctCode = -1
                        End If
                    End If
                Next
            End If
        End If

    End Function


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click


        ' Exits before the wait cursor is set, so no cursor reset is needed on this path.
        If CheckDuplicateLctCode() < 0 Then Exit Sub

        Cursor = Cursors.WaitCursor
        ' The location cap applies only in SCM-plus mode. The projected count is the stored
        ' location count plus pending added rows minus pending deleted rows of table "Table".
        If clsActivationManager.gblnSCMPlusMode Then
            Dim lIntSumCnt As Integer
            Dim lIntAdd As Integer
            Dim lIntDel As Integer
            ' GetChanges yields Nothing rather than an empty table when no rows match, so each
            ' count falls back to 0 in both the Nothing and the empty case.
            If datsLocation.Tables("Table").GetChanges(DataRowState.Added) IsNot Nothing Then
                If datsLocation.Tables("Table").GetChanges(DataRowState.Added).Rows.Count > 0 Then
                    lIntAdd = datsLocation.Tables("Table").GetChanges(DataRowState.Added).Rows.Count
                Else
                    lIntAdd = 0
                End If
            Else
                lIntAdd = 0

            End If

            If datsLocation.Tables("Table").GetChanges(DataRowState.Deleted) IsNot Nothing Then
                If datsLocation.Tables("Table").GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
                    lIntDel = datsLocation.Tables("Table").GetChanges(DataRowState.Deleted).Rows.Count
                Else
                    lIntDel = 0
                End If
            Else
                lIntDel = 0
            End If

            ' Example: 100 stored locations, 3 added rows and 1 deleted row give 102, which
            ' exceeds 101 and blocks the save; a total of 101 or fewer passes.
            lIntSumCnt = Common.GetLocationCount("") + lIntAdd - lIntDel

            If lIntSumCnt > 101 Then

                ' Shows the limit message modally in the question form and disposes it, then
                ' restores the cursor and abandons the save with nothing written.
                Dim msgFrm As New Chronos.EStockCard.XtraFrmQuestion
                With msgFrm
                    .WindowState = FormWindowState.Normal
                    .StartPosition = FormStartPosition.CenterScreen
                    .lblRemark.Text = STR_SELECT_PROP_MSG_SEP & My.Resources.Resources.Msg_SET_LOCATION_PROP_EXCEED_LIMIT1 & STR_NEXT_LINE &
                            My.Resources.Resources.Msg_SET_LOCATION_PROP_EXCEED_LIMIT2 & STR_NEXT_LINE &
                            My.Resources.Resources.Msg_COM_EXCEED_LIMIT3
                    .ShowDialog()
                    .Dispose()

                End With
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If


        ' When map tabs exist, every canvas is serialised and inserted as a new drawing on each
        ' save, and the collection of drawing IDs is rebuilt from scratch.
        If Me.LocationMap.XtraTabCtrlLocation.TabPages.Count > 0 Then
            Dim locationHeaderCls As New clsLocation(clsActivationManager._Connection)

            Dim locationMapData As New clsLocation.LocationMapTable
            Me.LocationMap.DrawingIDCollection.Clear()
            Dim i As Integer = 1

            ' Only the first PCanvas on each tab is stored, because the Exit For after
            ' AddLocationMap ends the control scan. A drawing ID of 0 also ends the scan, so that
            ' tab gets no map entry. i advances for every tab, so intSeq follows tab position and
            ' can skip numbers when a tab has no stored canvas.
            For Each tabPage As XtraTabPage In LocationMap.XtraTabCtrlLocation.TabPages
                For Each c As Control In tabPage.Controls
                    If TypeOf c Is PCanvas Then
                        Dim m As MemoryStream = CType(c, PCanvas).Serialize()
                        Dim lngDrawingID As Long = clsActivationManager.InsertDrawing(m)
                        If lngDrawingID = 0 Then Exit For
                        Me.LocationMap.DrawingIDCollection.Add(lngDrawingID)
                        locationMapData = New clsLocation.LocationMapTable
                        locationMapData.intCompanyID = clsActivationManager.IntCompanyID
                        locationMapData.lngdrawingId = lngDrawingID
                        locationMapData.intSeq = i
                        locationMapData.StrDrawName = tabPage.Text.Trim
                        locationHeaderCls.AddLocationMap(locationMapData)
                        Exit For
                    End If
                Next
                i = i + 1
            Next
            ' InsertLocationMap reports its outcome as a string code. ZERO aborts the save with an
            ' error. ONE with no pending changes in TABLE1 or TABLE finishes here with the success
            ' message. Any other code, or ONE with pending changes, continues to the location save
            ' below.
            Dim lMapId As String = locationHeaderCls.InsertLocationMap()
            If lMapId = LOCATION_MAP_ID_ZERO Then
                Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If lMapId = LOCATION_MAP_ID_ONE Then
                If datsLocation.Tables(TABLE1).GetChanges Is Nothing AndAlso datsLocation.Tables(TABLE).GetChanges Is Nothing Then
                    Cursor = Cursors.Default
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOCATION_UPDATE_LOC, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    IsDataChanged = False
                    GridViewLocation.ClearColumnErrors()
                    Exit Sub
                End If
            End If
        Else
            ' Without tabs, each previously recorded drawing is deleted. hasNew becomes True if
            ' any delete removes no rows, and only then is the whole Kio_RackLocationMap table
            ' cleared and the ID collection emptied.
            Dim hasNew As Boolean = False
            For Each drawingId As Long In Me.LocationMap.DrawingIDCollection
                Dim intCount As Integer = clsActivationManager.DeleteDrawing(drawingId)
                If intCount = 0 Then
                    hasNew = True
                End If
            Next
            If hasNew Then
                Dim sqlCmd As New SqlClient.SqlCommand
                ' The connection is opened around this single statement and closed right after it,
                ' since ExecuteNonQuery needs an open connection.
                clsActivationManager._Connection.OpenDB()
                sqlCmd.Connection = clsActivationManager._Connection.DBConnection
                sqlCmd.CommandText = "DELETE FROM Kio_RackLocationMap"
                sqlCmd.ExecuteNonQuery()
                clsActivationManager._Connection.CloseDB()
                sqlCmd.Dispose()
                Me.LocationMap.DrawingIDCollection.Clear()
            End If
        End If

        ' oLocation gathers location and fixed-item entries across the following blocks, and they
        ' are submitted together by one InsertLocation call.
        Dim oLocation As New clsLocation(clsActivationManager._Connection)

        ' Deleted rows expose only their Original version, and reading the current version would
        ' throw, so the old code is taken from DataRowVersion.Original.
        If datsLocation.Tables(TABLE1).GetChanges(DataRowState.Deleted) IsNot Nothing AndAlso datsLocation.Tables(TABLE1).GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
            Dim dtr As DataRow
            For Each dtr In datsLocation.Tables(TABLE1).GetChanges(DataRowState.Deleted).Rows
                Dim locItem As New clsLocation.LocationTable
                locItem.strOldLctCode = dtr.Item("strLctCode", DataRowVersion.Original).ToString
                locItem.strType = DataSetOperation.Delete
                oLocation.AddLocation(locItem)
            Next
        End If
        'update location
        If datsLocation.Tables(TABLE1).GetChanges(DataRowState.Modified) IsNot Nothing AndAlso datsLocation.Tables(TABLE1).GetChanges(DataRowState.Modified).Rows.Count > 0 Then
            Dim dtr As DataRow

            ' Modified rows carry both the new code and the Original-version code, so the batch
            ' can identify the existing record even when the code itself was edited.
            For Each dtr In datsLocation.Tables(TABLE1).GetChanges(DataRowState.Modified).Rows
                Dim locItem As New clsLocation.LocationTable
                If Not Convert.IsDBNull(dtr.Item("intLocationID")) Then
                    locItem.intLocationID = Convert.ToInt32(dtr.Item("intLocationID").ToString)
                End If
                locItem.strLctCode = dtr.Item("strLctCode").ToString

                locItem.strOldLctCode = dtr.Item("strLctCode", DataRowVersion.Original).ToString
                locItem.strType = DataSetOperation.Modified
                locItem.strLctDesc = dtr.Item("strLctDesc").ToString
                locItem.strRackName = dtr.Item("strRackName").ToString
                locItem.strArea = dtr.Item("strArea").ToString
                locItem.strLctType = dtr.Item("strLctType").ToString.Trim
                locItem.intlctItemLimit = dtr.Item("intlctItemLimit").ToString.Trim
                locItem.SerialNoLimit = Common.GetInteger(dtr.Item("pSerialNoLimitdr"))
                locItem.strRackLevelName = dtr.Item("strRackLevelName").ToString
                locItem.strRackPosName = dtr.Item("strRackPosName").ToString
                locItem.intPostLevel = CInt(dtr.Item("intPostLevel"))
                locItem.intPostCol = CInt(dtr.Item("intPostCol"))

                ' Example: an original "A01" edited to "A02" sets bLocationCodeChanged to True,
                ' while an unchanged code sets it to False.
                If (locItem.strLctCode <> locItem.strOldLctCode) Then
                    locItem.bLocationCodeChanged = True
                Else
                    locItem.bLocationCodeChanged = False
                End If

                ' The colour is copied only when the cell is non-null and numeric; otherwise
                ' LocColor keeps the structure's default.
                If Not IsDBNull(dtr.Item("intColor")) Then
                    If IsNumeric(dtr.Item("intColor")) Then
                        locItem.LocColor = CInt(dtr.Item("intColor"))
                    End If
                End If
                oLocation.AddLocation(locItem)
            Next
        End If
        'insert location
        If datsLocation.Tables(TABLE1).GetChanges(DataRowState.Added) IsNot Nothing AndAlso datsLocation.Tables(TABLE1).GetChanges(DataRowState.Added).Rows.Count > 0 Then
            Dim dtr As DataRow
            ' New rows have no original code. They are queued with intStatus 10, whereas
            ' fixed-item rows added below use 1.
            For Each dtr In datsLocation.Tables(TABLE1).GetChanges(DataRowState.Added).Rows
                Dim locItem As New clsLocation.LocationTable
                locItem.strLctCode = dtr.Item("strLctCode").ToString
                locItem.strType = DataSetOperation.Added
                locItem.strLctDesc = dtr.Item("strLctDesc").ToString
                locItem.strRackName = dtr.Item("strRackName").ToString
                locItem.strArea = dtr.Item("strArea").ToString
                locItem.strLctType = dtr.Item("strLctType").ToString.Trim
                locItem.intlctItemLimit = dtr.Item("intlctItemLimit").ToString.Trim
                locItem.SerialNoLimit = Common.GetInteger(dtr.Item("pSerialNoLimitdr"))
                locItem.intStatus = 10
                locItem.strRackLevelName = dtr.Item("strRackLevelName").ToString
                locItem.strRackPosName = dtr.Item("strRackPosName").ToString
                locItem.intPostLevel = CInt(dtr.Item("intPostLevel"))
                locItem.intPostCol = CInt(dtr.Item("intPostCol"))
                If Not IsDBNull(dtr.Item("intColor")) Then
                    If IsNumeric(dtr.Item("intColor")) Then
                        locItem.LocColor = CInt(dtr.Item("intColor"))
                    End If
                End If
                oLocation.AddLocation(locItem)
            Next
        End If

        'locationfixed
        If datsLocation.Tables(TABLE) IsNot Nothing AndAlso datsLocation.Tables(TABLE).Rows.Count > 0 Then
            'deleted
            If datsLocation.Tables(TABLE).GetChanges(DataRowState.Deleted) IsNot Nothing AndAlso datsLocation.Tables(TABLE).GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
                ' The outer Rows.Count includes rows marked Deleted until AcceptChanges. So
                ' deleting every fixed-item row still reaches this branch rather than the
                ' empty-table branch.
                Dim dtr As DataRow
                For Each dtr In datsLocation.Tables(TABLE).GetChanges(DataRowState.Deleted).Rows
                    Dim locFixed As New clsLocation.LocationFixedTable
                    ' Fixed-item deletions are keyed on both the location code and the item code
                    ' from the Original version, stamped with the active company ID.
                    locFixed.strLocationCode = dtr.Item("strLocationCode", DataRowVersion.Original).ToString
                    locFixed.strItemCode = dtr.Item("strItemCode", DataRowVersion.Original).ToString
                    locFixed.intCompanyID = clsActivationManager.IntCompanyID
                    locFixed.strType = DataSetOperation.Delete
                    oLocation.addlocationfixed(locFixed)
                Next
            End If

            'added
            If datsLocation.Tables(TABLE).GetChanges(DataRowState.Added) IsNot Nothing AndAlso datsLocation.Tables(TABLE).GetChanges(DataRowState.Added).Rows.Count > 0 Then
                Dim dtr As DataRow
                ' Added fixed-item rows are queued with intStatus 1 and the active company ID.
                For Each dtr In datsLocation.Tables(TABLE).GetChanges(DataRowState.Added).Rows
                    Dim locFixed As New clsLocation.LocationFixedTable
                    locFixed.strLocationCode = dtr.Item("strLocationCode").ToString
                    locFixed.strItemCode = dtr.Item("strItemCode").ToString
                    locFixed.strType = DataSetOperation.Added
                    locFixed.intStatus = 1
                    locFixed.intCompanyID = clsActivationManager.IntCompanyID
                    oLocation.addlocationfixed(locFixed)
                Next
            End If
        Else
            'no record in tblLocationFixed
            Dim locFixed As New clsLocation.LocationFixedTable
            ' When TABLE is absent or has no rows, a single entry holding only the company ID and
            ' an empty location code is queued. This keeps AddLocationFixedArray non-empty, so
            ' InsertLocation is still called below.
            locFixed.intCompanyID = clsActivationManager.IntCompanyID
            locFixed.strLocationCode = String.Empty
            oLocation.addlocationfixed(locFixed)
        End If

        Dim lStrVal As String

        ' InsertLocation returns a status string. ZERO, ONE, TWO and THREE all show the same
        ' failure message and differ only in the one to four dots appended to the title, which
        ' tells which code came back. None of them accepts the changes, so the edits stay pending
        ' for another attempt.
        If (oLocation.AddLocationArray.Count > 0) Or (oLocation.AddLocationFixedArray.Count > 0) Then
            lStrVal = oLocation.InsertLocation


            If lStrVal = LOCATION_INSERT_ID_ZERO Then
                Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR & ".", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            ElseIf lStrVal = LOCATION_INSERT_ID_ONE Then
                Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR & "..", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf lStrVal = LOCATION_INSERT_ID_TWO Then
                Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR & "...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf lStrVal = LOCATION_INSERT_ID_THREE Then
                Cursor = Cursors.Default
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR & "....", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf lStrVal = LOCATION_INSERT_ID_ONE_Z Then
                Cursor = Cursors.Default
                ' ONE_Z is the success code. AcceptChanges on both tables clears the row states,
                ' so the same adds, edits and deletes are not resent by the next save.
                datsLocation.Tables(TABLE1).AcceptChanges()
                datsLocation.Tables(TABLE).AcceptChanges()
                IsDataChanged = False
                GridViewLocation.ClearColumnErrors()
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOCATION_UPDATE_LOC, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        End If

        ' Reached when nothing was queued or when InsertLocation returns a code not tested above.
        ' The cursor is reset, but changes are not accepted and no message appears.
        Cursor = Cursors.Default

    End Sub

End Class
