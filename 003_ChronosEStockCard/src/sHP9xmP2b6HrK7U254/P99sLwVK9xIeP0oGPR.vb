Namespace Global.sHP9xmP2b6HrK7U254
    ''' <summary>
    ''' The item picker as the month-end report's item box names it: fills a look-up with the
    ''' company's items of one type (ResourceCommon.PopulateItemLookup).
    ''' </summary>
    Public NotInheritable Class P99sLwVK9xIeP0oGPR
        Public Shared Sub fl74rYUME(ByVal dbset As DBsetting, ByVal status As Integer, ByVal companyID As Integer, ByVal lookup As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As Chronos.EStockCard.ItemType)
            ResourceCommon.PopulateItemLookup(dbset, status, companyID, lookup, type)
        End Sub
    End Class
End Namespace
