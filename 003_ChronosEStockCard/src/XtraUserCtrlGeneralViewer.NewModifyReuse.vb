' Handles the New, Modify and Reuse buttons of the general viewer and opens the editor dialog that
' matches the record type held in strButtonType. Each handler first checks which tab is selected.
' Modify and Reuse then copy the focused grid row into _dr before calling OpenEditorForm, which
' reads that field together with _ds. New can be blocked by a record-count limit for products,
' customers and suppliers; in that case a question form is shown instead of the editor. After an
' editor closes while any tab other than the active list is selected, a row whose key now appears
' in _ds is dropped from the matching table in _voidDs.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraUserCtrlGeneralViewer
    Inherits XtraUserControl

    ''' <summary>
    ''' Record-type key that picks both the limit check in cmdNew and the editor branch in
    ''' OpenEditorForm; it is compared with constants such as co_Product and with literal table
    ''' names such as "itemproduct".
    ''' </summary>
    Dim strButtonType As String
    ''' <summary>
    ''' Dataset of active records, handed to each editor as OriginalDs and searched by key after the
    ''' editor closes.
    ''' </summary>
    Dim _ds As DataSet
    ''' <summary>
    ''' Dataset behind the void list; its rows are removed once their key is found in _ds.
    ''' </summary>
    Dim _voidDs As DataSet
    ''' <summary>
    ''' Row shared between the click handlers and OpenEditorForm. Modify sets it from the data grid
    ''' and Reuse sets it from the void grid, while New leaves whatever value it already held.
    ''' </summary>
    Dim _dr As DataRow

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Dim blnExceedLimitFlag As Boolean = False
        ' The limit check runs only when user limits are enabled, and only the product, customer
        ' and supplier types can trip it; every other type falls through with the flag still
        ' False.
        If blnEnableUserLimit Then
            'select case
            Select Case strButtonType
                Case co_Product
                    If objActivationManager.isProductExceedLimit Then
                        blnExceedLimitFlag = True
                    End If
                Case co_Customer
                    If objActivationManager.IsCustomerExceedLimit Then
                        blnExceedLimitFlag = True
                    End If
                Case co_Supplier
                    If objActivationManager.IsSupplierExceedLimit Then
                        blnExceedLimitFlag = True
                    End If
            End Select

        End If

        ' When a limit is exceeded, the editor is not opened at all; the user only sees the
        ' message form.
        If blnExceedLimitFlag Then
            Dim fForm As XtraFrmQuestion
            fForm = New XtraFrmQuestion
            fForm.WindowState = FormWindowState.Normal
            fForm.StartPosition = FormStartPosition.CenterScreen

            'select case
            Select Case strButtonType
                Case co_Product
                    ' All three types use the same resource frame for the message; only the middle
                    ' part (LIMIT2_1, 2_2 or 2_3) is chosen per type.
                    fForm.lblRemark.Text = co_CompanyName1 + My.Resources.Msg_COM_EXCEED_LIMIT1 + co_CompanyName2 + My.Resources.Msg_COM_EXCEED_LIMIT2_1 + co_CompanyName3 + My.Resources.Msg_COM_EXCEED_LIMIT3
                Case co_Customer
                    fForm.lblRemark.Text = co_CompanyName1 + My.Resources.Msg_COM_EXCEED_LIMIT1 + co_CompanyName2 + My.Resources.Msg_COM_EXCEED_LIMIT2_2 + co_CompanyName3 + My.Resources.Msg_COM_EXCEED_LIMIT3
                Case co_Supplier
                    fForm.lblRemark.Text = co_CompanyName1 + My.Resources.Msg_COM_EXCEED_LIMIT1 + co_CompanyName2 + My.Resources.Msg_COM_EXCEED_LIMIT2_3 + co_CompanyName3 + My.Resources.Msg_COM_EXCEED_LIMIT3
            End Select

            fForm.ShowDialog()

            ' The form is disposed as soon as the modal dialog returns, so its resources are
            ' released before the handler ends.
            fForm.Dispose()
            fForm = Nothing
        Else

            ' New does nothing on the void tab, where Reuse is the action instead.
            If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then
                Exit Sub
            End If

            'select case
            Select Case strButtonType
                ' Sales orders are not created blank here: New behaves like Modify, so it needs a
                ' focused row in the data grid and opens in co_U mode.
                Case co_SO
                    cmdModify_Click(Me, e)
                Case Else
                    ' co_A is the action mode for a new record.
                    OpenEditorForm(strButtonType, co_A)
            End Select
        End If

    End Sub


    Private Sub cmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModify.Click
        ' Modify works only on the main data grid, so the void tab is ignored.
        If XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList Then
            Exit Sub
        End If

        ' GetDataRow returns Nothing when no data row is focused, for example when the grid is
        ' empty; that case shows the message below instead of opening the editor.
        _dr = GridViewData.GetDataRow(GridViewData.FocusedRowHandle)
        If _dr Is Nothing Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        OpenEditorForm(strButtonType, co_U)

    End Sub

    Private Sub cmdReuse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReuse.Click
        ' Reuse mirrors Modify: it acts only on the void tab and reads its row from
        ' GridViewVoidItemList.
        If XtraTabCtrlViewer.SelectedTabPage IsNot XtraTabPageVoidList Then
            Exit Sub
        End If
        _dr = GridViewVoidItemList.GetDataRow(GridViewVoidItemList.FocusedRowHandle)
        If _dr Is Nothing Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' co_Reuse tells the editor that the row comes from the void list.
        OpenEditorForm(strButtonType, co_Reuse)

    End Sub


    ''' <summary>
    ''' Opens one modal editor per record type, keyed by table, and passes it the action mode, the
    ''' focused row _dr and the active dataset _ds. Types not listed in the Select Case open
    ''' nothing. Every branch repeats the same after-close step, each with its own table and key
    ''' column.
    ''' </summary>
    Private Sub OpenEditorForm(ByVal table As String, ByVal ActionMode As String)
        Select Case table
            Case "itemproduct"
                Dim f As New XtraFrmProduct
                f.StartPosition = FormStartPosition.CenterScreen
                f.TableMode = ActionMode
                f.FocusedRow = _dr
                f.OriginalDs = _ds
                f.ShowDialog()
                ' After the dialog closes, and only if a tab other than the active list is
                ' selected, the row's productid is looked up in the active product table. A hit
                ' means the record now exists there, so the row is removed from the void copy and
                ' disappears from the void list.
                If Not XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
                    ' The key is wrapped in single quotes, as DataTable.Select expression syntax
                    ' requires, and passed through EscapeQuote first, because a quote inside the
                    ' value would otherwise end the literal.
                    Dim obj As DataRow() = _ds.Tables(Tables.LookupProduct).Select("productid='" + EscapeQuote(_dr("productid").ToString) + "'")

                    If obj.Length > 0 Then
                        ' The Contains guard skips the removal when the void dataset does not hold
                        ' this table.
                        If _voidDs.Tables.Contains(Tables.LookupProduct) Then
                            _voidDs.Tables(Tables.LookupProduct).Rows.Remove(_dr)
                        End If

                    End If
                    obj = Nothing

                    ' Focus returns to the void grid so the user can carry on from that list.
                    GridViewVoidItemList.Focus()
                End If


                f.Dispose()
                f = Nothing
            Case "itemsupplier"
                Dim f As New XtraFrmSupplier
                f.StartPosition = FormStartPosition.CenterScreen
                f.FocusedRow = _dr
                f.OriginalDs = _ds
                f.TableMode = ActionMode
                f.ShowDialog()
                If Not XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
                    ' The supplier branch uses the literal table name "itemsupplier" and the key
                    ' column supplierid for both datasets.
                    Dim obj As DataRow() = _ds.Tables("itemsupplier").Select("supplierid='" + EscapeQuote(_dr("supplierid").ToString) + "'")
                    If obj.Length > 0 Then
                        If _voidDs.Tables.Contains("itemsupplier") Then
                            _voidDs.Tables("itemsupplier").Rows.Remove(_dr)
                        End If
                    End If
                    obj = Nothing
                    GridViewVoidItemList.Focus()
                End If

                f.Dispose()
                f = Nothing
            Case "itemcustomer"
                Dim f As New XtraFrmCustomer
                f.StartPosition = FormStartPosition.CenterScreen
                f.OriginalDs = _ds
                f.FocusedRow = _dr
                f.TableMode = ActionMode
                f.ShowDialog()
                If Not XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
                    ' The customer key column name comes from LookupCustomerCols rather than from
                    ' a literal.
                    Dim obj As DataRow() = _ds.Tables(Tables.LookupCustomer).Select(LookupCustomerCols.customerId + "='" + EscapeQuote(_dr(LookupCustomerCols.customerId).ToString) + "'")
                    If obj.Length > 0 Then
                        If _voidDs.Tables.Contains(Tables.LookupCustomer) Then
                            _voidDs.Tables(Tables.LookupCustomer).Rows.Remove(_dr)
                        End If
                    End If
                    obj = Nothing

                    GridViewVoidItemList.Focus()
                End If

                f.Dispose()
                f = Nothing
            Case co_linemaster, co_Group, co_Type, co_Color
                Dim f As New XtraFrmGeneralEditor
                f.StartPosition = FormStartPosition.CenterScreen
                f.TableMode = ActionMode
                f.OriginalDs = _ds
                f.FocusedRow = _dr
                f.TableName = table
                f.ShowDialog()
                If Not XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
                    ' All four lookup kinds share one lookup: the first table of each dataset,
                    ' keyed by the Code column (the code the editor reads).
                    Dim obj As DataRow() = _ds.Tables(0).Select("Code='" + EscapeQuote(_dr("Code").ToString) + "'")
                    If obj.Length > 0 Then
                        ' Because these lookups address the table by index, Tables.Count > 0 does
                        ' the job that Contains does in the other branches.
                        If _voidDs.Tables.Count > 0 Then
                            _voidDs.Tables(0).Rows.Remove(_dr)
                        End If
                    End If
                    obj = Nothing
                    GridViewVoidItemList.Focus()

                End If

                f.Dispose()
                f = Nothing

            Case co_Company
                Dim f As New XtraFrmCompanyProfile
                f.StartPosition = FormStartPosition.CenterScreen
                f.TableMode = ActionMode
                f.FocusedRow = _dr
                f.OriginalDs = _ds
                f.ShowDialog()


                If Not XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
                    ' Company profile rows are matched on Code in the table named by co_Company.
                    Dim obj As DataRow() = _ds.Tables(co_Company).Select("Code='" + EscapeQuote(_dr("Code").ToString) + "'")
                    If obj.Length > 0 Then

                        If _voidDs.Tables.Contains(co_Company) Then
                            _voidDs.Tables(co_Company).Rows.Remove(_dr)
                        End If
                    End If
                    obj = Nothing
                    GridViewVoidItemList.Focus()
                End If

                f.Dispose()
                f = Nothing
            Case co_Tax
                Dim f As New XtraFrmTaxScheme
                f.StartPosition = FormStartPosition.CenterScreen
                f.TableMode = ActionMode
                f.FocusedRow = _dr
                f.TableName = table
                f.OriginalDs = _ds
                f.ShowDialog()

                If Not XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
                    ' Tax schemes are matched on taxcode, and TableName is also passed to this
                    ' editor.
                    Dim obj As DataRow() = _ds.Tables(co_Tax).Select("taxcode='" + EscapeQuote(_dr("taxcode").ToString) + "'")
                    If obj.Length > 0 Then
                        If _voidDs.Tables.Contains(co_Tax) Then
                            _voidDs.Tables(co_Tax).Rows.Remove(_dr)
                        End If
                    End If
                    obj = Nothing
                    GridViewVoidItemList.Focus()
                End If


                f.Dispose()
                f = Nothing
            Case "department"
                Dim f As New XtraFrmCostCenter
                f.StartPosition = FormStartPosition.CenterScreen
                f.TableMode = ActionMode
                f.FocusedRow = _dr
                f.TableName = table
                f.OriginalDs = _ds
                f.ShowDialog()
                If Not XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
                    ' Cost centres use the department table, keyed by deptcode.
                    Dim obj As DataRow() = _ds.Tables("department").Select("deptcode='" + EscapeQuote(_dr("deptcode").ToString) + "'")

                    If obj.Length > 0 Then
                        If _voidDs.Tables.Contains("department") Then
                            _voidDs.Tables("department").Rows.Remove(_dr)
                        End If
                    End If
                    obj = Nothing
                    GridViewVoidItemList.Focus()
                End If


                f.Dispose()
                f = Nothing
            Case "itemcurrency"
                Dim f As New XtraFrmCurrency
                f.StartPosition = FormStartPosition.CenterScreen
                f.TableMode = ActionMode
                f.FocusedRow = _dr
                f.TableName = table
                f.OriginalDs = _ds
                f.ShowDialog()

                If Not XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageActiveList Then
                    ' The branch is selected by "itemcurrency", but both datasets are searched in
                    ' the "currencytype" table, keyed by currencycode.
                    Dim obj As DataRow() = _ds.Tables("currencytype").Select("currencycode='" + EscapeQuote(_dr("currencycode").ToString) + "'")
                    If obj.Length > 0 Then

                        If _voidDs.Tables.Contains("currencytype") Then
                            _voidDs.Tables("currencytype").Rows.Remove(_dr)
                        End If

                    End If
                    obj = Nothing
                    GridViewVoidItemList.Focus()
                End If

                f.Dispose()
                f = Nothing
        End Select


    End Sub

End Class
