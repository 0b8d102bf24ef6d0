' Plain stand-in for the DevExpress.Skins namespace of the DevExpress WinForms suite: skins do nothing here.
Namespace DevExpress.Skins
    Public Class SkinManager
        Public Shared ReadOnly Property [Default] As New SkinManager
        Public Shared Sub EnableFormSkins()
        End Sub
        Public Shared Sub EnableMdiFormSkins()
        End Sub
        Public Shared Sub DisableFormSkins()
        End Sub
        Public Sub RegisterAssembly(asm As System.Reflection.Assembly)
        End Sub
    End Class
End Namespace
