''' <summary>The activation state the operation tree checks before the gated screens open.</summary>
Public NotInheritable Class clsActivationManager

    Public Shared Function GetActivationStatus() As CPMProductEditionLock
        Return New CPMProductEditionLock
    End Function

End Class
