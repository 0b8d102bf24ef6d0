''' <summary>
''' Holds two public values, handed unchanged to view forms as m_InitScreenInfo.
''' </summary>
Public Class InitScreenInfo
    Public TxnNo As String
    Public RevTxnNo As Integer
End Class
