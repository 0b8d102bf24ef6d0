' Holds the toolbar, tab and grid event handlers for a general viewer control that shows active,
' void and KIV lists on separate tabs. Printing, column customization and button permissions each
' depend on which tab is selected and on mModuleName. The void grid's mouse handlers store the
' clicked row in drGridList before editing is triggered, and a tab change clears that row. Closing
' or failing the re-login check routes through the main form's tab-close handler, and a failed
' check first deletes rows from tblMasterLock through unLockRecord.
Imports System.Data.SqlClient
Imports Chronos.EStockCard.GlobalVariable

Partial Public Class XtraUserCtrlGeneralViewer
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Decides which print and layout branches run and which button permissions apply. It is only
    ''' read in this file.
    ''' </summary>
    Dim mModuleName As String
    ''' <summary>
    ''' Row last clicked in the void grid, read after cmdEdit_Click is called. It is set to Nothing
    ''' on every tab change so a row from one list is not acted on from another.
    ''' </summary>
    Dim drGridList As DataRow

#Region "Event handles"

#Region "Menu button / toolbar button"
    ''' <summary>
    ''' Prints only the grid of the selected tab. If mModuleName matches none of the cases, or no
    ''' tab matches, nothing is printed.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
            Select Case mModuleName
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    ' Prefixes gv_CompanyName to the title argument for this module only.
                    Call PrintGridControl(GridCtrlData, gv_CompanyName & "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlData, "", "", False, False)
                Case Else
            End Select
        ElseIf XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then
            Select Case mModuleName
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, gv_CompanyName & "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case ""
                    Call PrintGridControl(GridCtrlVoidItem, "", "", False, False)
                Case Else
            End Select
        ElseIf XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageKIVList Then
            ' The KIV tab has a single print branch, so every other module prints nothing there.
            Select Case mModuleName
                Case ""
                    Call PrintGridControl(GridCtrlKIVItem, "", "", False, False)
                Case Else
            End Select
        End If
    End Sub
#End Region

#Region "XtraTabCtrlViewer event"
    ''' <summary>
    ''' The two booleans passed to ButtonPermissionManagement differ by tab: the active list gives
    ''' (True, False) for a matching module and (False, False) otherwise, the void list gives (True,
    ''' False) in both branches, and the KIV list gives (False, True).
    ''' </summary>
    Private Sub XtraTabCtrlViewer_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabCtrlViewer.SelectedPageChanged
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
            Select Case mModuleName
                Case ""
                    Call ButtonPermissionManagement(True, False)
                Case Else
                    Call ButtonPermissionManagement(False, False)
            End Select
            drGridList = Nothing
        ElseIf XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then
            Select Case mModuleName
                Case ""
                    Call ButtonPermissionManagement(True, False)
                Case Else
                    Call ButtonPermissionManagement(True, False)
            End Select
            drGridList = Nothing
        ElseIf XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageKIVList Then
            Call ButtonPermissionManagement(False, True)
            drGridList = Nothing
        End If
    End Sub
#End Region

#Region "Grid view - Data"
    ''' <summary>
    ''' Double-clicking a void row selects it and opens it for editing. Clicks on other tabs, or on
    ''' no data row, do nothing.
    ''' </summary>
    Private Sub GridViewVoidItemList_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GridCtrlVoidItem.MouseDoubleClick
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then
            ' Control.MousePosition is in screen coordinates, so it is converted to the grid
            ' control's client space before hit-testing.
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = GridViewVoidItemList.CalcHitInfo((TryCast(sender, Control)).PointToClient(Control.MousePosition))
            ' Negative row handles mark hits that are not data rows, such as group rows or empty
            ' space. GetDataRow needs a data row handle.
            If info.RowHandle >= 0 Then
                drGridList = GridViewVoidItemList.GetDataRow(info.RowHandle)
                ' Calls the edit handler directly, with Nothing for the event arguments, after
                ' drGridList is set so that it can use the chosen row.
                Call cmdEdit_Click(Me, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A single mouse press on a void row only records the row, so a later toolbar action can use
    ''' it without a double-click.
    ''' </summary>
    Private Sub GridViewVoidItemList_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GridCtrlVoidItem.MouseDown
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = GridViewVoidItemList.CalcHitInfo((TryCast(sender, Control)).PointToClient(Control.MousePosition))
            If info.RowHandle >= 0 Then
                drGridList = GridViewVoidItemList.GetDataRow(info.RowHandle)
            End If
        End If
    End Sub

#End Region

#Region "Common button"

    ''' <summary>
    ''' Leaves room for three button-heights below the tabs. For example, a height of 600 and a
    ''' cmdNew height of 25 give a tab height of 525.
    ''' </summary>
    Private Sub XtraUserCtrlGeneralViewer_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.XtraTabCtrlViewer.Height = Me.Height - (cmdNew.Height * 3)
    End Sub

    Private Sub btnCustomizeAddInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomizeAddInfo.Click
        ' The void tab customizes its own view. Any other tab, including KIV, customizes
        ' GridViewData.
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then
            GridViewVoidItemList.ColumnsCustomization()
        Else
            GridViewData.ColumnsCustomization()
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Call gv_frmMain.XtraTabControlMain_CloseButtonClick(Me, e)
    End Sub

    ''' <summary>
    ''' Shows XtraFrmQuestion modally, then checks gv_IsLoginSuccess again. If the flag is no longer
    ''' True after the dialog, lock rows are deleted and this tab is closed.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOpen.Click

        If gv_IsLoginSuccess = True Then
            Dim newfrm As XtraFrmQuestion = New XtraFrmQuestion
            newfrm.WindowState = FormWindowState.Normal
            newfrm.StartPosition = FormStartPosition.CenterScreen
            newfrm.ShowDialog()
            ' The dialog is disposed right after ShowDialog returns, because a modal form is not
            ' disposed when it closes.
            newfrm.Dispose()
            newfrm = Nothing
            If gv_IsLoginSuccess = True Then
            Else
                Call unLockRecord(gv_DBsetting)
                Call gv_frmMain.XtraTabControlMain_CloseButtonClick(Me, e)
            End If
        End If
    End Sub
#End Region

#Region "Unlock Asset Profile function for LockRecord"
    ''' <summary>
    ''' Returns True when the delete batch reports a row count, even zero. It returns False when no
    ''' count comes back or when an error occurs, which is shown in a message box.
    ''' </summary>
    Private Function unLockRecord(ByRef pDBsetting As DBsetting) As Boolean
        Try
            Dim intRes As Integer
            Dim objDBCmd As New SqlCommand
            pDBsetting.OpenDB()
            objDBCmd.CommandType = CommandType.Text
            objDBCmd.Connection = pDBsetting.DBConnection

            ' Copies the object_id of tblMasterLock into a session temp table, so the next batch
            ' can test whether the lock table exists before touching it.
            objDBCmd.CommandText = "select object_id " & vbCrLf & _
                                " into #tlock " & vbCrLf & _
                                " from sys.tables with (NOLOCK) " & vbCrLf & _
                                " where name = 'tblMasterLock'"
            objDBCmd.ExecuteNonQuery()

            ' Deletes every lock whose LockTime is now or earlier, because datediff(second,
            ' LockTime, getdate()) >= 0 holds for those rows.
            objDBCmd.CommandText = "if exists (select 1 from #tlock) " & vbCrLf & _
                                    "   delete tblMasterLock where (datediff(second,LockTime,getdate()) >=0)"
            intRes = objDBCmd.ExecuteNonQuery()

            ' ExecuteNonQuery returns -1 when no row count is reported, for example when the IF
            ' skips the delete because #tlock is empty.
            If intRes = -1 Then
                ' #tlock is dropped on every normal exit, so a later SELECT INTO on the same
                ' session does not fail because the table already exists.
                objDBCmd.CommandText = "DROP TABLE #tlock"
                objDBCmd.ExecuteNonQuery()

                pDBsetting.CloseDB()
                objDBCmd.Dispose()
                objDBCmd = Nothing
                Return False
            End If
            objDBCmd.CommandText = "DROP TABLE #tlock"
            objDBCmd.ExecuteNonQuery()
            pDBsetting.CloseDB()

            objDBCmd.Dispose()
            Return True
        Catch ex As Exception
            ' Closes the connection even when a command fails partway, then reports the exception
            ' text.
            pDBsetting.CloseDB()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "GridViewData_LayoutUpgrade"
    ''' <summary>
    ''' LayoutUpgrade fires when a saved layout with a different version is restored. For this
    ''' module it relabels UpdateDate as the void date and resizes the column to fit.
    ''' </summary>
    Private Sub GridViewVoidItemList_LayoutUpgrade(ByVal sender As Object, ByVal e As DevExpress.Utils.LayoutUpgadeEventArgs) Handles GridViewVoidItemList.LayoutUpgrade
        If mModuleName = "-----" Then
            ' "Is Nothing = False" checks that the column exists, so a layout without UpdateDate
            ' is left alone.
            If GridViewVoidItemList.Columns.ColumnByFieldName("UpdateDate") Is Nothing = False Then
                GridViewVoidItemList.Columns("UpdateDate").Caption = "Void Date"
                GridViewVoidItemList.Columns("UpdateDate").BestFit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same relabelling to the active-list view, naming the column the modify date
    ''' instead.
    ''' </summary>
    Private Sub GridViewData_LayoutUpgrade(ByVal sender As Object, ByVal e As DevExpress.Utils.LayoutUpgadeEventArgs) Handles GridViewData.LayoutUpgrade
        If mModuleName = "-----" Then
            If GridViewData.Columns.ColumnByFieldName("UpdateDate") Is Nothing = False Then
                GridViewData.Columns("UpdateDate").Caption = "Modify Date"
                GridViewData.Columns("UpdateDate").BestFit()
            End If
        End If
    End Sub
#End Region

#End Region
End Class
