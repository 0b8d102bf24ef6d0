Namespace Global.Chronos.Localization

    ''' <summary>
    ''' Field names of the packing list's line grid (XtraFrmPackList): LC names a column, cv gives
    ''' the field name the grid and its data table use for it, which is the name itself.
    ''' </summary>
    Public Module LocalizedColumns

        Public Enum LC
            row_no
            item_code
            desc
            uom
            batch_no
            reserve
            needed_no_of_decimal_places_for_qty
            pack_qty
            pack_no
            sono
            rev_no
            rev_txn_no
            monetary_sym
            net_total
            cbm_weight
            total_cbm_weight
            unit_original_currency
            total_original_currency
            reserve_doc_no
            reserve_trans_type
            reserve_line_no
        End Enum

        ''' <summary>The field name of a column.</summary>
        Public Function cv(ByVal column As LC) As String
            Return column.ToString()
        End Function

    End Module

End Namespace
