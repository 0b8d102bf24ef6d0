' Stands in for what SQL Server setup leaves in the Windows registry: the instance's keys,
' written into Mono's registry store (LocalMachine: $MONO_REGISTRY_PATH/LocalMachine, else
' /etc/mono/registry/LocalMachine; one folder per key, lower-case, with a values.xml).
Imports System.IO
Imports System.Security

Public Module MonoRegistry
    Public Const InstanceId As String = "MSSQL.1"

    Private Function Root() As String
        Dim p = Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")
        If String.IsNullOrEmpty(p) Then p = "/etc/mono/registry"
        Return Path.Combine(p, "LocalMachine")
    End Function

    Public Sub WriteInstanceKeys(srv As ServerState)
        Dim baseKey = "SOFTWARE\Microsoft\Microsoft SQL Server"
        ' InstalledInstances is replaced with this one instance, whereas real setup lists every
        ' installed instance there.
        SetValues(baseKey, {("InstalledInstances", CObj(New String() {srv.InstanceName}))})
        SetValues(baseKey & "\Instance Names\SQL", {(srv.InstanceName, CObj(InstanceId))})
        SetValues(baseKey & "\" & InstanceId, {("", CObj(srv.InstanceName))})
        SetValues(baseKey & "\" & InstanceId & "\MSSQLServer", {("BackupDirectory", CObj(srv.BackupDir)), ("DefaultData", CObj(srv.DataFolder)), ("DefaultLog", CObj(srv.DataFolder))})
        ' Version and edition are fixed here whatever the server, while real setup records what it
        ' installed.
        SetValues(baseKey & "\" & InstanceId & "\MSSQLServer\CurrentVersion", {("CurrentVersion", CObj("10.50.1600.1"))})
        SetValues(baseKey & "\" & InstanceId & "\Setup", {("SQLDataRoot", CObj(srv.DataFolder)), ("SQLPath", CObj(srv.DataFolder)), ("Edition", CObj("Express Edition")), ("Version", CObj("10.50.1600.1"))})
    End Sub

    ''' <summary>Merges values into a key's values.xml (other values of the key stay).</summary>
    Private Sub SetValues(key As String, values As IEnumerable(Of (String, Object)))
        Dim dir = Root()
        For Each part In key.Split("\"c)
            dir = Path.Combine(dir, part.ToLowerInvariant())
        Next
        Directory.CreateDirectory(dir)
        Dim file = Path.Combine(dir, "values.xml")
        Dim existing As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If IO.File.Exists(file) Then
            Try
                Dim doc = XDocument.Load(file)
                For Each v In doc.Root.Elements("value")
                    existing(CStr(v.Attribute("name"))) = v.ToString()
                Next
            Catch
            End Try
        End If
        For Each v In values
            Dim x As XElement
            If TypeOf v.Item2 Is String() Then
                x = New XElement("value", New XAttribute("name", v.Item1), New XAttribute("type", "string-array"),
                                 CType(v.Item2, String()).Select(Function(s) New XElement("string", s)))
            Else
                x = New XElement("value", New XAttribute("name", v.Item1), New XAttribute("type", "string"), CStr(v.Item2))
            End If
            existing(v.Item1) = x.ToString()
        Next
        Dim tmp = file & "." & Environment.ProcessId & ".tmp"
        IO.File.WriteAllText(tmp, "<values>" & vbLf & String.Join(vbLf, existing.Values) & vbLf & "</values>" & vbLf)
        IO.File.Move(tmp, file, True)
    End Sub
End Module
