<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmValidateStock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmValidateStock))
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.gcStockStorage = New DevExpress.XtraGrid.GridControl
        Me.gvStockStorage = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcTransaction = New DevExpress.XtraGrid.GridControl
        Me.gvTransaction = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.repoGlkLocation = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.repoBtnDel = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.repoChkNewSerial = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.btnAutoCorrect = New DevExpress.XtraEditors.SimpleButton
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.lblInstruction = New DevExpress.XtraEditors.LabelControl
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycGcTransaction = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycGcStockStorage = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycMain.SuspendLayout()
        CType(Me.gcStockStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStockStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcTransaction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTransaction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoGlkLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoBtnDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoChkNewSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycGcTransaction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycGcStockStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lycMain
        '
        Me.lycMain.Controls.Add(Me.gcStockStorage)
        Me.lycMain.Controls.Add(Me.gcTransaction)
        Me.lycMain.Controls.Add(Me.btnAutoCorrect)
        Me.lycMain.Controls.Add(Me.btnPrint)
        Me.lycMain.Controls.Add(Me.btnOK)
        Me.lycMain.Controls.Add(Me.lblInstruction)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Location = New System.Drawing.Point(0, 0)
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.lycMain.Size = New System.Drawing.Size(810, 479)
        Me.lycMain.TabIndex = 0
        Me.lycMain.Text = "LayoutControl1"
        '
        'gcStockStorage
        '
        Me.gcStockStorage.Location = New System.Drawing.Point(12, 97)
        Me.gcStockStorage.MainView = Me.gvStockStorage
        Me.gcStockStorage.Name = "gcStockStorage"
        Me.gcStockStorage.Size = New System.Drawing.Size(391, 344)
        Me.gcStockStorage.TabIndex = 10
        Me.gcStockStorage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStockStorage})
        '
        'gvStockStorage
        '
        Me.gvStockStorage.GridControl = Me.gcStockStorage
        Me.gvStockStorage.Name = "gvStockStorage"
        Me.gvStockStorage.OptionsView.ShowGroupPanel = False
        '
        'gcTransaction
        '
        Me.gcTransaction.Location = New System.Drawing.Point(407, 97)
        Me.gcTransaction.MainView = Me.gvTransaction
        Me.gcTransaction.Name = "gcTransaction"
        Me.gcTransaction.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repoGlkLocation, Me.repoBtnDel, Me.repoChkNewSerial})
        Me.gcTransaction.Size = New System.Drawing.Size(391, 344)
        Me.gcTransaction.TabIndex = 9
        Me.gcTransaction.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTransaction})
        '
        'gvTransaction
        '
        Me.gvTransaction.GridControl = Me.gcTransaction
        Me.gvTransaction.Name = "gvTransaction"
        Me.gvTransaction.OptionsView.ShowGroupPanel = False
        '
        'repoGlkLocation
        '
        Me.repoGlkLocation.AutoHeight = False
        Me.repoGlkLocation.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoGlkLocation.DisplayMember = "LOCATION"
        Me.repoGlkLocation.Name = "repoGlkLocation"
        Me.repoGlkLocation.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.StartsWith
        Me.repoGlkLocation.ValueMember = "LOCATION_CODE"
        Me.repoGlkLocation.View = Me.RepositoryItemGridLookUpEdit1View
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'repoBtnDel
        '
        Me.repoBtnDel.AutoHeight = False
        Me.repoBtnDel.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.repoBtnDel.Name = "repoBtnDel"
        Me.repoBtnDel.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'repoChkNewSerial
        '
        Me.repoChkNewSerial.AutoHeight = False
        Me.repoChkNewSerial.Name = "repoChkNewSerial"
        '
        'btnAutoCorrect
        '
        Me.btnAutoCorrect.Location = New System.Drawing.Point(654, 55)
        Me.btnAutoCorrect.Name = "btnAutoCorrect"
        Me.btnAutoCorrect.Size = New System.Drawing.Size(144, 22)
        Me.btnAutoCorrect.StyleController = Me.lycMain
        Me.btnAutoCorrect.TabIndex = 8
        Me.btnAutoCorrect.Text = "Auto Correct"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(12, 445)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(109, 22)
        Me.btnPrint.StyleController = Me.lycMain
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "Print"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(651, 445)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(147, 22)
        Me.btnOK.StyleController = Me.lycMain
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        '
        'lblInstruction
        '
        Me.lblInstruction.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblInstruction.Location = New System.Drawing.Point(12, 12)
        Me.lblInstruction.Name = "lblInstruction"
        Me.lblInstruction.Size = New System.Drawing.Size(786, 39)
        Me.lblInstruction.StyleController = Me.lycMain
        Me.lblInstruction.TabIndex = 4
        Me.lblInstruction.Text = resources.GetString("lblInstruction.Text")
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem4, Me.EmptySpaceItem2, Me.LayoutControlItem5, Me.lycGcTransaction, Me.lycGcStockStorage})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(810, 479)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lblInstruction
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(790, 43)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnOK
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(639, 433)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(151, 26)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(113, 433)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(526, 26)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnPrint
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 433)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(113, 26)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 43)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(642, 26)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnAutoCorrect
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(642, 43)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(148, 26)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        Me.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'lycGcTransaction
        '
        Me.lycGcTransaction.Control = Me.gcTransaction
        Me.lycGcTransaction.CustomizationFormText = "lycGcTransaction"
        Me.lycGcTransaction.Location = New System.Drawing.Point(395, 69)
        Me.lycGcTransaction.Name = "lycGcTransaction"
        Me.lycGcTransaction.Size = New System.Drawing.Size(395, 364)
        Me.lycGcTransaction.Text = "lycGcTransaction"
        Me.lycGcTransaction.TextLocation = DevExpress.Utils.Locations.Right
        Me.lycGcTransaction.TextSize = New System.Drawing.Size(94, 13)
        '
        'lycGcStockStorage
        '
        Me.lycGcStockStorage.Control = Me.gcStockStorage
        Me.lycGcStockStorage.CustomizationFormText = "lycGcStockStorage"
        Me.lycGcStockStorage.Location = New System.Drawing.Point(0, 69)
        Me.lycGcStockStorage.Name = "lycGcStockStorage"
        Me.lycGcStockStorage.Size = New System.Drawing.Size(395, 364)
        Me.lycGcStockStorage.Text = "lycGcStockStorage"
        Me.lycGcStockStorage.TextLocation = DevExpress.Utils.Locations.Right
        Me.lycGcStockStorage.TextSize = New System.Drawing.Size(94, 13)
        '
        'XtraFrmValidateStock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 479)
        Me.Controls.Add(Me.lycMain)
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmValidateStock"
        Me.Text = "Stock Movement"
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycMain.ResumeLayout(False)
        CType(Me.gcStockStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStockStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcTransaction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTransaction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoGlkLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoBtnDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoChkNewSerial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycGcTransaction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycGcStockStorage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblInstruction As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnAutoCorrect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcStockStorage As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStockStorage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcTransaction As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTransaction As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lycGcTransaction As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycGcStockStorage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents repoGlkLocation As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents repoBtnDel As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repoChkNewSerial As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class
