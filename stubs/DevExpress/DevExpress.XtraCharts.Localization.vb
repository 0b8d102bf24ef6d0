' Plain stand-in for the DevExpress.XtraCharts.Localization namespace: the charts' localizer and string ids.
Namespace DevExpress.XtraCharts.Localization

    Public Enum ChartStringId
        DefaultSeriesName
    End Enum

    ''' <summary>Answers the charts' texts; ChartLocalizer.Active is the one in use.</summary>
    Public Class ChartLocalizer
        Inherits DevExpress.Utils.Localization.XtraLocalizer(Of ChartStringId)
    End Class

End Namespace
