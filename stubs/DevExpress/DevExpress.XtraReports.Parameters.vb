' Plain stand-in for the DevExpress.XtraReports.Parameters namespace: a report parameter holds its name, type and
' value; controls read it through a "Parameters.<name>" binding.
Imports System.ComponentModel

Namespace DevExpress.XtraReports.Parameters

    Public Class Parameter
        Inherits Component

        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property Visible As Boolean = True
        <Browsable(False)> Public Property Type As Type = GetType(String)
        <Browsable(False)> Public Property Value As Object
    End Class

    Public Class ParameterCollection
        Inherits ObjectModel.Collection(Of Parameter)

        Public Sub AddRange(items As Parameter())
            For Each p In items : Add(p) : Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Parameter
            Get
                Return Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

End Namespace
