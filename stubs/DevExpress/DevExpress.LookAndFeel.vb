' Plain stand-in for the DevExpress.LookAndFeel namespace of the DevExpress WinForms suite.
' Skins and styles are only remembered; nothing is painted differently.
Imports System.ComponentModel

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        WindowsXP
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Sub New()
        End Sub
        Public Sub New(owner As Object)
            Me.Owner = owner
        End Sub
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
        Public ReadOnly Property Owner As Object
        Public Property SkinName As String = "DevExpress Style"
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Event StyleChanged As EventHandler
        Public ReadOnly Property ActiveSkinName As String
            Get
                Return If(UseDefaultLookAndFeel AndAlso Me IsNot [Default], [Default].SkinName, SkinName)
            End Get
        End Property
        Public Sub SetSkinStyle(skinName As String)
            Me.SkinName = skinName : Style = LookAndFeelStyle.Skin : UseDefaultLookAndFeel = False
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Unlike SetSkinStyle, this and the other style setters raise no StyleChanged here, and
        ''' Assign and Reset raise none either, whereas the library's UserLookAndFeel raises
        ''' StyleChanged whenever its style changes.
        ''' </summary>
        Public Sub SetFlatStyle()
            Style = LookAndFeelStyle.Flat : UseDefaultLookAndFeel = False
        End Sub
        Public Sub SetUltraFlatStyle()
            Style = LookAndFeelStyle.UltraFlat : UseDefaultLookAndFeel = False
        End Sub
        Public Sub SetStyle3D()
            Style = LookAndFeelStyle.Style3D : UseDefaultLookAndFeel = False
        End Sub
        Public Sub SetWindowsXPStyle()
            Style = LookAndFeelStyle.WindowsXP : UseDefaultLookAndFeel = False
        End Sub
        Public Sub Assign(source As UserLookAndFeel)
            SkinName = source.SkinName : Style = source.Style : UseDefaultLookAndFeel = source.UseDefaultLookAndFeel : UseWindowsXPTheme = source.UseWindowsXPTheme
        End Sub
        Public Sub Reset()
            Assign(New UserLookAndFeel)
        End Sub
    End Class

    ''' <summary>The component that holds the application's default look and feel.</summary>
    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class
End Namespace
