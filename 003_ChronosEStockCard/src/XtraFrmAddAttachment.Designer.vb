Imports Chronos.eStockCardBusiness
Imports Chronos.eStockCardBusiness.Common
Imports Chronos.eStockCardBusiness.General
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmAddAttachment
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GridControlAttachment = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAttachment = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.LycAttachment = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdAddAttachment = New DevExpress.XtraEditors.SimpleButton()
        Me.txtBrowse = New DevExpress.XtraEditors.ButtonEdit()
        Me.cmdOkay = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.RepView = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        CType(Me.GridControlAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepcmdDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LycAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LycAttachment.SuspendLayout()
        CType(Me.txtBrowse.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControlAttachment
        '
        Me.GridControlAttachment.Location = New System.Drawing.Point(4, 81)
        Me.GridControlAttachment.MainView = Me.GridViewAttachment
        Me.GridControlAttachment.Name = "GridControlAttachment"
        Me.GridControlAttachment.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepcmdDelete, Me.RepView})
        Me.GridControlAttachment.Size = New System.Drawing.Size(419, 184)
        Me.GridControlAttachment.TabIndex = 0
        Me.GridControlAttachment.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAttachment})
        '
        'GridViewAttachment
        '
        Me.GridViewAttachment.GridControl = Me.GridControlAttachment
        Me.GridViewAttachment.Name = "GridViewAttachment"
        Me.GridViewAttachment.OptionsView.ColumnAutoWidth = False
        Me.GridViewAttachment.OptionsView.ShowGroupPanel = False
        '
        'RepcmdDelete
        '
        Me.RepcmdDelete.AutoHeight = False
        Me.RepcmdDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right)})
        Me.RepcmdDelete.Name = "RepcmdDelete"
        Me.RepcmdDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'LycAttachment
        '
        Me.LycAttachment.Controls.Add(Me.cmdAddAttachment)
        Me.LycAttachment.Controls.Add(Me.txtBrowse)
        Me.LycAttachment.Controls.Add(Me.cmdOkay)
        Me.LycAttachment.Controls.Add(Me.GridControlAttachment)
        Me.LycAttachment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LycAttachment.Location = New System.Drawing.Point(0, 0)
        Me.LycAttachment.Name = "LycAttachment"
        Me.LycAttachment.Root = Me.LayoutControlGroup1
        Me.LycAttachment.Size = New System.Drawing.Size(426, 295)
        Me.LycAttachment.TabIndex = 1
        Me.LycAttachment.Text = "LayoutControl1"
        '
        'cmdAddAttachment
        '
        Me.cmdAddAttachment.Location = New System.Drawing.Point(113, 29)
        Me.cmdAddAttachment.Name = "cmdAddAttachment"
        Me.cmdAddAttachment.Size = New System.Drawing.Size(91, 22)
        Me.cmdAddAttachment.StyleController = Me.LycAttachment
        Me.cmdAddAttachment.TabIndex = 6
        Me.cmdAddAttachment.Text = "Add Attachment"
        '
        'txtBrowse
        '
        Me.txtBrowse.Location = New System.Drawing.Point(107, 4)
        Me.txtBrowse.Name = "txtBrowse"
        Me.txtBrowse.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.txtBrowse.Size = New System.Drawing.Size(316, 20)
        Me.txtBrowse.StyleController = Me.LycAttachment
        Me.txtBrowse.TabIndex = 5
        '
        'cmdOkay
        '
        Me.cmdOkay.Location = New System.Drawing.Point(333, 270)
        Me.cmdOkay.Name = "cmdOkay"
        Me.cmdOkay.Size = New System.Drawing.Size(90, 22)
        Me.cmdOkay.StyleController = Me.LycAttachment
        Me.cmdOkay.TabIndex = 4
        Me.cmdOkay.Text = "OK"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(426, 295)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.GridControlAttachment
        Me.LayoutControlItem1.CustomizationFormText = "Approval Step"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(424, 214)
        Me.LayoutControlItem1.Text = "Attachment"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(98, 20)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdOkay
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(329, 266)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(95, 27)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 266)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(329, 27)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.txtBrowse
        Me.LayoutControlItem3.CustomizationFormText = "Attachment"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(424, 25)
        Me.LayoutControlItem3.Text = "Attachment"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(98, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdAddAttachment
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(109, 25)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(96, 27)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 25)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(109, 27)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(205, 25)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(219, 27)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'RepView
        '
        Me.RepView.AutoHeight = False
        Me.RepView.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.RepView.Name = "RepView"
        Me.RepView.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'XtraFrmAddAttachment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 295)
        Me.Controls.Add(Me.LycAttachment)
        Me.Name = "XtraFrmAddAttachment"
        Me.Text = "Add Attachment"
        CType(Me.GridControlAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepcmdDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LycAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LycAttachment.ResumeLayout(False)
        CType(Me.txtBrowse.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControlAttachment As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAttachment As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LycAttachment As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdOkay As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmdAddAttachment As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtBrowse As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents RepcmdDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepView As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
End Class
