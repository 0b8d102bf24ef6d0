' Stands in for the product's string-protection decoder clsZENREFENInflator: the string table it
' reads is not in the repository. It decodes nothing: MindStar(n).LPInflator returns the number n, as text.

Friend Class clsZENREFENInflator
    Friend Class ZENREFENInflator
        Friend Class MindStar
            Private ReadOnly m_id As Integer

            Friend Sub New(ByVal id As Integer)
                m_id = id
            End Sub

            Friend ReadOnly Property LPInflator() As String
                Get
                    Return CStr(m_id)
                End Get
            End Property
        End Class
    End Class
End Class
