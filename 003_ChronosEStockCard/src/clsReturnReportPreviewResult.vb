''' <summary>
''' Carries a cancel flag and a memory stream together as one result object.
''' </summary>
Public Class clsReturnReportPreviewResult
    ''' <summary>
    ''' Starts True, so a result left unchanged reads as canceled.
    ''' </summary>
    Public m_canceled As Boolean = True
    Public layoutmem As System.IO.MemoryStream = New System.IO.MemoryStream
End Class
