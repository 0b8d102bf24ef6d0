' Plain stand-in for the DevExpress.XtraLayout.Converter namespace (design-time layout converter component: does nothing).
Imports System.ComponentModel

Namespace DevExpress.XtraLayout.Converter
    Public Class LayoutConverter
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace
