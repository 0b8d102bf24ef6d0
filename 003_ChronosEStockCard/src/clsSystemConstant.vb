''' <summary>
''' Codes the sales quotation's business class works with: which part of a quotation a query
''' reads (the screen sends "SALES_QUOTATION" for its master and detail reads, its void and its
''' confirm), the placeholder of a number still to be drawn, the sequence name, the separators of
''' a composed number and the attachment row state.
''' </summary>
Public NotInheritable Class clsSystemConstant

    Public NotInheritable Class TxnIntegerType
        Public Const typeMaster As String = "SALES_QUOTATION"
        Public Const typeDetail As String = "SALES_QUOTATION"
        Public Const typeMasterInfo As String = "SALES_QUOTATION_INFO"
        Public Const typeDetailSummary As String = "SALES_QUOTATION_SUMMARY"
    End Class

    Public NotInheritable Class TxnNo
        ''' <summary>A new quotation's number before saving: the next one is drawn on save.</summary>
        Public Const AutoTxnNo As String = "NEW"
    End Class

    Public NotInheritable Class Prefix
        ''' <summary>Sequence (sp_GetNextSequence) of the quotation numbers.</summary>
        Public Const SalesQuote As String = "SalesQuotation"
    End Class

    Public NotInheritable Class Separator
        Public Const FieldValueSeparator As String = "-"
        Public Const DataSeparator As String = "/"
    End Class

    Public NotInheritable Class Column
        ''' <summary>Column of an attachment row that tells whether it is still to be saved.</summary>
        Public Const RowState As String = "REC_TYPE"
    End Class

    Public NotInheritable Class RowState
        Public Const NewRow As String = "NEW"
    End Class

End Class
