' Fills the stock edit grid's combo editors, shows the transaction list, checks stock rows, saves
' or voids the current edit, and keeps the transaction list in step with the form. ValidEntry and
' ValidVoid run the same sequence. They commit the open cell editor and validate. They then call
' the data object and write the new status to the form and to the matching list row through
' UpdateBackToLocalList. Finally they accept DataSet changes and reload. Column drags and
' visibility changes save the grid layout for the current user and company.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.Data
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Table 0 holds the edited stock rows (code, quantity, transaction date), which ValidStock
    ''' reads; tables 0 and 1 are both accepted after a save or void.
    ''' </summary>
    Private mdsStockEdit As DataSet
    ''' <summary>
    ''' Transaction list for the company, bound to gcSETxn by GetStockEditTxn.
    ''' </summary>
    Private mdsStockEditTxn As DataSet
    ''' <summary>
    ''' Combo editors shared by gdStockEdit's columns; LoadReferenceData refills their item lists.
    ''' </summary>
    Private rpiProduct As RepositoryItemComboBox
    Private rpiSPCode As RepositoryItemComboBox
    Private rpiType As RepositoryItemComboBox
    Private rpiRiceCode As RepositoryItemComboBox
    Private rpiReason As RepositoryItemComboBox
    Private rpiCrop As RepositoryItemComboBox
    ''' <summary>
    ''' Reference data; only table 0 of each is read.
    ''' </summary>
    Private dtProduct As DataSet
    Private dtType As DataSet
    Private dtRiceCode As DataSet
    Private dtReason As DataSet
    Private dtCrop As DataSet

    ''' <summary>
    ''' Rebuilds every combo's item list from table 0 of the matching DataSet; a missing or empty
    ''' DataSet leaves that combo with no items but still registers it with the grid.
    ''' </summary>
    Private Sub LoadReferenceData()
        Me.Cursor = Cursors.WaitCursor

        ' Hidden text editor means users can only pick listed items, not type free text.
        rpiProduct.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        rpiProduct.Items.Clear()
        rpiSPCode.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        rpiSPCode.Items.Clear()

        ' Product descriptions and SP codes come from the same rows, so index i in rpiProduct
        ' matches index i in rpiSPCode.
        If Not dtProduct Is Nothing AndAlso dtProduct.Tables.Count > 0 Then
            For i As Integer = 0 To dtProduct.Tables(0).Rows.Count - 1
                rpiProduct.Items.Add(dtProduct.Tables(0).Rows(i)(colDesc).ToString.Trim)
                rpiSPCode.Items.Add(dtProduct.Tables(0).Rows(i)(colSPCode).ToString.Trim)
            Next
        End If
        ' Repository items must be in the grid's collection before columns can use them as
        ' editors.
        gdStockEdit.RepositoryItems.Add(rpiProduct)
        gdStockEdit.RepositoryItems.Add(rpiSPCode)

        rpiType.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        rpiType.Items.Clear()

        If Not dtType Is Nothing AndAlso dtType.Tables.Count > 0 Then
            For i As Integer = 0 To dtType.Tables(0).Rows.Count - 1
                rpiType.Items.Add(dtType.Tables(0).Rows(i)(colTypeCode).ToString.Trim)
            Next
        End If
        gdStockEdit.RepositoryItems.Add(rpiType)

        rpiRiceCode.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        rpiRiceCode.Items.Clear()

        If Not dtRiceCode Is Nothing AndAlso dtRiceCode.Tables.Count > 0 Then
            For i As Integer = 0 To dtRiceCode.Tables(0).Rows.Count - 1
                rpiRiceCode.Items.Add(dtRiceCode.Tables(0).Rows(i)(colRiceTypeCode).ToString.Trim)
            Next
        End If
        gdStockEdit.RepositoryItems.Add(rpiRiceCode)

        rpiReason.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        rpiReason.Items.Clear()

        If Not dtReason Is Nothing AndAlso dtReason.Tables.Count > 0 Then
            For i As Integer = 0 To dtReason.Tables(0).Rows.Count - 1
                rpiReason.Items.Add(dtReason.Tables(0).Rows(i)(colReason).ToString.Trim)
            Next
        End If
        gdStockEdit.RepositoryItems.Add(rpiReason)

        ' The crop combo does not set HideTextEditor, so it keeps its default text editing.
        rpiCrop.Items.Clear()

        If Not dtCrop Is Nothing AndAlso dtCrop.Tables.Count > 0 Then
            For i As Integer = 0 To dtCrop.Tables(0).Rows.Count - 1
                rpiCrop.Items.Add(dtCrop.Tables(0).Rows(i)(colCrop).ToString.Trim)
            Next
        End If
        gdStockEdit.RepositoryItems.Add(rpiCrop)

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Saves the layout only when a column is dropped, choosing the layout key from the view that
    ''' raised the event.
    ''' </summary>
    Public Sub HandleDoDragDrop(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.DragObjectDropEventArgs)
        If TypeOf (e.DragObject) Is GridColumn Then
            If TypeOf (sender) Is GridView Then
                ' Views are matched by Name; a view named like gcSETxn is saved under gcDetails's
                ' name.
                Select Case (TryCast(sender, DevExpress.XtraGrid.Views.Base.BaseView)).Name
                    Case gvSETxn.Name
                        SaveGridDesign(TryCast(sender, GridView), gcSETxn.Name, m_objUser.UserID, m_strCompanyID)
                    Case gvStockEdit.Name
                        SaveGridDesign(TryCast(sender, GridView), gdStockEdit.Name, m_objUser.UserID, m_strCompanyID)
                    Case gcSETxn.Name
                        SaveGridDesign(TryCast(sender, GridView), gcDetails.Name, m_objUser.UserID, m_strCompanyID)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping as HandleDoDragDrop, run when a column is shown or hidden.
    ''' </summary>
    Private Sub HandleChangeColumnVisibility(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs)
        If TypeOf (sender) Is GridView Then
            Select Case CType(sender, DevExpress.XtraGrid.Views.Base.BaseView).Name
                Case gvSETxn.Name
                    SaveGridDesign(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), gcSETxn.Name, m_objUser.UserID, m_strCompanyID)
                Case gvStockEdit.Name
                    SaveGridDesign(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), gdStockEdit.Name, m_objUser.UserID, m_strCompanyID)
                Case gcSETxn.Name
                    SaveGridDesign(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), gcDetails.Name, m_objUser.UserID, m_strCompanyID)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when validation and UpdateMaster both succeed; a failed update or any
    ''' exception returns False, and an exception's message is shown.
    ''' </summary>
    Private Function ValidEntry() As Boolean
        Dim blnReturn As Boolean = False
        Try
            ' Commits the cell being edited so ValidInput and UpdateMaster see its value.
            gvStockEdit.PostEditor()

            If ValidInput() Then
                If mcStockEdit.UpdateMaster(m_strConnectionString) Then
                    Me.txtStatus.Text = STATUS_ADJUSTED
                    UpdateBackToLocalList()
                Else
                    ' Leaves without accepting changes or reloading, so the grid keeps its pending
                    ' edits.
                    Exit Try
                End If

                ' AcceptChanges runs only when at least two tables exist, because both table 0 and
                ' table 1 are touched.
                If Not mdsStockEdit Is Nothing AndAlso mdsStockEdit.Tables.Count > 1 Then
                    mdsStockEdit.Tables(0).AcceptChanges()
                    mdsStockEdit.Tables(1).AcceptChanges()
                End If

                LoadStockEdit()
                ' After a successful save the edit grid becomes read-only.
                gvStockEdit.OptionsBehavior.Editable = False
                blnReturn = True
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Checks each row of table 0 in order and returns True at the first row that stops the check.
    ''' A blank code or null quantity returns True without setting strInvalid. A code with no stock
    ''' record, or whose stored transaction date is later than the row's date, returns True and puts
    ''' that code in strInvalid. False means every row passed.
    ''' </summary>
    Private Function ValidStock(ByRef strInvalid As String) As Boolean
        Dim dtTxnStock As DataSet
        Dim strInvalidCode As String

        If mdsStockEdit Is Nothing OrElse mdsStockEdit.Tables.Count = 0 Then
            Return True
        End If

        For i As Integer = 0 To mdsStockEdit.Tables(0).Rows.Count - 1
            strInvalidCode = mdsStockEdit.Tables(0).Rows(i)(colCode).ToString.Trim

            If strInvalidCode = String.Empty Then
                Return True
            End If

            If IsDBNull(mdsStockEdit.Tables(0).Rows(i)(colQTY)) Then
                Return True
            End If

            ' The row's date is turned into text and then into a Date, so unparsable text throws
            ' here.
            Dim dtTxnDate As Date = mdsStockEdit.Tables(0).Rows(i)(colTxnDate).ToString

            ' Single quotes are doubled so the code stays one literal in the filter, e.g. O'K
            ' becomes 'O''K'.
            dtTxnStock = mcStockEdit.GetStock(m_strConnectionString, m_strCompanyID, " Code = '" & strInvalidCode.Replace("'", "''") & "' ")

            If dtTxnStock Is Nothing OrElse dtTxnStock.Tables.Count = 0 OrElse dtTxnStock.Tables(0).Rows.Count = 0 Then
                strInvalid = strInvalidCode
                Return True
            End If

            ' Only the first returned stock row is compared. For example, if that row's date is
            ' later than the edited row's date, the edit counts as earlier than existing stock.
            If CDate(dtTxnStock.Tables(0).Rows(0)(colTxnDate).ToString) > CDate(dtTxnDate) Then
                strInvalid = strInvalidCode
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Like ValidEntry but calls Void and sets the void status; it leaves the grid's editable
    ''' setting unchanged.
    ''' </summary>
    Private Function ValidVoid() As Boolean
        Dim blnReturn As Boolean = False
        Try
            gvStockEdit.PostEditor()

            If ValidInput() Then
                If mcStockEdit.Void(m_strConnectionString) Then
                    Me.txtStatus.Text = STATUS_VOID
                    UpdateBackToLocalList()
                Else
                    Exit Try
                End If

                If Not mdsStockEdit Is Nothing AndAlso mdsStockEdit.Tables.Count > 1 Then
                    mdsStockEdit.Tables(0).AcceptChanges()
                    mdsStockEdit.Tables(1).AcceptChanges()
                End If

                LoadStockEdit()
                blnReturn = True
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Fetches the company's transactions and binds a view of table 0 to gcSETxn as read-only.
    ''' </summary>
    Protected Sub GetStockEditTxn()
        Dim objStkEdit As New clsStockEdit

        objStkEdit = New clsStockEdit
        Dim SearchCriteria As New clsStockEdit.SearchStockEditCriteria
        SearchCriteria.CompanyID = m_strCompanyID

        mdsStockEditTxn = Nothing
        mdsStockEditTxn = objStkEdit.GetStockEditTxn(m_strConnectionString, SearchCriteria)
        ' With no result the grid keeps whatever it showed before.
        If mdsStockEditTxn Is Nothing OrElse mdsStockEditTxn.Tables.Count <= 0 Then
            Exit Sub
        End If
        Dim dvStockEditTxn As DataView
        ' Binding a DataView rather than the table lets the grid's sorting and filtering act on
        ' the view.
        Dim dvmStockEdit As DataViewManager = New DataViewManager(mdsStockEditTxn)
        dvStockEditTxn = dvmStockEdit.CreateDataView(mdsStockEditTxn.Tables(0))
        gcSETxn.DataSource = Nothing

        gvSETxn.OptionsBehavior.Editable = False
        gcSETxn.DataSource = dvStockEditTxn

        gvSETxn.Columns(GRID_COL_CODE).Caption = HEADER_REF_TXN_NO
        gvSETxn.Columns(GRID_COL_CODE).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
        gvSETxn.Columns(GRID_COL_CODE).Width = 55

        gvSETxn.Columns(GRID_COL_TXN_NO).Caption = HEADER_TXN_NO
        gvSETxn.Columns(GRID_COL_TXN_NO).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
        gvSETxn.Columns(GRID_COL_TXN_NO).Width = 60

        gvSETxn.Columns(GRID_COL_TXN_DATE).Caption = HEADER_TXN_DATE
        gvSETxn.Columns(GRID_COL_TXN_DATE).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
        ' Newest transactions appear first.
        gvSETxn.Columns(GRID_COL_TXN_DATE).SortOrder = ColumnSortOrder.Descending
        gvSETxn.Columns(GRID_COL_TXN_DATE).DisplayFormat.FormatType = FormatType.Custom
        gvSETxn.Columns(GRID_COL_TXN_DATE).DisplayFormat.FormatString = g_strDateFormat

    End Sub

    ''' <summary>
    ''' Reloads the form and then opens the transaction whose code is in SelectedRow.
    ''' </summary>
    Protected Sub GetTxnRow(ByVal SelectedRow As DataRow)
        ' The form is reset first so the following selection loads into a fresh state.
        Call XtraFrmStockEdit_Load(Me, Nothing)

        cboRTxnNO.EditValue = SelectedRow(GRID_COL_CODE).ToString()

        ' Called directly so the transaction loads even if setting EditValue did not raise the
        ' event.
        Call cboRTxnNO_EditValueChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Updates the status cell of the matching list row so the list shows the new status without a
    ''' full reload.
    ''' </summary>
    Protected Sub UpdateBackToLocalList()
        If txtTxnNO.Text.Trim = String.Empty Then Exit Sub

        ' A blank or non-integer number is skipped, so CInt below never gets bad text.
        If Not IsInteger(txtTxnNO.Text.Trim) Then Exit Sub
        ' Searches from row 0 of the list for the row whose transaction number equals the form's.
        Dim iFoundRow As Integer = gvSETxn.LocateByValue(0, gvSETxn.Columns(GRID_COL_TXN_NO), CInt(txtTxnNO.Text.Trim))

        ' When no row matches, the returned handle is not valid and nothing is changed.
        If gvSETxn.IsValidRowHandle(iFoundRow) Then
            gvSETxn.SetRowCellValue(iFoundRow, GRID_COL_STATUS, txtStatus.Text.Trim)
        End If

    End Sub
End Class
