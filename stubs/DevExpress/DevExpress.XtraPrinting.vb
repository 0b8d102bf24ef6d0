' Plain stand-in for the DevExpress.XtraPrinting namespace: a printing system holds its page settings,
' links and command visibility; links hold the component they print.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace DevExpress.XtraPrinting

    ''' <summary>
    ''' Only a handful of commands appear here; the DevExpress enum lists many more.
    ''' </summary>
    Public Enum PrintingSystemCommand
        None
        Print
        PrintDirect
        ExportFile
        ExportPdf
        ExportXls
        ExportCsv
        ExportTxt
        SendFile
    End Enum

    Public Enum CommandVisibility
        None
        Menu
        Toolbar
        All
    End Enum

    Public Enum PageInfo
        None
        Number
        NumberOfTotal
        RomLowNumber
        RomHiNumber
        DateTime
        UserName
    End Enum

    Public Enum ImageSizeMode
        Normal
        StretchImage
        AutoSize
        CenterImage
        ZoomImage
        Squeeze
    End Enum

    Public Enum VerticalContentSplitting
        Exact
        Smart
    End Enum

    ' Page settings of a printing system (margins in hundredths of an inch).
    Public Class XtraPageSettings
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property Landscape As Boolean
        Public Property PaperKind As PaperKind = PaperKind.Letter
    End Class

    ''' <summary>
    ''' Only stores page settings, links and command visibility; unlike the DevExpress printing
    ''' system, it builds, previews and exports no document itself.
    ''' </summary>
    Public Class PrintingSystem
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _visibility As New Dictionary(Of PrintingSystemCommand, CommandVisibility)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property PageSettings As New XtraPageSettings
        Public ReadOnly Property Links As New List(Of Object)

        Public Sub SetCommandVisibility(command As PrintingSystemCommand, visibility As CommandVisibility)
            _visibility(command) = visibility
        End Sub

        Public Function GetCommandVisibility(command As PrintingSystemCommand) As CommandVisibility
            Dim v As CommandVisibility
            Return If(_visibility.TryGetValue(command, v), v, CommandVisibility.All)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' A link prints one component (e.g. a grid) through its printing system.
    Public Class PrintableComponentLink
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Component As Object
        Public Property PrintingSystem As PrintingSystem
        Public Property CustomPaperSize As Size
        Public Property ImageStream As DevExpress.Utils.ImageCollectionStreamer
        Public Property VerticalContentSplitting As VerticalContentSplitting
    End Class

End Namespace
