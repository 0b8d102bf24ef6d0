' Plain stand-in for the DevExpress.XtraGrid.Views.BandedGrid namespace: a grid view whose columns
' belong to bands; the bands are held, the columns are shown as in a plain grid view.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Public Class OptionsBand
        Public Property AllowMove As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Public Class BandedGridColumn
        Inherits GridColumn
        ''' <summary>
        ''' Setting OwnerBand here only stores the band and does not add the column to that band's
        ''' Columns; in the library, setting it moves the column into the band.
        ''' </summary>
        Public Property OwnerBand As GridBand
        Public Property MinWidth As Integer
    End Class

    Public Class BandedGridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of BandedGridColumn)
        Private ReadOnly _band As GridBand
        Public Sub New(band As GridBand)
            _band = band
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BandedGridColumn)
            MyBase.InsertItem(index, item)
            item.OwnerBand = _band
        End Sub
    End Class

    Public Class GridBand
        Public Sub New()
            Columns = New BandedGridColumnCollection(Me)
        End Sub
        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public Property Width As Integer = 75
        Public Property MinWidth As Integer
        Public ReadOnly Property Columns As BandedGridColumnCollection
        Public ReadOnly Property OptionsBand As New OptionsBand()
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject()
        Public Overrides Function ToString() As String
            Return Caption
        End Function
    End Class

    Public Class GridBandCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridBand)
        Public Sub AddRange(bands() As GridBand)
            For Each b In bands
                Add(b)
            Next
        End Sub
    End Class

    Public Class BandedViewAppearances
        Inherits GridViewAppearances
        Public ReadOnly Property BandPanel As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property BandPanelBackground As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property HeaderPanelBackground As New DevExpress.Utils.AppearanceObject()
    End Class

    Public Class BandedGridView
        Inherits GridView
        Public Sub New()
        End Sub
        Public Sub New(ownerGrid As GridControl)
            MyBase.New(ownerGrid)
        End Sub
        Public ReadOnly Property Bands As New GridBandCollection()
        Public Shadows ReadOnly Property Appearance As BandedViewAppearances
            Get
                Return DirectCast(MyBase.Appearance, BandedViewAppearances)
            End Get
        End Property
        Protected Overrides Function CreateAppearances() As GridViewAppearances
            Return New BandedViewAppearances()
        End Function
        Protected Friend Overrides Function CreateColumn() As GridColumn
            Return New BandedGridColumn()
        End Function
    End Class

End Namespace
