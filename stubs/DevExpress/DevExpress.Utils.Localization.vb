' Plain stand-in for the DevExpress.Utils.Localization namespace of the DevExpress WinForms suite:
' the localizer base classes. A localizer answers texts for string ids; Active is the one in use.
Namespace DevExpress.Utils.Localization
    Public MustInherit Class XtraLocalizer
        Public Overridable ReadOnly Property Language As String
            Get
                Return "English"
            End Get
        End Property
    End Class

    Public MustInherit Class XtraLocalizer(Of T As Structure)
        Inherits XtraLocalizer
        Private Shared _active As XtraLocalizer(Of T)
        Public Shared Property Active As XtraLocalizer(Of T)
            Get
                Return _active
            End Get
            Set(value As XtraLocalizer(Of T))
                _active = value
            End Set
        End Property
        ''' <summary>The text for an id; the plain default is the id's own name.</summary>
        Public Overridable Function GetLocalizedString(id As T) As String
            Return id.ToString()
        End Function
        Public Shared Function GetString(id As T) As String
            If _active Is Nothing Then Return id.ToString()
            Return If(_active.GetLocalizedString(id), id.ToString())
        End Function
    End Class
End Namespace
