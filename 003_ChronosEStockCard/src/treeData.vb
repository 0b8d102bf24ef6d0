''' <summary>
''' Holds four or five strings set through its constructors. The four-argument constructor leaves
''' tlevelvalue as Nothing, so code reading it must allow for that. All fields stay public and can
''' be changed afterwards.
''' </summary>
Public Class treeData
    Public tType As String
    Public tarea As String
    Public tracking As String
    Public tlevel As String
    Public tlevelvalue As String

    Public Sub New(ByVal strtype As String, ByVal strarea As String, ByVal strracking As String, ByVal strlevel As String)
        tType = strtype
        tarea = strarea
        tracking = strracking
        tlevel = strlevel
    End Sub

    Public Sub New(ByVal strtype As String, ByVal strarea As String, ByVal strracking As String, ByVal strlevel As String, ByVal strlevelvalue As String)
        tType = strtype
        tarea = strarea
        tracking = strracking
        tlevel = strlevel
        tlevelvalue = strlevelvalue
    End Sub


End Class
