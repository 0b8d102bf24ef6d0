' Plain stand-in for the DevExpress.UserSkins namespace (bonus/Office skin registration): registering does nothing.
Namespace DevExpress.UserSkins
    Public Class OfficeSkins
        Public Shared Sub Register()
        End Sub
    End Class
    Public Class BonusSkins
        Public Shared Sub Register()
        End Sub
    End Class
End Namespace
