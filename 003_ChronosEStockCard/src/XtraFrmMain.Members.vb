' Members of the main window that the other screens call: the logged-in user, the edition's
' record counters, and the operation tree's accordion.
Partial Public Class XtraFrmMain

    ''' <summary>The logged-in user.</summary>
    Public ReadOnly Property CurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>Adds imported items to the edition's item count.</summary>
    Public Sub SetProductCount(ByVal count As Integer)
        g_ProductArray.SetProductCount(count)
    End Sub

    ''' <summary>Adds imported customers to the edition's customer count.</summary>
    Public Sub SetCustCount(ByVal count As Integer)
        g_ProductArray.SetCustCount(count)
    End Sub

    ''' <summary>Adds imported suppliers to the edition's supplier count.</summary>
    Public Sub SetSuppCount(ByVal count As Integer)
        g_ProductArray.SetSuppCount(count)
    End Sub

    ''' <summary>Collapses the operation tree's other top-level nodes, so only the clicked node's branch stays open.</summary>
    Private Sub tvOperation_CollapseParentNode(ByVal node As TreeNode)
        Dim top As TreeNode = node
        While top.Parent IsNot Nothing
            top = top.Parent
        End While
        For Each other As TreeNode In Me.tvOperation.Nodes
            If other IsNot top Then other.Collapse()
        Next
    End Sub

End Class
