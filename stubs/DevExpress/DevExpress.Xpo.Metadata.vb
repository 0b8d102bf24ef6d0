' Plain stand-in for the DevExpress.Xpo.Metadata namespace: a class info maps a persistent class to its table
' (the [Persistent] name, else the class name) and its public fields to the table's columns.
Imports System.Reflection

Namespace DevExpress.Xpo.Metadata

    Public Class XPClassInfo
        Public Sub New(classType As Type)
            Me.ClassType = classType
            Dim p = classType.GetCustomAttributes(GetType(PersistentAttribute), True).OfType(Of PersistentAttribute)().FirstOrDefault()
            TableName = If(p IsNot Nothing AndAlso Not String.IsNullOrEmpty(p.MapTo), p.MapTo, classType.Name)
        End Sub

        Public ReadOnly Property ClassType As Type
        Public ReadOnly Property TableName As String

        Friend ReadOnly Property Fields As FieldInfo()
            Get
                Return ClassType.GetFields(BindingFlags.Public Or BindingFlags.Instance)
            End Get
        End Property

        Friend ReadOnly Property KeyField As FieldInfo
            Get
                Return Fields.FirstOrDefault(Function(f) f.IsDefined(GetType(KeyAttribute), True))
            End Get
        End Property

        ' Copies a row's columns into the object's fields of the same name.
        Friend Sub Fill(o As Object, row As DataRow)
            For Each f In Fields
                If Not row.Table.Columns.Contains(f.Name) Then Continue For
                Dim v = row(f.Name)
                f.SetValue(o, If(TypeOf v Is DBNull, If(f.FieldType.IsValueType, Activator.CreateInstance(f.FieldType), Nothing), Convert.ChangeType(v, f.FieldType)))
            Next
        End Sub
    End Class

End Namespace
