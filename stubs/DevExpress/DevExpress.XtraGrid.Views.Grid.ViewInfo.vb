' Plain stand-in for the DevExpress.XtraGrid.Views.Grid.ViewInfo namespace: what lies under a point of a grid.
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    ''' <summary>
    ''' Only six hit kinds exist here, unlike the DevExpress enum, which also has group panel,
    ''' footer, row preview and column edge hits.
    ''' </summary>
    Public Enum GridHitTest
        None
        Column
        ColumnPanel
        RowCell
        RowIndicator
        EmptyRow
    End Enum

    Public Class GridHitInfo
        Public Property HitTest As GridHitTest
        Public Property RowHandle As Integer = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        Public Property Column As GridColumn

        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator
            End Get
        End Property
        Public ReadOnly Property InRowCell As Boolean
            Get
                Return HitTest = GridHitTest.RowCell
            End Get
        End Property
        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property
    End Class

End Namespace
