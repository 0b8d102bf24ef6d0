''' <summary>
''' Globals of the migration library. The migration form's constructor fills the two connections,
''' the edition flag and the skin; the server buttons set the SQL Server instance name that the
''' server pickers list.
''' </summary>
Public Module General
    Friend g_SourceDbSetting As DBsetting
    Friend g_DestDbsetting As DBsetting
    Friend g_IsFreeVersion As Boolean
    Friend g_strSkinName As String
    Friend g_DBInstanceName As String = "ESTOCKCARD3"
    Friend g_companyID As Integer

    ''' <summary>Decimal places amounts are rounded to.</summary>
    Public Const amtDecPlaces As Integer = 2
    ''' <summary>Format of date-time values written into SQL text.</summary>
    Public Const formatDateTimeInsert As String = "yyyy-MM-dd HH:mm:ss"
    ''' <summary>Table that holds the transaction-type settings.</summary>
    Public Const strTxnTypeSettingTable As String = "txntypesetting"

    ''' <summary>
    ''' Makes user text safe to put between quotes in SQL text: each ' becomes ''.
    ''' </summary>
    Public Function ConvertUserInput(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Replace("'", "''")
    End Function
End Module
