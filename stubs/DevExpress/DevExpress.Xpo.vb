' Plain stand-in for the DevExpress.Xpo namespace: a session reads persistent classes' tables through
' System.Data.SqlClient; a persistent object's public fields are its columns, the [Key] field finds its row again.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Reflection
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo

    <AttributeUsage(AttributeTargets.Class Or AttributeTargets.Field Or AttributeTargets.Property)>
    Public NotInheritable Class PersistentAttribute
        Inherits Attribute

        Public Sub New()
        End Sub

        Public Sub New(mapTo As String)
            Me.MapTo = mapTo
        End Sub

        Public ReadOnly Property MapTo As String
    End Class

    <AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)>
    Public NotInheritable Class KeyAttribute
        Inherits Attribute

        Public Sub New()
        End Sub

        Public Sub New(autoGenerate As Boolean)
            Me.AutoGenerate = autoGenerate
        End Sub

        Public ReadOnly Property AutoGenerate As Boolean
    End Class

    ' The caption a persistent member shows in grids.
    <AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property Or AttributeTargets.Class)>
    Public NotInheritable Class DisplayNameAttribute
        Inherits System.ComponentModel.DisplayNameAttribute

        Public Sub New(displayName As String)
            MyBase.New(displayName)
        End Sub
    End Class

    Public NotInheritable Class XpoDefault
        Private Sub New()
        End Sub

        Public Shared Property ConnectionString As String
        Public Shared Property Session As Session
    End Class

    Public Class Session
        Inherits Component

        Public Sub New()
            ConnectionString = XpoDefault.ConnectionString
        End Sub

        Public Property ConnectionString As String

        Public Function GetClassInfo(classType As Type) As XPClassInfo
            Return New XPClassInfo(classType)
        End Function

        ' Rows of the class's table that match the criteria, one object each.
        Friend Function Load(ci As XPClassInfo, criteria As CriteriaOperator) As List(Of XPBaseObject)
            ' The criteria's text goes into the WHERE clause as it is, while the library
            ' translates criteria through its provider into the SQL of the target database.
            Dim where = CriteriaOperator.ToString(criteria)
            Dim sql = "SELECT * FROM [" & ci.TableName & "] AS [" & ci.ClassType.Name & "]" & If(where = "", "", " WHERE " & where)
            Dim result As New List(Of XPBaseObject)
            For Each row As DataRow In Query(sql, Nothing).Rows
                ' Every call builds new objects from the rows, whereas the library's session keeps
                ' one object per key and hands that same object back on later loads.
                Dim o = CType(Activator.CreateInstance(ci.ClassType, Me), XPBaseObject)
                ci.Fill(o, row)
                result.Add(o)
            Next
            Return result
        End Function

        Friend Function Query(sql As String, key As Object) As DataTable
            Dim t As New DataTable
            Using cn As New SqlConnection(PlainConnectionString()), cmd As New SqlCommand(sql, cn), da As New SqlDataAdapter(cmd)
                If key IsNot Nothing Then cmd.Parameters.AddWithValue("@key", key)
                da.Fill(t)
            End Using
            Return t
        End Function

        ' An XPO connection string may name its provider; SqlClient takes the rest.
        Private Function PlainConnectionString() As String
            Return String.Join(";", If(ConnectionString, "").Split(";"c).Where(Function(p) Not p.Trim().StartsWith("XpoProvider", StringComparison.OrdinalIgnoreCase)))
        End Function
    End Class

    ' Persistent objects show their public fields as properties, so grids and lookups bind to them.
    <TypeDescriptionProvider(GetType(XPFieldsDescriptionProvider))>
    Public MustInherit Class XPBaseObject
        Public Sub New(session As Session)
            Me.Session = session
        End Sub

        <Browsable(False)> Public ReadOnly Property Session As Session

        ' Reads this object's row again by its key.
        Public Sub Reload()
            Dim ci = Session.GetClassInfo(Me.GetType())
            If ci.KeyField Is Nothing Then Return
            Dim t = Session.Query("SELECT * FROM [" & ci.TableName & "] WHERE [" & ci.KeyField.Name & "] = @key", ci.KeyField.GetValue(Me))
            If t.Rows.Count > 0 Then ci.Fill(Me, t.Rows(0))
        End Sub
    End Class

    Public MustInherit Class XPLiteObject
        Inherits XPBaseObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub
    End Class

    Public MustInherit Class XPObject
        Inherits XPBaseObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        <Key(True)> Public Oid As Integer
    End Class

    ' The loaded objects of a class; ITypedList gives grids the persistent fields as columns, a reload resets bindings.
    Public Class XPCollection
        Inherits BindingList(Of Object)
        Implements ITypedList

        Private _loaded As Boolean

        Public Sub New(session As Session, classInfo As XPClassInfo, criteria As CriteriaOperator)
            Me.Session = session : Me.ClassInfo = classInfo : Me.Criteria = criteria
        End Sub

        Public Sub New(session As Session, objType As Type)
            Me.New(session, session.GetClassInfo(objType), Nothing)
        End Sub

        Public ReadOnly Property Session As Session
        Public ReadOnly Property ClassInfo As XPClassInfo
        Public Property Criteria As CriteriaOperator

        Public Sub Reload()
            RaiseListChangedEvents = False
            Clear()
            For Each o In Session.Load(ClassInfo, Criteria) : Add(o) : Next
            RaiseListChangedEvents = True
            _loaded = True
            ResetBindings()
        End Sub

        Friend Sub EnsureLoaded()
            If Not _loaded Then Reload()
        End Sub

        Public Function GetItemProperties(listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
            Return TypeDescriptor.GetProperties(ClassInfo.ClassType)
        End Function

        Public Function GetListName(listAccessors() As PropertyDescriptor) As String Implements ITypedList.GetListName
            Return ClassInfo.ClassType.Name
        End Function
    End Class

    ' A bindable source over a class's rows matching a criteria; rows load when first asked for.
    Public Class XPServerCollectionSource
        Inherits Component
        Implements IListSource

        Private ReadOnly _list As XPCollection

        Public Sub New(session As Session, classInfo As XPClassInfo, criteria As CriteriaOperator)
            _list = New XPCollection(session, classInfo, criteria)
        End Sub

        Public Sub New(session As Session, objectType As Type)
            Me.New(session, session.GetClassInfo(objectType), Nothing)
        End Sub

        Public ReadOnly Property Session As Session
            Get
                Return _list.Session
            End Get
        End Property

        Public ReadOnly Property ObjectClassInfo As XPClassInfo
            Get
                Return _list.ClassInfo
            End Get
        End Property

        Public Property FixedFilterCriteria As CriteriaOperator
            Get
                Return _list.Criteria
            End Get
            Set(value As CriteriaOperator)
                _list.Criteria = value : _list.Reload()
            End Set
        End Property

        Public Sub Reload()
            _list.Reload()
        End Sub

        Public ReadOnly Property ContainsListCollection As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The first call loads every matching row at once, whereas the library's server-mode
        ''' source fetches only the rows that the bound control asks for.
        ''' </summary>
        Public Function GetList() As IList Implements IListSource.GetList
            _list.EnsureLoaded()
            Return _list
        End Function
    End Class

    Friend Class XPFieldsDescriptionProvider
        Inherits TypeDescriptionProvider

        Public Sub New()
            MyBase.New(TypeDescriptor.GetProvider(GetType(Object)))
        End Sub

        Public Overrides Function GetTypeDescriptor(objectType As Type, instance As Object) As ICustomTypeDescriptor
            Return New XPFieldsDescriptor(MyBase.GetTypeDescriptor(objectType, instance), objectType)
        End Function
    End Class

    Friend Class XPFieldsDescriptor
        Inherits CustomTypeDescriptor

        Private ReadOnly _type As Type

        Public Sub New(parent As ICustomTypeDescriptor, type As Type)
            MyBase.New(parent)
            _type = type
        End Sub

        Public Overrides Function GetProperties() As PropertyDescriptorCollection
            Return New PropertyDescriptorCollection(New XPClassInfo(_type).Fields.Select(Function(f) CType(New XPFieldDescriptor(f), PropertyDescriptor)).ToArray())
        End Function

        Public Overrides Function GetProperties(attributes() As Attribute) As PropertyDescriptorCollection
            Return GetProperties()
        End Function
    End Class

    Friend Class XPFieldDescriptor
        Inherits PropertyDescriptor

        Private ReadOnly _field As FieldInfo

        Public Sub New(field As FieldInfo)
            MyBase.New(field.Name, field.GetCustomAttributes(True).OfType(Of Attribute)().ToArray())
            _field = field
        End Sub

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return _field.DeclaringType
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return _field.FieldType
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Function GetValue(component As Object) As Object
            Return _field.GetValue(component)
        End Function

        Public Overrides Sub SetValue(component As Object, value As Object)
            _field.SetValue(component, value)
            OnValueChanged(component, EventArgs.Empty)
        End Sub

        Public Overrides Function CanResetValue(component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
            Return False
        End Function
    End Class

End Namespace
