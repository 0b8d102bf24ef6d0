' Handles pricing, tax and line editing on the sales order grid. Changing the price scheme
' reprices every row from that scheme and converts each price to the selling currency. Changing
' the tax scheme recalculates the net amount. Grid events pick the editor for each cell, filter
' the UOM list per row, validate quantities and discounts, and call Cal_Line_Total after each
' accepted change. The fields hold the last applied price scheme, the last tax scheme applied to
' the net amount, and the advanced search criteria kept between searches.
#Region "Imports"

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Imports System.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.XtraEditors

#End Region

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Price scheme ID last applied to the grid. It is 0 after prices are cleared. The price scheme
    ''' handler compares against it so that picking the same scheme again does not reprice.
    ''' </summary>
    Dim m_Price_Sch_ID As Integer
    ''' <summary>
    ''' Tax scheme last applied to the net amount. It is set only when the net amount box is not
    ''' empty.
    ''' </summary>
    Dim m_TaxSchemeID As String
    ''' <summary>
    ''' Search criteria shared with the advanced search dialog. Each call to ShowAdvancedSearch
    ''' replaces it with the dialog's result, so later searches start from the last result.
    ''' </summary>
    Dim m_objclsResult_AdvancedSearchSales As clsResultAdvancedSearchSales

#Region "Methods / Subroutine"

    ''' <summary>
    ''' Reprices every grid row. When EmptyThePrice is True, the stored scheme becomes 0 whatever
    ''' PriceSchemeID is, and each price is set to 0. Otherwise each price is looked up for the
    ''' row's item and UOM under PriceSchemeID. With no rows, only the stored ID changes.
    ''' </summary>
    Protected Sub UpdatePriceBasedOnPriceScheme(ByVal PriceSchemeID As Integer, ByVal EmptyThePrice As Boolean)
        If EmptyThePrice Then
            m_Price_Sch_ID = 0
        Else
            m_Price_Sch_ID = PriceSchemeID
        End If

        For i As Integer = 0 To gv.RowCount - 1
            ' Focus moves to each row in turn, so the last row is left focused when the loop ends.
            gv.FocusedRowHandle = i
            If Not EmptyThePrice Then
                gv.SetRowCellValue(i, gcItemPrice, GetItemUOMPrice(CAPP.DefaultDBSetting, gv.GetRowCellValue(i, gcItem).ToString, gv.GetRowCellValue(i, gcItemUOM).ToString, CAPP.UserId, PriceSchemeID))
            Else
                gv.SetRowCellValue(i, gcItemPrice, 0)
            End If
            ' Runs after the new price is written into the row, so the currency conversion works
            ' on the scheme price or on the zero.
            SalesComm.ConvertPriceToSellingCurrency(CAPP.DefaultDBSetting, glkCurrency.EditValue.ToString, gv.GetDataRow(i), CAPP.ExchangeRate, CAPP.UserID)
            Cal_Line_Total()
            gv.RefreshRow(i)
        Next

    End Sub

    ''' <summary>
    ''' m_objclsResult_AdvancedSearchSales must already hold an instance, because its properties are
    ''' set before the dialog runs. The current order number and customer seed the dialog.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        m_objclsResult_AdvancedSearchSales.SoNo = GetString(glkSONo.EditValue)
        m_objclsResult_AdvancedSearchSales.CustomerCode = GetString(glkSearchCustomer.EditValue)
        m_objclsResult_AdvancedSearchSales = XtraFrmAdvancedSearchS.ShowAdvancdSearch(m_objclsResult_AdvancedSearchSales)
        ' On cancel, the form's selections stay as they were. Otherwise the returned values are
        ' copied back to the lookups and a search runs through the Find button handler.
        If Not m_objclsResult_AdvancedSearchSales.Canceled Then
            glkSONo.EditValue = m_objclsResult_AdvancedSearchSales.SoNo
            glkSearchCustomer.EditValue = m_objclsResult_AdvancedSearchSales.CustomerCode
            btnFind_Click(Sender, Nothing)
        End If
    End Sub

#End Region

