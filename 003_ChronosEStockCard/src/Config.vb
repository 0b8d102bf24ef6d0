''' <summary>
''' Holds three read-write settings with fixed defaults: a server host name, a web service address
''' and a flag for encrypting values. Each setter stores the value unchanged, with no validation.
''' </summary>
Public Class Config

    Private _servIP As String = "ahemaserver"
    Private _wsurl As String = "localhost/services/webservice.asmx"
    Private _encVal As Boolean = False

    Public Property ServerIP() As String
        Get
            Return _servIP
        End Get

        Set(ByVal value As String)
            _servIP = value
        End Set
    End Property

    Public Property WebServiceURL() As String
        Get
            Return _wsurl
        End Get

        Set(ByVal value As String)
            _wsurl = value
        End Set
    End Property

    Public Property EncryptVal() As Boolean
        Get
            Return _encVal
        End Get

        Set(ByVal value As Boolean)
            _encVal = value
        End Set
    End Property
End Class
