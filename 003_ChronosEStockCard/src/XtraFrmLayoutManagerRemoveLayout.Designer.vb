<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmLayoutManagerRemoveLayout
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
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.gcLayoutList = New DevExpress.XtraGrid.GridControl()
        Me.gvLayoutList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcDel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcLayoutName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepCmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        CType(Me.gcLayoutList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLayoutList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepCmdDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(408, 251)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        '
        'gcLayoutList
        '
        Me.gcLayoutList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'gcLayoutList.EmbeddedNavigator
        '
        Me.gcLayoutList.EmbeddedNavigator.Name = ""
        Me.gcLayoutList.Location = New System.Drawing.Point(12, 12)
        Me.gcLayoutList.MainView = Me.gvLayoutList
        Me.gcLayoutList.Name = "gcLayoutList"
        Me.gcLayoutList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepCmdDelete})
        Me.gcLayoutList.Size = New System.Drawing.Size(471, 223)
        Me.gcLayoutList.TabIndex = 1
        Me.gcLayoutList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLayoutList})
        '
        'gvLayoutList
        '
        Me.gvLayoutList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcDel, Me.gcLayoutName})
        Me.gvLayoutList.GridControl = Me.gcLayoutList
        Me.gvLayoutList.Name = "gvLayoutList"
        '
        'gcDel
        '
        Me.gcDel.ColumnEdit = Me.RepCmdDelete
        Me.gcDel.FieldName = "cmdDel"
        Me.gcDel.Name = "gcDel"
        Me.gcDel.OptionsColumn.AllowMove = False
        Me.gcDel.OptionsColumn.AllowSize = False
        Me.gcDel.OptionsColumn.FixedWidth = True
        Me.gcDel.Visible = True
        Me.gcDel.VisibleIndex = 0
        Me.gcDel.Width = 28
        '
        'gcLayoutName
        '
        Me.gcLayoutName.Caption = "Saved Layouts"
        Me.gcLayoutName.FieldName = "LayoutName"
        Me.gcLayoutName.Name = "gcLayoutName"
        Me.gcLayoutName.Visible = True
        Me.gcLayoutName.VisibleIndex = 1
        Me.gcLayoutName.Width = 410
        '
        'RepCmdDelete
        '
        Me.RepCmdDelete.AutoHeight = False
        Me.RepCmdDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right)})
        Me.RepCmdDelete.Name = "RepCmdDelete"
        Me.RepCmdDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'XtraFrmLayoutManagerRemoveLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 286)
        Me.Controls.Add(Me.gcLayoutList)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "XtraFrmLayoutManagerRemoveLayout"
        Me.Text = "Remove Layout"
        CType(Me.gcLayoutList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLayoutList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepCmdDelete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcLayoutList As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLayoutList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepCmdDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gcLayoutName As DevExpress.XtraGrid.Columns.GridColumn

End Class
