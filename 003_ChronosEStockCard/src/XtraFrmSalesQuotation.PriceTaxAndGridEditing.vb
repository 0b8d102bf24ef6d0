' Handles pricing, tax and line editing for the quotation's item grid (gv). Choosing a price
' scheme re-prices every row through UpdatePriceBasedOnPriceScheme, and choosing a tax scheme
' recalculates the net amount. Grid events pick an editor for each column, filter the UOM choices,
' recompute line totals and re-price a row when its UOM changes. Unit price validation compares
' the typed price with the row's reference price and turns the gap into a tax scheme when the
' price is higher, or a discount percentage when it is lower. mdlPriceSchemeIDNo is shared by the
' re-pricing routine and the price scheme handler so a scheme that is already applied is not
' applied again.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting


Partial Public Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Price scheme currently applied to the grid, or 0 after prices were emptied.
    ''' glkPriceScheme_EditValueChanged compares against it to skip re-pricing when the same scheme
    ''' is picked again.
    ''' </summary>
    Private mdlPriceSchemeIDNo As Integer

    ''' <summary>
    ''' Tax scheme last applied to the net amount. UpdateTaxPriceIntoNetAmount changes it only when
    ''' the net amount box is not blank, so otherwise it keeps its previous value.
    ''' </summary>
    Private mstrTaxSchemeSet As String

    ''' <summary>
    ''' Kept between calls so the advanced search dialog opens with the criteria of the previous
    ''' search, updated with the current search boxes.
    ''' </summary>
    Private mrsAdvSearchResult As New clsResultAdvancedSearchSales


    ''' <summary>
    ''' Re-prices every grid row from a price scheme, or zeroes every price when EmptyThePrice is
    ''' True. The scheme ID is ignored in that case and the stored ID becomes 0.
    ''' </summary>
    Protected Sub UpdatePriceBasedOnPriceScheme(ByVal PriceSchemeID As Integer, _
                                                 ByVal EmptyThePrice As Boolean)
        If EmptyThePrice Then
            mdlPriceSchemeIDNo = 0
        Else
            mdlPriceSchemeIDNo = PriceSchemeID
        End If

        ' Each row is focused in turn, and its line total is recalculated and the row repainted
        ' inside the loop. Totals therefore stay consistent even though prices change one row at a
        ' time.
        For intX As Integer = 0 To gv.RowCount - 1
            gv.FocusedRowHandle = intX
            If Not EmptyThePrice Then
                ' The price comes from GetItemUOMPrice for the row's item and UOM under the chosen
                ' scheme, taking the GST flag into account.
                gv.SetRowCellValue(intX, gcItemPrice, _
                                   GetItemUOMPrice(goCstd3, gv.GetRowCellValue(intX, gcItem).ToString, _
                                                   gv.GetRowCellValue(intX, gcItemUOM).ToString, _
                                                   mdtGSTEnabledFlag, PriceSchemeID))

                Console.WriteLine(GetItemUOMPrice(goCstd3, gv.GetRowCellValue(intX, gcItem).ToString, _
                                                              gv.GetRowCellValue(intX, gcItemUOM).ToString, _
                                                              mdtGSTEnabledFlag, PriceSchemeID))
            Else
                gv.SetRowCellValue(intX, gcItemPrice, 0)
            End If

            ' Runs for both branches, so a zeroed price is also pushed through the
            ' selling-currency conversion of the row's data.
            ConvertPriceToSellingCurrency(goCstd3, glkCurrency.EditValue.ToString, gv.GetDataRow(intX), mstrHomeCurrencyCode, mdtGSTEnabledFlag)
            Console.WriteLine(gv.GetRowCellValue(intX, "sprice_fc"))
            Cal_Line_Total()
            gv.RefreshRow(intX)
        Next

    End Sub
    ''' <summary>
    ''' Seeds the stored criteria with the current SO number and customer, then shows the dialog.
    ''' The stored criteria are replaced by whatever the dialog returns, even when it is canceled.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As System.Object)
        mrsAdvSearchResult.SoNo = GetString(txtSearchSoNo.EditValue)
        mrsAdvSearchResult.CustomerCode = GetString(glkSearchCustomer.EditValue)
        mrsAdvSearchResult = XtraFrmAdvancedSearchS.ShowAdvancdSearch(mrsAdvSearchResult)
        If Not mrsAdvSearchResult.Canceled Then
            txtSearchSoNo.Text = mrsAdvSearchResult.SoNo
            glkSearchCustomer.EditValue = mrsAdvSearchResult.CustomerCode
            ' The customer change handler is invoked directly with no event args, so the search
            ' reruns with the values the dialog returned.
            glkSearchCustomer_EditValueChanged(Sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user type a salesperson name that is not in the list. A new row holding that name
    ''' is appended to the lookup's DataTable and the view is refreshed. Setting Handled tells the
    ''' editor the typed value is now valid.
    ''' </summary>
    Private Sub glkSalesInCharge_ProcessNewValue(ByVal sender As Object, _
                                 ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim tNew As DataRow = TryCast(CType(Me.glkSalesInCharge.Properties, RepositoryItemLookUpEditBase).DataSource, DataTable).NewRow()

        tNew(clsSalesInCharge.C_strSalesInChargeNAME) = e.DisplayValue.ToString
        TryCast(CType(Me.glkSalesInCharge.Properties, RepositoryItemLookUpEditBase).DataSource, DataTable).Rows.Add(tNew)
        Me.glkSalesInCharge.Properties.View.RefreshData()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Nothing is ignored, and a blank value empties all prices. A numeric value equal to the
    ''' scheme already applied (for example 3 when mdlPriceSchemeIDNo is 3) does nothing, so rows
    ''' are not re-priced needlessly.
    ''' </summary>
    Private Sub glkPriceScheme_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If glkPriceScheme.EditValue Is Nothing Then
            Exit Sub
        End If
        If glkPriceScheme.EditValue.ToString.Trim = String.Empty Then
            ' The current ID is passed only to fill the parameter; with EmptyThePrice True it is
            ' discarded and reset to 0.
            UpdatePriceBasedOnPriceScheme(mdlPriceSchemeIDNo, True)
        Else
            If mdlPriceSchemeIDNo = CType(glkPriceScheme.EditValue, Integer) Then
                Exit Sub
            Else
                UpdatePriceBasedOnPriceScheme(CType(glkPriceScheme.EditValue, Integer), False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank tax scheme clears the tax amount text and recalculates the net amount without tax,
    ''' then returns early. Any other value updates the net amount with that scheme.
    ''' </summary>
    Private Sub glkTaxScheme_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If glkTaxScheme.EditValue Is Nothing Then
            Exit Sub
        End If

        If glkTaxScheme.EditValue.ToString.Trim = String.Empty Then
            txtTxnTaxAmount.Text = String.Empty
            CalculateNetAmount()
            Exit Sub
        Else

            ' The value matching AddSalesTax.C_XtraNewGSTRate marks a request to create a tax
            ' scheme rather than an existing code. That value is still passed to
            ' UpdateTaxPriceIntoNetAmount afterwards.
            If glkTaxScheme.EditValue.ToString.Trim.Equals(AddSalesTax.C_XtraNewGSTRate) Then
                AddNewTaxSchemeOnTheFly()
            End If


        End If

        UpdateTaxPriceIntoNetAmount(glkTaxScheme.EditValue.ToString)

    End Sub

    ''' <summary>
    ''' When the net amount box is blank there is nothing to recalculate, so neither the amount nor
    ''' mstrTaxSchemeSet changes.
    ''' </summary>
    Protected Sub UpdateTaxPriceIntoNetAmount(ByVal TaxScheme As String)

        If txtNetAmount.Text.Trim <> String.Empty Then
            CalculateNetAmount()
            mstrTaxSchemeSet = TaxScheme
        End If


    End Sub

    Protected Sub AddNewTaxSchemeOnTheFly()

    End Sub


    ''' <summary>
    ''' Chooses the in-place editor for each cell of a data row. Negative row handles, such as group
    ''' rows, keep their default editor, as do columns not listed here.
    ''' </summary>
    Private Sub GridView1_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        If e.RowHandle >= 0 AndAlso Not e.Column Is Nothing Then
            If e.Column.FieldName = gcItemUOM.FieldName Then
                e.RepositoryItem = gc.RepositoryItems("RepUOM")
            ElseIf e.Column.FieldName = gcItemPrice.FieldName Then
                e.RepositoryItem = gc.RepositoryItems("repCurrency")
                Return
            ElseIf e.Column.FieldName = gcItemUnitPrice.FieldName Then
                e.RepositoryItem = RepTextEdit
                Return
            ElseIf e.Column.FieldName = gcItemDesc.FieldName Then
                e.RepositoryItem = RepMoreDesc
                Return
            End If
        End If

    End Sub


    ''' <summary>
    ''' Before the UOM cell opens, the item's UOMs are loaded into the hash table when the row has
    ''' an item code. The RepUOM filter is applied to the row either way, so the dropdown offers
    ''' only UOMs valid for that item.
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles gv.ShowingEditor
        If gv.IsValidRowHandle(gv.FocusedRowHandle) = False Then
            Exit Sub
        End If
        If gv.FocusedColumn Is Nothing Then
            Exit Sub
        ElseIf gv.FocusedColumn Is gv.Columns("UOM") Then
            If gv.GetRowCellValue(gv.FocusedRowHandle, "ITEM_CODE").ToString.Trim <> String.Empty Then
                AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, "ITEM_CODE").ToString.Trim)
            End If


            SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)
        End If

    End Sub

    ''' <summary>
    ''' Only quantity, discount, unit price, UOM and on-hand edits affect the line total, so only
    ''' these trigger Cal_Line_Total.
    ''' </summary>
    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
        If e.Column.FieldName = gcItemOnHand.FieldName Or _
           e.Column.FieldName = "DISCOUNT" Or _
           e.Column.FieldName = gcItemUnitPrice.FieldName Or _
           e.Column.FieldName = gcItemUOM.FieldName Or _
           e.Column.FieldName = gcItemQuantity.FieldName Then
            If e.Column.FieldName = gcItemQuantity.FieldName Then
                If IsNumeric(e.Value) Then
                    ' A quantity of zero or less, for example 0 or -2, is rejected with a message.
                    ' The unit price is cleared to DBNull and the total recalculated, and the
                    ' early exit skips the recalculation at the end. Non-numeric quantities are
                    ' not checked here and go straight to the recalculation.
                    If e.Value.ToString.Trim <> String.Empty AndAlso CDbl(e.Value) <= 0 Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        gv.GetDataRow(e.RowHandle).Item(gcItemUnitPrice.FieldName) = DBNull.Value
                        Cal_Line_Total()
                        gv.RefreshRow(e.RowHandle)
                        Exit Sub
                    End If
                End If
            ElseIf e.Column.FieldName = gcItemUOM.FieldName Then
                ' A UOM change re-prices the row from the customer's price list only once a
                ' customer is selected, because the lookup needs the customer code.
                If GetString(GlkCustomer.EditValue).Trim <> String.Empty Then
                    Call UpdatePriceWhenChangedUOM(e.RowHandle)
                End If
            End If
            Cal_Line_Total()
        End If
    End Sub

    ''' <summary>
    ''' Fetches customer-specific prices for the row's item, filtered to its UOM. Every grid row is
    ''' scanned for a match on item code and UOM, and each match writes the price to the row given
    ''' by rowhandle and converts it to the selling currency. The scan is not limited to that row.
    ''' </summary>
    Protected Sub UpdatePriceWhenChangedUOM(ByVal rowhandle As Integer)
        If gv.IsValidRowHandle(rowhandle) = False Then
            Exit Sub
        End If

        Dim clsSC As New clsSalesQuotation(goCstd3)
        ' The UOM code is placed between Quote.C_DBQuoteNull delimiters to form the ITEM_UOM_CODE
        ' filter expression.
        Dim dsPriceInfo As DataSet = clsSC.GetSOQuoteItemInfobyItemCodeByCustomer(mdtGSTEnabledFlag, "ITEM_UOM_CODE=" + Quote.C_DBQuoteNull + gv.GetRowCellValue(rowhandle, gcItemUOM).ToString + Quote.C_DBQuoteNull, GlkCustomer.EditValue.ToString, gv.GetRowCellValue(rowhandle, gcItem).ToString)

        If dsPriceInfo.Tables.Count > 0 AndAlso dsPriceInfo.Tables(0).Rows.Count > 0 Then
            For Each drR As DataRow In dsPriceInfo.Tables(0).Rows
                ' Deleted rows in the result are skipped, because reading their fields would fail.
                If Not drR.RowState = DataRowState.Deleted Then
                    For intX As Integer = 0 To gv.RowCount - 1
                        If gv.GetRowCellValue(intX, gcItemCode.FieldName).ToString.Equals(drR.Item(clsItemUOM.C_STRITEMCODE).ToString) Then
                            If gv.GetRowCellValue(intX, gcItemUOM.FieldName).ToString.Equals(drR.Item(clsItemUOM.C_STRITEMUOMCODE).ToString) Then
                                gv.GetDataRow(rowhandle).Item(gcItemUnitPrice.FieldName) = drR.Item(clsItemUOM.C_DBLITEMUOMPRICE)
                                ConvertPriceToSellingCurrency(goCstd3, glkCurrency.EditValue.ToString, gv.GetDataRow(rowhandle), mstrHomeCurrencyCode, mdtGSTEnabledFlag)
                            End If
                        End If
                    Next
                Else
                    Continue For
                End If
            Next
        End If

    End Sub



    ''' <summary>
    ''' Validates grid edits before they are committed. Negative discounts and unit prices are
    ''' rejected, a blank remark is stored as DBNull, and a unit price that differs from the
    ''' reference price is turned into a tax scheme or a discount.
    ''' </summary>
    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, _
                                           ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) _
                                           Handles gv.ValidatingEditor

        If Not gv.FocusedColumn Is Nothing Then
            If gv.FocusedColumn.FieldName = gcItemDiscount.FieldName Then
                If Not e.Value Is Nothing AndAlso _
                            e.Value.ToString.Trim <> String.Empty AndAlso _
                            IsNumeric(e.Value) Then
                    If CDbl(e.Value) < 0 Then
                        e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                        e.Valid = False
                    End If
                End If

            ElseIf Not gv.FocusedColumn Is Nothing AndAlso _
                   gv.FocusedColumn.FieldName = "ITEM_REMARKS" Then
                If e.Value.ToString = String.Empty Then
                    e.Value = DBNull.Value
                End If

            ElseIf Not gv.FocusedColumn Is Nothing AndAlso _
                   gv.FocusedColumn.FieldName = gcItemUnitPrice.FieldName Then
                If Not e.Value Is Nothing AndAlso _
                            e.Value.ToString.Trim <> String.Empty AndAlso _
                            IsNumeric(e.Value) Then
                    If CDbl(e.Value) < 0 Then
                        e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                        e.Valid = False
                        Exit Sub
                    End If

                    ' strOldPrice holds the price just typed, and strNewPrice is the reference
                    ' price: the row's item price multiplied by the numeric value of its UOM cell.
                    ' Both are rounded to mintCnt decimals before comparing. Non-numeric unit
                    ' price text skips all of this.
                    Dim strOldPrice As Double = GetDouble(e.Value)
                    Dim strNewPrice As Double = GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, gcItemPrice)) * _
                               GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, gcItemUOM))
                    Dim dblUDFPrice As Double = GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, gcItemUnitPrice))
                    ' A typed price above the reference needs confirmation, and No is the default
                    ' button. When the reference is 0, any positive price matches none of the
                    ' three branches and is accepted unchanged.
                    If Math.Round(strOldPrice, mintCnt) > Math.Round(strNewPrice, mintCnt) AndAlso strNewPrice <> 0 Then

                        Dim strResult As DialogResult = XtraMessageBox.Show(LookAndFeel, _
                                                                              Msg_NOT_ALLOW_LOWER_UNITPRICE, _
                                                                              My.Resources.Msg_Title_QUES, _
                                                                              MessageBoxButtons.YesNo, _
                                                                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If strResult = Windows.Forms.DialogResult.Yes Then
                            ' New price is bigger so increase the tax amount or raise a new taxamount 
                            Dim dblPct As Double = Math.Round(((strOldPrice - strNewPrice) / strNewPrice * 100), mintCnt)
                            Dim TaxRow() As DataRow = TryCast(RepTaxScheme.DataSource, DataTable).Select("TaxSchemeCode='" + dblPct.ToString + "'")
                            If TaxRow.Length > 0 Then
                                ' The tax amount column holds a tax scheme code. Any discount is
                                ' cleared so the line is not both marked up and discounted.
                                gv.SetFocusedRowCellValue(gcItemTaxAmount, TaxRow(0).Item("TaxSchemeCode").ToString)
                                gv.SetFocusedRowCellValue(gcItemDiscount, DBNull.Value)
                                Cal_Line_Total()
                            Else

                                strResult = XtraMessageBox.Show(LookAndFeel, _
                                                                Msg_TAXRATE_NOT_AVAILABLE, _
                                                                My.Resources.Msg_Title_QUES, _
                                                                MessageBoxButtons.YesNo, _
                                                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                                If strResult = Windows.Forms.DialogResult.Yes Then


                                    ' Creating a tax scheme needs the C_strUserPrivilegeCODE
                                    ' privilege. Without it the message is shown and the method
                                    ' exits without marking the edit invalid, so the typed price
                                    ' stays with no tax applied.
                                    If Not goCurrentUser.IsPrivilegesCodeAllowed(C_strUserPrivilegeCODE) Then

                                        XtraMessageBox.Show(LookAndFeel,
                                                            Msg_PRIVILEGELEVEL_NOT_ALLOW_FOR_CURRENCY, _
                                                            My.Resources.Msg_Title_INFO, _
                                                            MessageBoxButtons.OK, _
                                                            MessageBoxIcon.Information)

                                        Exit Sub
                                    End If



                                    ' Creates a tax scheme at the markup percentage, then adds it
                                    ' to RepTaxScheme's table so the grid's tax editor can display
                                    ' the new code at once.
                                    Dim txSch As clsTaxScheme.TaxSchemeTable = clsTaxScheme.AddTaxOnFly(goCstd3, dblPct, , Nothing, Nothing)


                                    Dim rsDRTW As DataRow = TryCast(RepTaxScheme.DataSource, DataTable).NewRow()

                                    rsDRTW(C_strTaxSchemeCode) = txSch.strTaxCode
                                    rsDRTW(C_strTaxSchemeName) = txSch.strTaxDesc
                                    rsDRTW(C_DBLTAXRATE) = txSch.dblValue.ToString
                                    TryCast(RepTaxScheme.DataSource, DataTable).Rows.Add(rsDRTW)

                                    ' AcceptChanges leaves the added row unchanged rather than
                                    ' added in the lookup table.
                                    TryCast(RepTaxScheme.DataSource, DataTable).AcceptChanges()
                                    gv.SetFocusedRowCellValue(gcItemTaxAmount, txSch.strTaxCode)
                                    gv.SetFocusedRowCellValue(gcItemDiscount, DBNull.Value)
                                    Cal_Line_Total()

                                Else

                                    ' A single-space error text with Valid False rejects the entry
                                    ' and keeps the editor open. A blank text might not count as
                                    ' an error message.
                                    e.ErrorText = " "
                                    e.Valid = False
                                    Exit Sub

                                End If

                            End If

                        Else

                            ' Declining the higher price rejects the edit in the same way, so the
                            ' user must enter another value.
                            e.ErrorText = " "
                            e.Valid = False
                            Exit Sub

                        End If

                    ElseIf Math.Round(strOldPrice, mintCnt) < Math.Round(strNewPrice, mintCnt) Then

                        ' Discount is the shortfall as a percentage of the reference. A reference
                        ' of 100 and a typed price of 80 give 20. The reference is always above 0
                        ' here, because negative prices were rejected earlier. Any tax scheme on
                        ' the line is cleared.
                        Dim dblDiscount As Double = GetDouble(IIf(GetDouble(gv.GetFocusedRowCellValue(gcItemTaxAmount)) > 0, _
                               (strNewPrice - strOldPrice) / strNewPrice * 100, _
                               (strNewPrice - strOldPrice) / strNewPrice * 100))

                        gv.SetFocusedRowCellValue(gcItemDiscount, dblDiscount)
                        gv.SetFocusedRowCellValue(gcItemTaxAmount, DBNull.Value)

                        Cal_Line_Total()

                    ElseIf Math.Round(strOldPrice, mintCnt) = Math.Round(strNewPrice, mintCnt) Then
                        ' A price equal to the reference removes both the discount and the tax
                        ' scheme from the line.
                        gv.SetFocusedRowCellValue(gcItemDiscount, DBNull.Value)
                        gv.SetFocusedRowCellValue(gcItemTaxAmount, DBNull.Value)
                        Cal_Line_Total()
                    End If

                End If
            End If
        End If

    End Sub

End Class
