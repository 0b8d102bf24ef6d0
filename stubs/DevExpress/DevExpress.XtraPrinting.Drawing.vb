' Plain stand-in for the DevExpress.XtraPrinting.Drawing namespace: a watermark holds its text and look.
Namespace DevExpress.XtraPrinting.Drawing

    ''' <summary>
    ''' Text watermark settings only; the DevExpress watermark also has image settings.
    ''' </summary>
    Public Enum DirectionMode
        Horizontal
        ForwardDiagonal
        Vertical
        BackwardDiagonal
    End Enum

    Public Class Watermark
        Public Property Text As String = ""
        Public Property TextDirection As DirectionMode = DirectionMode.ForwardDiagonal
        Public Property Font As New Font("Verdana", 36)
        Public Property ForeColor As Color = Color.Red
        Public Property TextTransparency As Integer = 50
        Public Property ShowBehind As Boolean = True

        Public Sub CopyFrom(source As Watermark)
            Text = source.Text : TextDirection = source.TextDirection : Font = source.Font
            ForeColor = source.ForeColor : TextTransparency = source.TextTransparency : ShowBehind = source.ShowBehind
        End Sub
    End Class

End Namespace
