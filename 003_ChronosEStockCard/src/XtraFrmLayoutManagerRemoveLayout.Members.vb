Imports System.IO

Partial Public Class XtraFrmLayoutManagerRemoveLayout

    ''' <summary>The program's folder under the user's local application data, ending with a separator.</summary>
    Private ReadOnly Property strAppPath As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), My.Application.Info.CompanyName, My.Application.Info.ProductName) & Path.DirectorySeparatorChar
        End Get
    End Property

    ''' <summary>Folder of the saved layouts, under strAppPath (the one UserLayoutFile writes to).</summary>
    Private Const strLayoutFolder As String = "Layout"

    ''' <summary>Word the layout files' names start with; it is left out of the name shown.</summary>
    Private Const strLayoutName As String = "Layout"

    ''' <summary>The logged-in user, whose layouts are listed.</summary>
    Private ReadOnly Property myUserInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>Question asked before a layout file is deleted (no text is given for it: it holds its own name).</summary>
    Private Const Msg_DEL_CONF As String = "Msg_DEL_CONF"

End Class