#Region "Handles Method"

    ''' <summary>
    ''' Accepts a salesperson name typed into the lookup that is not in its list. The text is added
    ''' as a new row of the lookup's DataTable, and the view is refreshed so the row can be shown.
    ''' </summary>
    Private Sub glkSalesInCharge_ProcessNewValue(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim dr As DataRow
        dr = TryCast(CType(glkSalesInCharge.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource, DataTable).NewRow
        dr(clsNewSalesOrder.Fields.SalesPerson.ToString) = e.DisplayValue.ToString
        TryCast(CType(glkSalesInCharge.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource, DataTable).Rows.Add(dr)
        glkSalesInCharge.Properties.View.RefreshData()
        ' Marks the typed value as handled, so the editor keeps the new entry instead of rejecting
        ' it.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' A Nothing value is ignored. Blank display text clears all prices. A scheme different from
    ''' m_Price_Sch_ID reprices all rows, for example from 3 to 5. Picking the stored scheme again
    ''' does nothing.
    ''' </summary>
    Private Sub glkPriceScheme_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If glkPriceScheme.EditValue Is Nothing Then Exit Sub

        If glkPriceScheme.Text.ToString.Trim = String.Empty Then
            UpdatePriceBasedOnPriceScheme(m_Price_Sch_ID, True)

        ElseIf m_Price_Sch_ID <> CInt(glkPriceScheme.EditValue) Then
            UpdatePriceBasedOnPriceScheme(CInt(glkPriceScheme.EditValue), False)
        End If
    End Sub

    ''' <summary>
    ''' A Nothing value is ignored. A blank scheme clears the transaction tax amount box and
    ''' recalculates the net amount.
    ''' </summary>
    Private Sub glkTaxScheme_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If glkTaxScheme.EditValue Is Nothing Then Exit Sub

        If glkTaxScheme.EditValue.ToString.Trim = String.Empty Then
            Me.txtTxnTaxAmount.Text = String.Empty
            CalculateNetAmount()
        Else
            ' The VIEW_AllTax entry goes through AddNewTaxSchemeOnTheFly before the net amount is
            ' updated.
            If glkTaxScheme.EditValue.ToString.Trim.Equals(VIEW_AllTax) Then
                AddNewTaxSchemeOnTheFly()
            End If

            UpdateTaxPriceIntoNetAmount(glkTaxScheme.EditValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Recalculates only when the net amount box has text. If it is blank, m_TaxSchemeID keeps its
    ''' previous value.
    ''' </summary>
    Protected Sub UpdateTaxPriceIntoNetAmount(ByVal TaxScheme As String)
        If Me.txtNetAmount.Text.Trim <> String.Empty Then
            CalculateNetAmount()
            m_TaxSchemeID = TaxScheme
        End If
    End Sub

    Protected Sub AddNewTaxSchemeOnTheFly()

    End Sub

    ''' <summary>
    ''' Chooses the in-place editor per cell by column field name. Negative row handles, such as
    ''' group rows, and columns not listed keep the column's default editor.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit

        If e.RowHandle >= 0 AndAlso Not e.Column Is Nothing Then
            If e.Column.FieldName = clsNewSalesOrderDetails.Fields.ItemUOM.ToString Then
                e.RepositoryItem = Me.gc.RepositoryItems(RepUOM.Name)
            ElseIf e.Column.FieldName = clsNewSalesOrderDetails.Fields.Price.ToString Then
                e.RepositoryItem = Me.gc.RepositoryItems(RepTextEdit.Name)
            ElseIf e.Column.FieldName = clsNewSalesOrderDetails.Fields.Cmd.ToString Then
                e.RepositoryItem = RepcmdDelete
            ElseIf e.Column.FieldName = clsNewSalesOrderDetails.Fields.Remark.ToString Then
                e.RepositoryItem = RepTextEdit
            ElseIf e.Column.FieldName = clsNewSalesOrderDetails.Fields.ItemMoreDesc.ToString Then
                e.RepositoryItem = RepMoreDesc
            End If
        End If

    End Sub

    ''' <summary>
    ''' Before the UOM editor opens, the UOMs of the focused row's item are loaded, if it has an
    ''' item code. RepUOM is then filtered to that row. The load comes first so the filter can use
    ''' it.
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor

        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            If Not gv.FocusedColumn Is Nothing Then
                Dim ColT As DevExpress.XtraGrid.Columns.GridColumn = gv.Columns(clsNewSalesOrderDetails.Fields.ItemUOM.ToString)
                If gv.FocusedColumn Is ColT Then
                    If gv.GetRowCellValue(gv.FocusedRowHandle, clsNewSalesOrderDetails.Fields.ItemCode.ToString).ToString.Trim <> String.Empty Then
                        Me.AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, clsNewSalesOrderDetails.Fields.ItemCode.ToString).ToString.Trim)
                    End If
                    Me.SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only quantity, price, discount amount, discount percent and item code changes trigger a line
    ''' total recalculation. Other columns pass through untouched.
    ''' </summary>
    Private Sub gv_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
        If e.Column.FieldName = clsNewSalesOrderDetails.Fields.Qty.ToString Or _
           e.Column.FieldName = clsNewSalesOrderDetails.Fields.Price.ToString Or _
           e.Column.FieldName = clsNewSalesOrderDetails.Fields.DiscAmt.ToString Or _
           e.Column.FieldName = clsNewSalesOrderDetails.Fields.DiscPercent.ToString Or _
           e.Column.FieldName = clsNewSalesOrderDetails.Fields.ItemCode.ToString Then

            ' A numeric quantity of zero or less is reported and cleared to DBNull. The line total
            ' is recalculated and the row refreshed, and the method returns early. A non-numeric
            ' quantity is not checked here and still reaches Cal_Line_Total.
            If e.Column.FieldName = clsNewSalesOrderDetails.Fields.Qty.ToString Then
                If IsNumeric(e.Value) Then
                    If e.Value.ToString.Trim <> String.Empty AndAlso CDbl(e.Value) <= 0 Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        gv.GetDataRow(e.RowHandle).Item(clsNewSalesOrderDetails.Fields.Qty.ToString) = DBNull.Value
                        Cal_Line_Total()
                        gv.RefreshRow(e.RowHandle)
                        Exit Sub
                    End If
                End If
            ElseIf e.Column.FieldName = clsNewSalesOrderDetails.Fields.ItemCode.ToString Then
                ' A customer quote price is looked up only when a customer is selected. Without
                ' one, the row keeps its current price.
                If GetString(glkCustomer.EditValue).Trim <> String.Empty Then
                    Me.UpdatePriceWhenChangedUOM(e.RowHandle)
                End If
            End If

            Cal_Line_Total()

        End If
    End Sub

    ''' <summary>
    ''' Sets the row's price from the selected customer's quoted prices. The query matches the row
    ''' item's ItemQuoteRef for its UOM, sorted by cost group and then newest arrival date. Single
    ''' quotes in the item code are doubled before being placed in the SQL text. An invalid handle
    ''' or an empty result leaves the price unchanged.
    ''' </summary>
    Protected Sub UpdatePriceWhenChangedUOM(ByVal rowhandle As Integer)

        If gv.IsValidRowHandle(rowhandle) Then
            Dim clsnewSalesOrder As New clsNewSalesOrder(CAPP.DefaultDBSetting)
            Dim dtQuoted As DataSet = clsnewSalesOrder.GetSOQuoteItemInfobyItemCodeByCustomer(CAPP.UserID, _
                                                                                         "where ItemQuoteRef = (Select ItemQuoteRef from tblitem where itemcode = '" & _
                                                                                         gv.GetRowCellValue(rowhandle, clsNewSalesOrderDetails.Fields.ItemCode.ToString).ToString.Replace("'", "''") & _
                                                                                         "') order by costgroup,arrivalDate desc ", _
                                                                                         glkCustomer.EditValue.ToString, _
                                                                                         gv.GetRowCellValue(rowhandle, clsNewSalesOrderDetails.Fields.ItemUOM.ToString).ToString)
            If dtQuoted.Tables.Count > 0 Then
                If dtQuoted.Tables(0).Rows.Count > 0 Then
                    ' For each quote row that is not deleted, every grid row is scanned. Whenever
                    ' any grid row has the quote's item and UOM, the target row's price, not the
                    ' scanned row's, is overwritten and converted. So the last matching quote in
                    ' query order decides the final price.
                    For Each drSQ As DataRow In dtQuoted.Tables(0).Rows
                        If drSQ.RowState <> DataRowState.Deleted Then
                            For j1 As Integer = 0 To gv.RowCount - 1
                                If gv.GetRowCellValue(j1, clsNewSalesOrderDetails.Fields.ItemCode.ToString).ToString.Equals(drSQ.Item(clsItemITO.Fields.ItemCode.ToString).ToString) _
                                AndAlso gv.GetRowCellValue(j1, clsNewSalesOrderDetails.Fields.ItemUOM.ToString).ToString.Equals(drSQ.Item(clsItemUOM.Fields.UOM.ToString).ToString) Then
                                    gv.GetDataRow(rowhandle).Item(clsNewSalesOrderDetails.Fields.Price.ToString) = drSQ.Item(clsSalesItem.Fields.UnitPrice.ToString)
                                    SalesComm.ConvertPriceToSellingCurrency(CAPP.DefaultDBSetting, glkCurrency.EditValue.ToString, gv.GetDataRow(rowhandle), CAPP.ExchangeRate, CAPP.UserID)
                                End If
                            Next
                        End If
                    Next
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the value being typed before it is committed. A negative quantity is refused, while
    ''' zero passes here and is cleared later in gv_CellValueChanged. An empty unit discount percent
    ''' becomes DBNull.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        If Not gv.FocusedColumn Is Nothing AndAlso gv.FocusedColumn.FieldName = clsNewSalesOrderDetails.Fields.Qty.ToString Then
            If Not e.Value Is Nothing AndAlso e.Value.ToString.Trim <> String.Empty AndAlso IsNumeric(e.Value) Then
                If CDbl(e.Value) < 0 Then
                    e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                    e.Valid = False
                End If
            End If
        ElseIf Not gv.FocusedColumn Is Nothing AndAlso gv.FocusedColumn.FieldName = clsNewSalesOrderDetails.Fields.UnitDiscPercent.ToString Then
            If e.Value.ToString = String.Empty Then
                e.Value = DBNull.Value
            End If
        ElseIf Not gv.FocusedColumn Is Nothing AndAlso gv.FocusedColumn.FieldName = clsNewSalesorderDetails.Fields.UnitDiscAmt.ToString Then
            If Not e.Value Is Nothing AndAlso e.Value.ToString.Trim <> String.Empty AndAlso IsNumeric(e.Value) Then
                If CDbl(e.Value) < 0 Then
                    e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                    e.Valid = False
                Else
                    Dim dblNewPrice As Double = GetDouble(e.Value)
                    Dim dblOldPrice As Double = GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, clsNewSalesOrderDetails.Fields.Price.ToString)) * GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, clsNewSalesOrderDetails.Fields.Qty.ToString))
                    Dim dblUnitDiscPercent As Double = GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, clsNewSalesOrderDetails.Fields.UnitDiscPercent.ToString))

                    If Math.Round(dblNewPrice, CAPP.DecimalPlace) > Math.Round(dblOldPrice, CAPP.DecimalPlace) Then
                        ' ask want to change tax scheme
                        Dim dg As DialogResult = XtraMessageBox.Show(LookAndFeel, "Price increased, do you want to change the tax scheme?", My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        ' Uses the percentage increase as a tax rate. For example, price 10 and
                        ' quantity 5 give 50; typing 55 gives (55 - 50) / 50 * 100 = 10. A
                        ' matching TaxValue row supplies the tax code. Declining, or an old amount
                        ' of 0, cancels the edit.
                        If dg = Windows.Forms.DialogResult.Yes AndAlso dblOldPrice <> 0 Then
                            Dim dblDiscPercentNew As Double = Math.Round((dblNewPrice - dblOldPrice) / dblOldPrice * 100, CAPP.DecimalPlace)
                            ' The percentage is formatted with the invariant culture, so the
                            ' filter always uses a period as the decimal separator, whatever the
                            ' user's locale.
                            Dim drTaxSchemeFilter As DataRow() = TryCast(RepTaxScheme.DataSource, DataTable).Select("TaxValue = " & dblDiscPercentNew.ToString(System.Globalization.CultureInfo.InvariantCulture) & "")

                            If drTaxSchemeFilter.Length > 0 Then
                                gv.SetFocusedRowCellValue(clsNewSalesOrderDetails.Fields.TaxCode.ToString, drTaxSchemeFilter(0).Item(clsTax.Fields.TaxCode.ToString).ToString)
                                gv.SetFocusedRowCellValue(clsNewSalesOrderDetails.Fields.PriceInclusive.ToString, DBNull.Value)
                                Cal_Line_Total()
                            Else
                                dg = XtraMessageBox.Show(LookAndFeel, "Tax scheme not found, do you want to add it? ", My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                                If dg = Windows.Forms.DialogResult.Yes Then

                                    ' Without the add privilege, the user is told and the method
                                    ' returns. Because e.Valid is left unchanged, the typed value
                                    ' is still accepted, but no tax code is set.
                                    If CAPP.Privileges.IsPrivilegesCodeAllowed(PC_TaxSchemesADD) = False Then
                                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_PrvNotAllowAdd, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If

                                    ' The new scheme is added to the lookup's table and accepted,
                                    ' so later filters in this session find it without reloading.
                                    ' The row then uses its code.
                                    Dim tscheme As clsTaxScheme.TaxSchemeTable = clsTaxScheme.AddTaxOnFly(CAPP.DefaultDBSetting, dblDiscPercentNew)
                                    Dim drNew As DataRow = TryCast(RepTaxScheme.DataSource, DataTable).NewRow
                                    With tscheme
                                        drNew(clsTax.Fields.TaxCode.ToString) = .strTaxCode
                                        drNew(clsTax.Fields.TaxDesc.ToString) = .strTaxDesc
                                        drNew(clsTax.Fields.TaxValue.ToString) = .dblValue.ToString
                                    End With
                                    TryCast(RepTaxScheme.DataSource, DataTable).Rows.Add(drNew)
                                    TryCast(RepTaxScheme.DataSource, DataTable).AcceptChanges()

                                    gv.SetFocusedRowCellValue(clsNewSalesOrderDetails.Fields.TaxCode.ToString, tscheme.strTaxCode)
                                    gv.SetFocusedRowCellValue(clsNewSalesOrderDetails.Fields.PriceInclusive.ToString, DBNull.Value)
                                    Cal_Line_Total()

                                Else
                                    '' back to original value
                                    e.ErrorText = ""
                                    ' An empty error text with Valid set to False refuses the
                                    ' value without showing an error message.
                                    e.Valid = False
                                    Exit Sub
                                End If
                            End If
                        Else
                            e.ErrorText = ""
                            e.Valid = False
                            Exit Sub
                        End If
                    ElseIf Math.Round(dblNewPrice, CAPP.DecimalPlace) < Math.Round(dblOldPrice, CAPP.DecimalPlace) Then
                        ' change disc%
                        Dim dblDiscPercentNew As Double = GetDouble(IIf(GetDouble(gv.GetFocusedRowCellValue(clsNewSalesOrderDetails.Fields.UnitDiscPercent.ToString)) > 0, (dblOldPrice - dblNewPrice) / dblOldPrice * 100, (dblOldPrice - dblNewPrice) / dblOldPrice * 100))
                        gv.SetFocusedRowCellValue(clsNewSalesOrderDetails.Fields.UnitDiscPercent.ToString, dblDiscPercentNew)
                        gv.SetFocusedRowCellValue(clsNewSalesOrderDetails.Fields.PriceInclusive.ToString, DBNull.Value)
                        Cal_Line_Total()
                    ElseIf Math.Round(dblNewPrice, CAPP.DecimalPlace) = Math.Round(dblOldPrice, CAPP.DecimalPlace) Then
                        gv.SetFocusedRowCellValue(clsNewSalesOrderDetails.Fields.UnitDiscPercent.ToString, DBNull.Value)
                        gv.SetFocusedRowCellValue(clsNewSalesOrderDetails.Fields.PriceInclusive.ToString, DBNull.Value)
                        Cal_Line_Total()
                    End If
                End If
            End If
        End If
    End Sub

#End Region

End Class
