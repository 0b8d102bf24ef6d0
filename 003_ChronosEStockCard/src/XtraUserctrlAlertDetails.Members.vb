' Names the report screen reads: the program's connection, company, user and number formats under
' the names this screen's pieces give them (one field each in Globals), its grid-layout helpers
' (kept per user and company in UserLayoutFile) and the keys and texts its pieces name.
Partial Public Class XtraUserctrlAlertDetails

    Private ReadOnly Property g_Language As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property g_ClientConn As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub SetBandProperty(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub SetColumnsPropertyPerUser(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

#Region "Names of other pieces"
    ''' <summary>Privilege codes and report groups; each holds its own name.</summary>
    Private NotInheritable Class Code
        Public Const AuditTrail As String = "AuditTrail"
        Public Const AlertSummary As String = "AlertSummary"
        Public Const AlertDetails As String = "AlertDetails"
        Public Const FrequencyOfItemSummary As String = "FrequencyOfItemSummary"
        Public Const FrequencyOfLocationSummary As String = "FrequencyOfLocationSummary"
        Public Const FrequencyOfItemToLocationSummary As String = "FrequencyOfItemToLocationSummary"
        Public Const FrequencyOfLocationToItemSummary As String = "FrequencyOfLocationToItemSummary"
        Public Const FrequencyOfOperationTask As String = "FrequencyOfOperationTask"
    End Class

    ''' <summary>Privilege codes and report groups; each holds its own name.</summary>
    Private NotInheritable Class MainReportID
        Public Const Alert As String = "Alert"
    End Class
#End Region

End Class
