''' <summary>
''' Plain field bundle describing a conversion from one transaction type, number and revision to
''' another; both revisions start at -1 and AlreadyConvert starts False until the caller sets them.
''' </summary>
Public Class SalesModuleConvertToInfo

    Public StrSONO As String = String.Empty
    Public FromTxnNo As String = ""
    Public FromRevNo As Integer = -1
    Public FromType As String = String.Empty
    Public ToType As String = String.Empty
    Public ToTxnNo As String = ""
    Public ToRevNo As Integer = -1
    Public AlreadyConvert As Boolean = False

End Class
