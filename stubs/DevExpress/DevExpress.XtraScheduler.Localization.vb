' Plain stand-in for the DevExpress.XtraScheduler.Localization namespace: the scheduler's localizer and string ids.
Namespace DevExpress.XtraScheduler.Localization

    Public Enum SchedulerStringId
        Caption_Appointment
    End Enum

    ''' <summary>Answers the scheduler's texts; SchedulerLocalizer.Active is the one in use.</summary>
    Public Class SchedulerLocalizer
        Inherits DevExpress.Utils.Localization.XtraLocalizer(Of SchedulerStringId)
    End Class

End Namespace
