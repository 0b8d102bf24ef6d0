''' <summary>
''' The modes the purchase screens open the supplier form in (its TableMode text): adding a new
''' supplier on the fly, stored in the database at once.
''' </summary>
Public NotInheritable Class TableMode

    Private Sub New()
    End Sub

    Public Const DatabaseMode As String = "Add"
    Public Const Insertable As String = "Add"

End Class
