' A DevExpress form class holding two grid controls with their grid views, four buttons, a label,
' and the layout items and look-and-feel component that go with them. The constructor builds these
' controls by calling InitializeComponent. Dispose first releases the components container and
' then lets the base form clean up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStorageAddInfoSetupScreen
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdAddField As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridCtrlSelected As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSelectedField As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridCtrlAll As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAvailableField As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdRemoveField As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SelectedListLayout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AlllistLayout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents MoveLeftButton As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MoveNextButton As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblNotes As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Dim at class level makes these fields Private. The hashtable and the first dataset start as
    ''' Nothing until some code assigns them.
    ''' </summary>
    Dim dicRecordDetail As Hashtable
    Dim MainTable As DataSet
    Dim originalTable As DataSet = Nothing
    ''' <summary>
    ''' Starts False on each new instance of the form.
    ''' </summary>
    Private blnIsPrepared As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is False when the call comes from a finalizer, where managed objects must not
        ' be touched. The Nothing check covers a form that never created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
