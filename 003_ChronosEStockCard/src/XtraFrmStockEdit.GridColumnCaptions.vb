' Relabels the stock-edit grid's column headers in two passes. The first pass gives a fixed list
' of columns a caption equal to their own field name. The second pass walks every grid column,
' turns on header word wrap, and replaces the caption with the "FldCaption" of the first row in
' the first table of DsTblMapping whose "TblName" equals the column's field name. DsTblMapping
' must be filled with that table before SetGridColumnCaptions runs.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Source of display captions: only Tables(0) is read, and each row is expected to carry
    ''' "TblName" (matched against a grid column's FieldName) and "FldCaption" (the header text to
    ''' show).
    ''' </summary>
    Private DsTblMapping As System.Data.DataSet

    ''' <summary>
    ''' The hard-coded block sets the fallback caption, so a listed column with no mapping row still
    ''' shows its raw field name. The mapping loop then overrides it where a row exists. Swapping
    ''' the two blocks would let the fallback overwrite the mapped captions.
    ''' </summary>
    Private Sub SetGridColumnCaptions()

        ' Shows the wait cursor while the nested loop below scans the mapping table once per
        ' column; it is set back at the end of the method.
        Me.Cursor = Cursors.WaitCursor
        ' Here, we are modifying the captions of particular columns.

        gvStockEdit.Columns("STE_ENTERED").Caption = "STE_ENTERED"
        gvStockEdit.Columns("STE_REFDOC").Caption = "STE_REFDOC"
        gvStockEdit.Columns("STE_REFSERIAL").Caption = "STE_REFSERIAL"
        gvStockEdit.Columns("STE_QTY").Caption = "STE_QTY"
        gvStockEdit.Columns("STE_BALANCE").Caption = "STE_BALANCE"
        gvStockEdit.Columns("STE_NOTES").Caption = "STE_NOTES"
        gvStockEdit.Columns("STE_REFSERIAL2").Caption = "STE_REFSERIAL2"
        gvStockEdit.Columns("STE_REFTYPE").Caption = "STE_REFTYPE"
        gvStockEdit.Columns("STE_DOCTYPE").Caption = "STE_DOCTYPE"
        gvStockEdit.Columns("STE_SERLOTCODE").Caption = "STE_SERLOTCODE"
        gvStockEdit.Columns("STE_SERLOTEXPIRY").Caption = "STE_SERLOTEXPIRY"
        gvStockEdit.Columns("STV_QTY").Caption = "STV_QTY"
        gvStockEdit.Columns("STV_COST_BASECURRENCY").Caption = "STV_COST_BASECURRENCY"
        gvStockEdit.Columns("STV_DISC").Caption = "STV_DISC"
        gvStockEdit.Columns("STK_MODE").Caption = "STK_MODE"
        gvStockEdit.Columns("STK_CODE").Caption = "STK_CODE"
        gvStockEdit.Columns("STK_SERIALNO").Caption = "STK_SERIALNO"
        gvStockEdit.Columns("STK_LOT_CODE").Caption = "STK_LOT_CODE"
        gvStockEdit.Columns("STK_LOT_EXPIRY").Caption = "STK_LOT_EXPIRY"
        gvStockEdit.Columns("STK_NAME").Caption = "STK_NAME"
        gvStockEdit.Columns("STK_NAME2").Caption = "STK_NAME2"
        gvStockEdit.Columns("STK_BARCODE").Caption = "STK_BARCODE"
        gvStockEdit.Columns("STK_NATURE").Caption = "STK_NATURE"
        gvStockEdit.Columns("STK_SALES_PRICE_EX").Caption = "STK_SALES_PRICE_EX"
        gvStockEdit.Columns("STK_SALES_TAX_CODE").Caption = "STK_SALES_TAX_CODE"
        gvStockEdit.Columns("STK_SALES_TAX_AMT").Caption = "STK_SALES_TAX_AMT"
        gvStockEdit.Columns("STK_SALES_PRICE_INC").Caption = "STK_SALES_PRICE_INC"
        gvStockEdit.Columns("STK_SALESPERSON_COMM").Caption = "STK_SALESPERSON_COMM"
        gvStockEdit.Columns("STK_CONTRACTOR_COMM").Caption = "STK_CONTRACTOR_COMM"
        gvStockEdit.Columns("STK_PO_PRICE_EX").Caption = "STK_PO_PRICE_EX"
        gvStockEdit.Columns("STK_PO_DISC").Caption = "STK_PO_DISC"
        gvStockEdit.Columns("STK_UOM_ON_PURCHASE").Caption = "STK_UOM_ON_PURCHASE"
        gvStockEdit.Columns("STK_UOM_CONV_REF").Caption = "STK_UOM_CONV_REF"
        gvStockEdit.Columns("STK_BINNO").Caption = "STK_BINNO"
        gvStockEdit.Columns("STK_REORDER_QTY").Caption = "STK_REORDER_QTY"
        gvStockEdit.Columns("STK_MIN_QTY").Caption = "STK_MIN_QTY"
        gvStockEdit.Columns("STK_MAX_QTY").Caption = "STK_MAX_QTY"
        gvStockEdit.Columns("STK_QTY_TYPE").Caption = "STK_QTY_TYPE"
        gvStockEdit.Columns("STK_REORD_SERVICE_DAY").Caption = "STK_REORD_SERVICE_DAY"
        gvStockEdit.Columns("STK_WARRANTY_PERIOD").Caption = "STK_WARRANTY_PERIOD"
        gvStockEdit.Columns("STK_INCOME_ACCT").Caption = "STK_INCOME_ACCT"
        gvStockEdit.Columns("STK_COS_ACCT").Caption = "STK_COS_ACCT"
        gvStockEdit.Columns("STK_ASSET_ACCT").Caption = "STK_ASSET_ACCT"
        gvStockEdit.Columns("STK_GROUP").Caption = "STK_GROUP"
        gvStockEdit.Columns("STK_SUBGROUP").Caption = "STK_SUBGROUP"
        gvStockEdit.Columns("STK_SUBGROUP2").Caption = "STK_SUBGROUP2"
        gvStockEdit.Columns("STK_SUPPLIER").Caption = "STK_SUPPLIER"
        gvStockEdit.Columns("STK_SUPPLIER_CODE").Caption = "STK_SUPPLIER_CODE"
        gvStockEdit.Columns("STK_SUPPLIER_STOCK_CODE").Caption = "STK_SUPPLIER_STOCK_CODE"
        gvStockEdit.Columns("STK_SUPPLIER2").Caption = "STK_SUPPLIER2"
        gvStockEdit.Columns("STK_SUPPLIER_CODE2").Caption = "STK_SUPPLIER_CODE2"
        gvStockEdit.Columns("STK_SUPPLIER_STOCK_CODE2").Caption = "STK_SUPPLIER_STOCK_CODE2"
        gvStockEdit.Columns("STK_SUPPLIER3").Caption = "STK_SUPPLIER3"
        gvStockEdit.Columns("STK_SUPPLIER_CODE3").Caption = "STK_SUPPLIER_CODE3"
        gvStockEdit.Columns("STK_SUPPLIER_STOCK_CODE3").Caption = "STK_SUPPLIER_STOCK_CODE3"
        gvStockEdit.Columns("STK_LEAD_DAY").Caption = "STK_LEAD_DAY"
        gvStockEdit.Columns("STK_DISPLAY_UOM").Caption = "STK_DISPLAY_UOM"
        gvStockEdit.Columns("STK_DOC_UOM").Caption = "STK_DOC_UOM"
        gvStockEdit.Columns("STK_DOC_UOM_SALES_RATIO").Caption = "STK_DOC_UOM_SALES_RATIO"
        gvStockEdit.Columns("STK_DOC_UOM_PUR_RATIO").Caption = "STK_DOC_UOM_PUR_RATIO"
        gvStockEdit.Columns("STK_DEFAULT_TAX_CODE").Caption = "STK_DEFAULT_TAX_CODE"
        gvStockEdit.Columns("STK_COST_BASECURRENCY").Caption = "STK_COST_BASECURRENCY"
        gvStockEdit.Columns("STK_DOCCURR_CODE").Caption = "STK_DOCCURR_CODE"
        gvStockEdit.Columns("STK_SUPPLIER4").Caption = "STK_SUPPLIER4"
        gvStockEdit.Columns("STK_SUPPLIER_CODE4").Caption = "STK_SUPPLIER_CODE4"
        gvStockEdit.Columns("STK_SUPPLIER_STOCK_CODE4").Caption = "STK_SUPPLIER_STOCK_CODE4"
        gvStockEdit.Columns("STK_SUPPLIER5").Caption = "STK_SUPPLIER5"
        gvStockEdit.Columns("STK_SUPPLIER_CODE5").Caption = "STK_SUPPLIER_CODE5"
        gvStockEdit.Columns("STK_SUPPLIER_STOCK_CODE5").Caption = "STK_SUPPLIER_STOCK_CODE5"
        gvStockEdit.Columns("STK_SUP_DOCCURR_CODE1").Caption = "STK_SUP_DOCCURR_CODE1"

        ' Runs over all columns, not just the ones listed above, so a mapping row can also relabel
        ' a column that has no hard-coded caption. A column with neither keeps the caption it
        ' already had.
        For intColumn As Integer = 0 To gvStockEdit.Columns.Count - 1
            ' Wrapping lets long mapped captions break onto several header lines instead of being
            ' cut off at the column width.
            gvStockEdit.Columns(intColumn).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            ' Linear search: with C columns and R mapping rows this costs up to C×R comparisons.
            ' If the table has zero rows, the loop body never runs and every caption stays as set
            ' above.
            For Intx As Integer = 0 To Me.DsTblMapping.Tables(0).Rows.Count - 1
                ' Compares the row's "TblName" text with the column's FieldName. For example, a
                ' row with TblName "STK_CODE" matches the column bound to STK_CODE, and its
                ' FldCaption replaces the "STK_CODE" caption set earlier.
                If Me.DsTblMapping.Tables(0).Rows(Intx)("TblName").ToString = gvStockEdit.Columns(intColumn).FieldName Then
                    gvStockEdit.Columns(intColumn).Caption = Me.DsTblMapping.Tables(0).Rows(Intx)("FldCaption").ToString
                    ' Leaves only the inner row loop, so when several rows share the same TblName
                    ' the first one wins and later duplicates are ignored. The outer loop then
                    ' continues with the next column.
                    Exit For
                End If
            Next
        Next

        ' Puts back the normal cursor once every column has been processed.
        Me.Cursor = Cursors.Default

    End Sub


End Class
