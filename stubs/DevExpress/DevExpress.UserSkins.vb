' Plain stand-in for the DevExpress.UserSkins namespace (Office skin registration): registering does nothing.
Namespace DevExpress.UserSkins
    Public Class OfficeSkins
        Public Shared Sub Register()
        End Sub
    End Class
End Namespace
