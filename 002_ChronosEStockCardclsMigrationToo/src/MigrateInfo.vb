' Holds the settings for one migration step: key column names, a pair of sequence names, identity
' and removal flags, a row limit and dependent tables to remove. The constructor copies its
' arguments straight into public fields, and nested SeqPair bundles the two sequence strings.
Option Strict On
Option Explicit On
Public Class MigrateInfo
    Public PrimaryKeys As String()
    Public Seq As SeqPair
    Public IdentityOn As Boolean
    Public RemoveFirst As Boolean
    Public Limit As Integer = 0
    Public RemoveDuplicateKeyOnBackupTable As Boolean
    ''' <summary>
    ''' The constructor always overwrites this initializer, so it is Nothing, not empty, when
    ''' IdentityColumn is omitted.
    ''' </summary>
    Public IdentityCol As String = String.Empty
    Public RemoveDependTable As String()

    Public Sub New(ByVal PrimaryKeys As String(), _
                   ByVal UpdateSeq As String, _
                   ByVal TargetSeq As String, _
                   ByVal IdentityOn As Boolean, _
                   ByVal RemoveFirst As Boolean, _
                   ByVal Limit As Integer, _
                   ByVal DependTable As String, _
        Optional ByVal RemoveKeyDataOnBackup As Boolean = False, _
        Optional ByVal IdentityColumn As String = Nothing, _
        Optional ByVal DelDependTable As String() = Nothing)


        Me.PrimaryKeys = PrimaryKeys
        ' A new SeqPair is always created, even when both sequence strings are Nothing.
        Me.Seq = New SeqPair(UpdateSeq, TargetSeq)
        Me.IdentityOn = IdentityOn
        Me.RemoveFirst = RemoveFirst
        Me.Limit = Limit
        Me.RemoveDuplicateKeyOnBackupTable = RemoveKeyDataOnBackup
        Me.IdentityCol = IdentityColumn
        ' This stays Nothing unless DelDependTable is passed, so readers must check for Nothing
        ' before looping.
        Me.RemoveDependTable = DelDependTable

    End Sub

    Public Class SeqPair
        Public UpdateSeq As String
        Public TargetSeq As String

        Public Sub New(ByVal UpdateSeq As String, ByVal TargetSeq As String)
            Me.UpdateSeq = UpdateSeq
            Me.TargetSeq = TargetSeq
        End Sub

    End Class

End Class
