' Plain stand-in for the DevExpress.XtraPivotGrid.Localization namespace: the pivot grid's localizer and string ids.
Namespace DevExpress.XtraPivotGrid.Localization

    Public Enum PivotGridStringId
        GrandTotal
    End Enum

    ''' <summary>Answers the pivot grid's texts; PivotGridLocalizer.Active is the one in use.</summary>
    Public Class PivotGridLocalizer
        Inherits DevExpress.Utils.Localization.XtraLocalizer(Of PivotGridStringId)
    End Class

End Namespace
