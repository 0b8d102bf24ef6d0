' Handles copying, mouse row selection and the pre-void check for the general viewer's data grid.
' Copy first checks the activation limit for the entity code in XxHb97i3a, then requires a focused
' row and hands off to OpenCopiedRowEditor in copy mode. Mouse-down and double-click both store
' the data row under the pointer in drSelectedRow, and double-click then calls the modify handler.
' Every entry point stops on the void list tab, though copy checks the tab only after its limit
' check. checkItemSelected decides per table whether the focused record may be voided, querying
' clsDataChecking against the current login's database.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Chronos.LINQ.Entry
Imports Chronos.Kernel
Imports Chronos.EStockCard.GeneralFunction
Imports DevExpress.XtraEditors

Partial Class XtraUserCtrlGeneralViewer
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Compared with frmCode.PRODUCT, CUSTOMER and SUPPLIER for the licence check, and passed
    ''' unchanged to OpenCopiedRowEditor when copying.
    ''' </summary>
    Dim XxHb97i3a As String
    ''' <summary>
    ''' Row shared by the copy and mouse paths. Copy overwrites it with the focused row, which may
    ''' be Nothing. Mouse handlers only overwrite it when the hit lands on a data row, so a click
    ''' off any row keeps the previous row.
    ''' </summary>
    Dim drSelectedRow As DataRow

#Region "Voiding"

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Dim bolIsExceedLimit As Boolean = False
        ' The limit is only consulted when the login requires it. Any XxHb97i3a other than the
        ' three codes leaves bolIsExceedLimit False, so copying goes ahead.
        If clsUtility.objCurrentLogInInfo.bolCheckLimit Then
            Select Case XxHb97i3a
                Case frmCode.PRODUCT
                    bolIsExceedLimit = clsUtility.objCurrentLogInInfo.objActivationManager.isProductExceedLimit()
                Case frmCode.CUSTOMER
                    bolIsExceedLimit = clsUtility.objCurrentLogInInfo.objActivationManager.IsCustomerExceedLimit()
                Case frmCode.SUPPLIER
                    bolIsExceedLimit = clsUtility.objCurrentLogInInfo.objActivationManager.IsSupplierExceedLimit()
            End Select
        End If
        If bolIsExceedLimit Then
            Dim frm As New XtraFrmQuestion
            frm.WindowState = FormWindowState.Normal
            frm.StartPosition = FormStartPosition.CenterScreen
            ' Each message puts the capitalised entity name in quotes and picks the middle
            ' resource line per entity; the first and last lines are shared.
            Select Case XxHb97i3a
                Case frmCode.PRODUCT
                    frm.lblRemark.Text = "'" & Language.capitalizeFirstLetter(Language.CHAR_PRODUCT) & "' " & _
                                         My.Resources.Msg_COM_EXCEED_LIMIT1 & vbCrLf & My.Resources.Msg_COM_EXCEED_LIMIT2_1 & _
                                                                     vbCrLf & My.Resources.Msg_COM_EXCEED_LIMIT3
                Case frmCode.CUSTOMER
                    frm.lblRemark.Text = "'" & Language.capitalizeFirstLetter(Language.CHAR_CUSTOMER) & "' " & _
                                         My.Resources.Msg_COM_EXCEED_LIMIT1 & vbCrLf & My.Resources.Msg_COM_EXCEED_LIMIT2_2 & _
                                                                     vbCrLf & My.Resources.Msg_COM_EXCEED_LIMIT3
                Case frmCode.SUPPLIER
                    frm.lblRemark.Text = "'" & Language.capitalizeFirstLetter(Language.CHAR_SUPPLIER) & "' " & _
                                         My.Resources.Msg_COM_EXCEED_LIMIT1 & vbCrLf & My.Resources.Msg_COM_EXCEED_LIMIT2_3 & _
                                                                     vbCrLf & My.Resources.Msg_COM_EXCEED_LIMIT3
            End Select
            frm.ShowDialog()
            ' ShowDialog does not dispose the form when it closes, so it is disposed here before
            ' the copy is abandoned.
            frm.Dispose()
            frm = Nothing
            Exit Sub
        End If

        ' Because this test follows the limit check, an exceeded limit still shows its dialog
        ' while the void list tab is selected.
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then Exit Sub

        ' Copy uses the grid's focused row, not the row a mouse handler may have stored earlier.
        drSelectedRow = GridViewData.GetDataRow(GridViewData.FocusedRowHandle)
        ' With no data row behind the focused handle, the user is asked to highlight one and
        ' nothing opens.
        If drSelectedRow Is Nothing Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_INFO, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' drSelectedRow is non-Nothing by this point and holds the focused row.
        OpenCopiedRowEditor(XxHb97i3a, frmCode.MODE_COPY)
    End Sub

#End Region

#Region "Double Click Full Screen"

    Private Sub GridCtrlData_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridCtrlData.MouseDoubleClick
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then Exit Sub

        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        ' MousePosition is in screen coordinates; PointToClient converts it to the grid's client
        ' space, which CalcHitInfo expects.
        info = GridViewData.CalcHitInfo((TryCast(sender, Control)).PointToClient(MousePosition))
        ' Negative handles cover group rows and clicks outside any row; they leave drSelectedRow unchanged.
        If info.RowHandle >= 0 Then
            drSelectedRow = GridViewData.GetDataRow(info.RowHandle)
            ' Double-click reuses the modify handler with drSelectedRow already pointing at the
            ' clicked row, passing Me and Nothing as its arguments.
            cmdModify_Click(Me, Nothing)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Keeps drSelectedRow on the row under the mouse on every press, not only on double-click. On the void
    ''' list tab drSelectedRow is left unchanged.
    ''' </summary>
    Private Sub GridCtrlData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridCtrlData.MouseDown
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then Exit Sub

        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        info = GridViewData.CalcHitInfo((TryCast(sender, Control)).PointToClient(MousePosition))
        ' Same hit test as double-click, but only records the row; no editor is opened.
        If info.RowHandle >= 0 Then
            drSelectedRow = GridViewData.GetDataRow(info.RowHandle)
        End If
    End Sub

#Region "Checking"

    ''' <summary>
    ''' Returns True when the focused record may be voided. Every check reads the grid's focused
    ''' row, not drSelectedRow. Each blocking case shows its own error before returning False.
    ''' </summary>
    Private Function checkItemSelected(ByVal vstrTableName As String) As Boolean
        Dim bolDeletable As Boolean = True

        ' Each case fetches the focused row's key column again for every call rather than caching
        ' it.
        Select Case vstrTableName
            Case COMPANY_TABLE

                ' Companies are looked up by the numeric utm_biz_entity_id, converted with CInt,
                ' while suppliers and customers use utm_biz_entity_code.
                If clsDataChecking.IsCompanyIDInInventory(clsUtility.objCurrentLogInInfo.dbName, CInt(GridViewData.GetDataRow(GridViewData.FocusedRowHandle)("utm_biz_entity_id"))) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_COMPANY, My.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    Return True
                End If

            ' Storage is checked first, so an item held in storage is refused outright and the
            ' fixed-location removal is never offered.
            Case INVT_MSTR_TABLE

                If clsDataChecking.IsItemInStorage(clsUtility.objCurrentLogInInfo.dbName, GridViewData.GetDataRow(GridViewData.FocusedRowHandle)("itm_code").ToString, clsUtility.objCurrentLogInInfo.blnActive) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_ITEM, My.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                ElseIf clsDataChecking.IsItemInFixedLocation(clsUtility.objCurrentLogInInfo.dbName, GridViewData.GetDataRow(GridViewData.FocusedRowHandle)("itm_code").ToString, clsUtility.objCurrentLogInInfo.blnActive) Then
                    ' Question text is the capitalised item word, the item code, then the resource
                    ' message.
                    Dim enuDeleteFromFixedLoc As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, _
                                                                    Language.capitalizeFirstLetter(Language.CHAR_ITEM) & " " & GridViewData.GetDataRow(GridViewData.FocusedRowHandle)("itm_code").ToString & " " & My.Resources.Msg_GENERAL_VIEWER_VOID_ITEM_FIXED_LOC, _
                                                                    My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    ' Worked case: the item is in a fixed location, the user answers Yes and
                    ' removal succeeds. No Return runs, so control leaves the Select and returns
                    ' bolDeletable, still True. The removal has already been applied by the time
                    ' True comes back.
                    If enuDeleteFromFixedLoc = Windows.Forms.DialogResult.Yes Then
                        If Not clsDataChecking.RemoveItemFromFixedLoc(clsUtility.objCurrentLogInInfo.dbName, _
                                        GridViewData.GetDataRow(GridViewData.FocusedRowHandle)("itm_code").ToString, clsUtility.objCurrentLogInInfo.blnActive) Then
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_DELETE_ITEM_FIXED_LOC_FAIL, My.Resources.Msg_Title_ERR, _
                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End If
                    Else
                        ' Answering No refuses the void silently, since the question itself was
                        ' the notice.
                        Return False
                    End If
                Else
                    Return True
                End If

            ' A unit is refused if it is in storage, otherwise if the price table uses it, each
            ' with its own message. Only a unit in neither place returns True.
            Case UOM_MSTR_TABLE

                If clsDataChecking.IsUOMInStorage(clsUtility.objCurrentLogInInfo.dbName, GridViewData.GetDataRow(GridViewData.FocusedRowHandle)("uom_code").ToString, clsUtility.objCurrentLogInInfo.blnActive) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_UOM, My.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                ElseIf clsDataChecking.IsUOMInPriceTable(clsUtility.objCurrentLogInInfo.dbName, _
                                         GridViewData.GetDataRow(GridViewData.FocusedRowHandle)("uom_code").ToString, clsUtility.objCurrentLogInInfo.blnActive, Nothing) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_UOM_PRICE_TBL, My.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    Return True
                End If

            Case SUPP_MSTR_TABLE

                ' Supplier and customer checks differ only in the clsDataChecking call and the
                ' message; both key on utm_biz_entity_code.
                If clsDataChecking.IsSupplierInStorage(clsUtility.objCurrentLogInInfo.dbName, GridViewData.GetDataRow(GridViewData.FocusedRowHandle)("utm_biz_entity_code").ToString, clsUtility.objCurrentLogInInfo.blnActive) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_SUPPLIER, My.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    Return True
                End If

            Case CUST_MSTR_TABLE

                If clsDataChecking.IsCustomerInStorage(clsUtility.objCurrentLogInInfo.dbName, GridViewData.GetDataRow(GridViewData.FocusedRowHandle)("utm_biz_entity_code").ToString, clsUtility.objCurrentLogInInfo.blnActive) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_CUSTOMER, My.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    Return True
                End If

            ' This table and the next three are accepted with no database check.
            Case SP_MSTR_TABLE

                Return True

            Case IC_JOB_TABLE

                Return True

            Case BRAND_TABLE

                Return True

            Case OTR_PYMT_TYPE_TABLE

                Return True

            Case MODULE_CROSS_MAPPING_TABLE

                ' This table is always refused, and unlike the other refusals no message is shown.
                Return False

        End Select

        ' Reached only when a table name matches no case, or after a successful fixed-location
        ' removal; bolDeletable is never changed, so both return True.
        Return bolDeletable

    End Function

#End Region

End Class
