''' <summary>
''' This class store the information about the selected SQLServer from BrowseForSQLServers
''' </summary>
''' <remarks></remarks>
Public Class BrowseForSqlServerResult
    Public strServerName As String = String.Empty   'store the selected server name
    Public nLocalServer As Boolean = True           'is the selected server located on the local machine
    ''' <summary>
    ''' Starts True so a result that is never filled in reads as a cancelled choice.
    ''' </summary>
    Public bCancel As Boolean = True                'action has been canceled

End Class
