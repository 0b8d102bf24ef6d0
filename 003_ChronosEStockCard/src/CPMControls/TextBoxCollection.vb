Imports System.Collections.ObjectModel
Imports System.Windows.Forms

Namespace Global.Chronos.CPM.Controls

    ''' <summary>
    ''' The items of one kind on a canvas, in the order they were put on it. The canvas keeps the
    ''' list; adding puts a control on the canvas, removing and clearing take them off it.
    ''' </summary>
    Public Class PCanvasItemCollection(Of T As Control)
        Inherits Collection(Of T)

        Private ReadOnly m_Canvas As PCanvas

        Friend Sub New(ByVal canvas As PCanvas)
            m_Canvas = canvas
        End Sub

        Friend Sub Track(ByVal item As T)
            If Not Items.Contains(item) Then Items.Add(item)
        End Sub

        Friend Sub Untrack(ByVal item As T)
            Items.Remove(item)
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            m_Canvas.Controls.Add(item)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            m_Canvas.Controls.Remove(Items(index))
        End Sub

        Protected Overrides Sub ClearItems()
            Dim all(Items.Count - 1) As T
            Items.CopyTo(all, 0)
            Items.Clear()
            For Each item As T In all
                m_Canvas.Controls.Remove(item)
            Next
        End Sub

    End Class

    ''' <summary>The text boxes (racks, label fields) of a canvas.</summary>
    Public Class TextBoxCollection
        Inherits PCanvasItemCollection(Of PTextBox)

        Friend Sub New(ByVal canvas As PCanvas)
            MyBase.New(canvas)
        End Sub

    End Class

End Namespace
