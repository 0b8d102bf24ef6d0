' Plain stand-in for the DevExpress.XtraReports.UserDesigner namespace: the design panel opens a report, lists its
' bands and controls, edits their properties in a property grid and saves the layout through the command handlers.
' The bar, dock and editor items of a designer form are plain items of the bar stand-in.
Imports System.ComponentModel
Imports DevExpress.XtraReports.UI

Namespace DevExpress.XtraReports.UserDesigner

    Public Enum ReportCommand
        None
        NewReport
        OpenFile
        SaveFile
        SaveFileAs
        [Exit]
        InsertLabel
        Delete
        ShowPreviewTab
    End Enum

    Public Enum ReportState
        None
        Opening
        Opened
        Changed
        Saved
    End Enum

    Public Interface ICommandHandler
        Sub HandleCommand(command As ReportCommand, args As Object(), ByRef handled As Boolean)
        Function CanHandleCommand(command As ReportCommand) As Boolean
    End Interface

    ''' <summary>
    ''' DevExpress's XRDesignPanel shows a visual design surface with bands and controls drawn in
    ''' place, while this stub shows the report only as a tree of controls beside a property grid,
    ''' where the selected node feeds the grid.
    ''' </summary>
    Public Class XRDesignPanel
        Inherits UserControl

        Private ReadOnly _handlers As New List(Of ICommandHandler)
        Private ReadOnly _tree As New TreeView With {.Dock = DockStyle.Left, .Width = 260, .HideSelection = False}
        Private ReadOnly _grid As New PropertyGrid With {.Dock = DockStyle.Fill}

        Public Sub New()
            Dim bar As New ToolStrip With {.Dock = DockStyle.Top}
            bar.Items.Add("Save", Nothing, Sub() ExecCommand(ReportCommand.SaveFile))
            bar.Items.Add("Save As...", Nothing, Sub() ExecCommand(ReportCommand.SaveFileAs))
            bar.Items.Add("Add Label", Nothing, Sub() ExecCommand(ReportCommand.InsertLabel))
            bar.Items.Add("Delete", Nothing, Sub() ExecCommand(ReportCommand.Delete))
            bar.Items.Add("Preview", Nothing, Sub() ExecCommand(ReportCommand.ShowPreviewTab))
            bar.Items.Add("Close", Nothing, Sub() ExecCommand(ReportCommand.Exit))
            AddHandler _tree.AfterSelect, Sub(s, e) _grid.SelectedObject = e.Node.Tag
            AddHandler _grid.PropertyValueChanged, Sub(s, e)
                                                       ReportState = ReportState.Changed
                                                       If _tree.SelectedNode IsNot Nothing Then _tree.SelectedNode.Text = NodeText(_tree.SelectedNode.Tag)
                                                   End Sub
            Controls.Add(_grid)
            Controls.Add(New Splitter With {.Dock = DockStyle.Left})
            Controls.Add(_tree)
            Controls.Add(bar)
        End Sub

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel(Me)
        Public ReadOnly Property Report As XtraReport
        Public Property ReportState As ReportState
        Public Property FileName As String = ""

        Public Sub AddCommandHandler(handler As ICommandHandler)
            _handlers.Add(handler)
        End Sub

        Public Sub RemoveCommandHandler(handler As ICommandHandler)
            _handlers.Remove(handler)
        End Sub

        Public Sub OpenReport(report As XtraReport)
            ReportState = ReportState.Opening
            _Report = report
            RefreshTree()
            ReportState = ReportState.Opened
        End Sub

        Public Sub OpenReport(fileName As String)
            Dim r As New XtraReport
            r.LoadLayout(fileName)
            Me.FileName = fileName
            OpenReport(r)
        End Sub

        ' Handlers added last are asked first; a command nobody handles gets the plain default action.
        Public Sub ExecCommand(command As ReportCommand)
            Dim handled As Boolean = False
            For i = _handlers.Count - 1 To 0 Step -1
                If _handlers(i).CanHandleCommand(command) Then
                    _handlers(i).HandleCommand(command, New Object() {}, handled)
                    If handled Then Return
                End If
            Next
            Select Case command
                Case ReportCommand.SaveFile
                    If FileName = "" Then ExecCommand(ReportCommand.SaveFileAs) Else SaveReport(FileName)
                Case ReportCommand.SaveFileAs
                    Using d As New SaveFileDialog With {.Filter = "Report layout|*.repx|All files|*.*"}
                        If d.ShowDialog(Me) = DialogResult.OK Then SaveReport(d.FileName)
                    End Using
                Case ReportCommand.InsertLabel
                    Dim band = TryCast(_grid.SelectedObject, Band)
                    If band Is Nothing Then band = Report?.Bands.OfType(Of DetailBand)().FirstOrDefault()
                    If band Is Nothing Then Return
                    band.Controls.Add(New XRLabel With {.Name = "xrLabel" & (Report.AllControls().Count() + 1), .Text = "Label"})
                    ReportState = ReportState.Changed : RefreshTree()
                Case ReportCommand.Delete
                    Dim c = TryCast(_grid.SelectedObject, XRControl)
                    If c Is Nothing OrElse c.Parent Is Nothing Then Return
                    c.Parent.Controls.Remove(c)
                    ReportState = ReportState.Changed : RefreshTree()
                Case ReportCommand.ShowPreviewTab
                    ' For this command DevExpress switches the design panel to its own Preview
                    ' tab, while this stub opens the report's preview in a separate window through
                    ' ShowPreview and does nothing when no report is open.
                    Report?.ShowPreview()
                Case ReportCommand.Exit
                    FindForm()?.Close()
            End Select
        End Sub

        Public Sub SaveReport(fileName As String)
            If Report Is Nothing Then Return
            Report.SaveLayout(fileName)
            Me.FileName = fileName
            ReportState = ReportState.Saved
        End Sub

        Private Sub RefreshTree()
            _tree.Nodes.Clear()
            If Report Is Nothing Then Return
            Dim add As Action(Of TreeNodeCollection, XRControl) = Nothing
            add = Sub(nodes, c)
                      Dim n = nodes.Add(NodeText(c))
                      n.Tag = c
                      For Each child In c.Controls : add(n.Nodes, child) : Next
                  End Sub
            add(_tree.Nodes, Report)
            _tree.ExpandAll()
        End Sub

        Private Shared Function NodeText(o As Object) As String
            Dim c = CType(o, XRControl)
            Dim b = c.DataBindings("Text")
            Return c.GetType().Name & " " & c.Name & If(b IsNot Nothing, " [" & b.DataMember & "]", If(c.Text <> "", " """ & c.Text & """", ""))
        End Function
    End Class

    ' Designer-form items: plain bar, editor and dock items.
    Public Class CommandBarItem
        Inherits DevExpress.XtraBars.BarButtonItem

        Public Property Command As ReportCommand
    End Class

    Public Class DesignBar
        Inherits DevExpress.XtraBars.Bar
    End Class

    Public Class XRZoomBarEditItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class DesignRepositoryItemComboBox
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    End Class

    Public Class RecentlyUsedItemsComboBox
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    End Class

    Public Class XRDesignDockManager
        Inherits DevExpress.XtraBars.Docking.DockManager
    End Class

    Public Class ToolBoxDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class ReportExplorerDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class FieldListDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class PropertyGridDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class DesignControlContainer
        Inherits DevExpress.XtraBars.Docking.ControlContainer
    End Class

End Namespace
