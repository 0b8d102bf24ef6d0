<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmMigration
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmMigration))
        Me.gcMigrateList = New DevExpress.XtraGrid.GridControl()
        Me.gvMigrateList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepPicEdit = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdMigrate = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSaveError = New DevExpress.XtraEditors.SimpleButton()
        Me.btnServerConnection = New DevExpress.XtraEditors.ButtonEdit()
        Me.gcConnectionProp = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.btnDestServerConnection = New DevExpress.XtraEditors.ButtonEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.gcMigrateList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvMigrateList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepPicEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnServerConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcConnectionProp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcConnectionProp.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.btnDestServerConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcMigrateList
        '
        Me.gcMigrateList.Location = New System.Drawing.Point(-1, 138)
        Me.gcMigrateList.MainView = Me.gvMigrateList
        Me.gcMigrateList.Name = "gcMigrateList"
        Me.gcMigrateList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepPicEdit})
        Me.gcMigrateList.Size = New System.Drawing.Size(710, 274)
        Me.gcMigrateList.TabIndex = 2
        Me.gcMigrateList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMigrateList})
        '
        'gvMigrateList
        '
        Me.gvMigrateList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.gvMigrateList.GridControl = Me.gcMigrateList
        Me.gvMigrateList.Name = "gvMigrateList"
        Me.gvMigrateList.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "picture"
        Me.GridColumn1.ColumnEdit = Me.RepPicEdit
        Me.GridColumn1.FieldName = "picture"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 48
        '
        'RepPicEdit
        '
        Me.RepPicEdit.Name = "RepPicEdit"
        Me.RepPicEdit.NullText = " "
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Table"
        Me.GridColumn2.FieldName = "tbl_name"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 211
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Status"
        Me.GridColumn3.FieldName = "process_status"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 211
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Message"
        Me.GridColumn4.FieldName = "failed_message"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 219
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.White
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Image = CType(resources.GetObject("LabelControl1.Appearance.Image"), System.Drawing.Image)
        Me.LabelControl1.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelControl1.Appearance.Options.UseBackColor = True
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseImage = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl1.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(710, 73)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "   Run Migration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   (This step will migrate setting data from Version 2 Into Version" & _
            " 3)"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(634, 418)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdMigrate
        '
        Me.cmdMigrate.Location = New System.Drawing.Point(522, 418)
        Me.cmdMigrate.Name = "cmdMigrate"
        Me.cmdMigrate.Size = New System.Drawing.Size(106, 23)
        Me.cmdMigrate.TabIndex = 4
        Me.cmdMigrate.Text = "Migrate Data Now."
        '
        'cmdSaveError
        '
        Me.cmdSaveError.Location = New System.Drawing.Point(0, 418)
        Me.cmdSaveError.Name = "cmdSaveError"
        Me.cmdSaveError.Size = New System.Drawing.Size(81, 23)
        Me.cmdSaveError.TabIndex = 3
        Me.cmdSaveError.Text = "Save Log Files"
        '
        'btnServerConnection
        '
        Me.btnServerConnection.Location = New System.Drawing.Point(104, 23)
        Me.btnServerConnection.Name = "btnServerConnection"
        Me.btnServerConnection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Change", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing)})
        Me.btnServerConnection.Properties.ReadOnly = True
        Me.btnServerConnection.Size = New System.Drawing.Size(239, 20)
        Me.btnServerConnection.TabIndex = 1
        '
        'gcConnectionProp
        '
        Me.gcConnectionProp.Controls.Add(Me.LabelControl2)
        Me.gcConnectionProp.Controls.Add(Me.btnServerConnection)
        Me.gcConnectionProp.Location = New System.Drawing.Point(2, 79)
        Me.gcConnectionProp.Name = "gcConnectionProp"
        Me.gcConnectionProp.Size = New System.Drawing.Size(348, 53)
        Me.gcConnectionProp.TabIndex = 1
        Me.gcConnectionProp.Text = "Source Server Connection"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(5, 26)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Connection String:"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Money Twins"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.btnDestServerConnection)
        Me.GroupControl1.Location = New System.Drawing.Point(356, 79)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(350, 53)
        Me.GroupControl1.TabIndex = 6
        Me.GroupControl1.Text = "Destination Server Connection"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(5, 26)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl3.TabIndex = 0
        Me.LabelControl3.Text = "Connection String:"
        '
        'btnDestServerConnection
        '
        Me.btnDestServerConnection.Location = New System.Drawing.Point(104, 23)
        Me.btnDestServerConnection.Name = "btnDestServerConnection"
        Me.btnDestServerConnection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Change", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing)})
        Me.btnDestServerConnection.Properties.ReadOnly = True
        Me.btnDestServerConnection.Size = New System.Drawing.Size(241, 20)
        Me.btnDestServerConnection.TabIndex = 1
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "GridColumn5"
        Me.GridColumn5.FieldName = "idx"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.ShowInCustomizationForm = False
        '
        'XtraFrmMigration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 446)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.gcConnectionProp)
        Me.Controls.Add(Me.cmdSaveError)
        Me.Controls.Add(Me.cmdMigrate)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.gcMigrateList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(716, 474)
        Me.MinimizeBox = False
        Me.Name = "XtraFrmMigration"
        Me.Text = "Migrate Data"
        CType(Me.gcMigrateList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMigrateList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepPicEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnServerConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcConnectionProp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcConnectionProp.ResumeLayout(False)
        Me.gcConnectionProp.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.btnDestServerConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcMigrateList As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMigrateList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdMigrate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSaveError As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnServerConnection As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents gcConnectionProp As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepPicEdit As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnDestServerConnection As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
End Class
