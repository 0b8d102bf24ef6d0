<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmStockTakeLock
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
        Me.gdLockControl = New DevExpress.XtraGrid.GridControl()
        Me.gvStockTakeLock = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcolSerialNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolItemCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolItemDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolLockQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolReLock = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolUOM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lblDesc1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblDesc2 = New DevExpress.XtraEditors.LabelControl()
        Me.chkRelock = New DevExpress.XtraEditors.CheckEdit()
        Me.lblDesc3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblReLockQty = New DevExpress.XtraEditors.LabelControl()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gdLockControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStockTakeLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRelock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gdLockControl
        '
        Me.gdLockControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gdLockControl.EmbeddedNavigator.Name = ""
        Me.gdLockControl.Location = New System.Drawing.Point(5, 125)
        Me.gdLockControl.MainView = Me.gvStockTakeLock
        Me.gdLockControl.Name = "gdLockControl"
        Me.gdLockControl.Size = New System.Drawing.Size(669, 312)
        Me.gdLockControl.TabIndex = 0
        Me.gdLockControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStockTakeLock})
        '
        'gvStockTakeLock
        '
        Me.gvStockTakeLock.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcolSerialNo, Me.gcolItemCode, Me.gcolItemDesc, Me.gcolLockQty, Me.gcolReLock, Me.gcolUOM})
        Me.gvStockTakeLock.GridControl = Me.gdLockControl
        Me.gvStockTakeLock.Name = "gvStockTakeLock"
        '
        'gcolSerialNo
        '
        Me.gcolSerialNo.Caption = "Serial No."
        Me.gcolSerialNo.FieldName = "SerialNo"
        Me.gcolSerialNo.Name = "gcolSerialNo"
        Me.gcolSerialNo.OptionsColumn.AllowEdit = False
        Me.gcolSerialNo.OptionsColumn.AllowFocus = False
        Me.gcolSerialNo.Visible = True
        Me.gcolSerialNo.VisibleIndex = 0
        Me.gcolSerialNo.Width = 92
        '
        'gcolItemCode
        '
        Me.gcolItemCode.Caption = "Item Code"
        Me.gcolItemCode.FieldName = "ItemCode"
        Me.gcolItemCode.Name = "gcolItemCode"
        Me.gcolItemCode.OptionsColumn.AllowEdit = False
        Me.gcolItemCode.OptionsColumn.AllowFocus = False
        Me.gcolItemCode.Visible = True
        Me.gcolItemCode.VisibleIndex = 1
        Me.gcolItemCode.Width = 92
        '
        'gcolItemDesc
        '
        Me.gcolItemDesc.Caption = "Item Description"
        Me.gcolItemDesc.FieldName = "Description"
        Me.gcolItemDesc.Name = "gcolItemDesc"
        Me.gcolItemDesc.OptionsColumn.AllowEdit = False
        Me.gcolItemDesc.OptionsColumn.AllowFocus = False
        Me.gcolItemDesc.Visible = True
        Me.gcolItemDesc.VisibleIndex = 2
        Me.gcolItemDesc.Width = 137
        '
        'gcolLockQty
        '
        Me.gcolLockQty.Caption = "Lock Qty"
        Me.gcolLockQty.FieldName = "Qty"
        Me.gcolLockQty.Name = "gcolLockQty"
        Me.gcolLockQty.OptionsColumn.AllowEdit = False
        Me.gcolLockQty.OptionsColumn.AllowFocus = False
        Me.gcolLockQty.Visible = True
        Me.gcolLockQty.VisibleIndex = 3
        Me.gcolLockQty.Width = 81
        '
        'gcolReLock
        '
        Me.gcolReLock.AppearanceCell.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.gcolReLock.AppearanceCell.Options.UseBackColor = True
        Me.gcolReLock.Caption = "ReLock Qty"
        Me.gcolReLock.FieldName = "ReLock"
        Me.gcolReLock.Name = "gcolReLock"
        Me.gcolReLock.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.gcolReLock.Visible = True
        Me.gcolReLock.VisibleIndex = 4
        Me.gcolReLock.Width = 99
        '
        'gcolUOM
        '
        Me.gcolUOM.Caption = "UOM"
        Me.gcolUOM.FieldName = "ItemUOM"
        Me.gcolUOM.Name = "gcolUOM"
        Me.gcolUOM.OptionsColumn.AllowEdit = False
        Me.gcolUOM.OptionsColumn.AllowFocus = False
        Me.gcolUOM.Visible = True
        Me.gcolUOM.VisibleIndex = 5
        Me.gcolUOM.Width = 55
        '
        'lblDesc1
        '
        Me.lblDesc1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblDesc1.Appearance.Options.UseFont = True
        Me.lblDesc1.Location = New System.Drawing.Point(12, 12)
        Me.lblDesc1.Name = "lblDesc1"
        Me.lblDesc1.Size = New System.Drawing.Size(129, 13)
        Me.lblDesc1.TabIndex = 1
        Me.lblDesc1.Text = "Selected Serial No:"
        '
        'lblDesc2
        '
        Me.lblDesc2.Location = New System.Drawing.Point(51, 36)
        Me.lblDesc2.Name = "lblDesc2"
        Me.lblDesc2.Size = New System.Drawing.Size(557, 13)
        Me.lblDesc2.TabIndex = 2
        Me.lblDesc2.Text = "LabelControl1"
        '
        'chkRelock
        '
        Me.chkRelock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkRelock.Location = New System.Drawing.Point(3, 100)
        Me.chkRelock.Name = "chkRelock"
        Me.chkRelock.Properties.Caption = "Lock All"
        Me.chkRelock.Size = New System.Drawing.Size(109, 19)
        Me.chkRelock.TabIndex = 3
        '
        'lblDesc3
        '
        Me.lblDesc3.Location = New System.Drawing.Point(51, 61)
        Me.lblDesc3.Name = "lblDesc3"
        Me.lblDesc3.Size = New System.Drawing.Size(236, 13)
        Me.lblDesc3.TabIndex = 4
        Me.lblDesc3.Text = "No. Of Item to Be relock in Stock Take Count"
        '
        'lblReLockQty
        '
        Me.lblReLockQty.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblReLockQty.Appearance.Options.UseFont = True
        Me.lblReLockQty.Location = New System.Drawing.Point(293, 60)
        Me.lblReLockQty.Name = "lblReLockQty"
        Me.lblReLockQty.Size = New System.Drawing.Size(0, 14)
        Me.lblReLockQty.TabIndex = 5
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(593, 443)
        Me.cmdClose.LookAndFeel.SkinName = "Caramel"
        Me.cmdClose.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 41
        Me.cmdClose.Text = "Close"
        '
        'XtraFrmStockTakeLock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 471)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblReLockQty)
        Me.Controls.Add(Me.lblDesc3)
        Me.Controls.Add(Me.chkRelock)
        Me.Controls.Add(Me.lblDesc2)
        Me.Controls.Add(Me.lblDesc1)
        Me.Controls.Add(Me.gdLockControl)
        Me.Name = "XtraFrmStockTakeLock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Relock StockTake Item"
        CType(Me.gdLockControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStockTakeLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRelock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gdLockControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStockTakeLock As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcolSerialNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolItemCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolItemDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolLockQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolReLock As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolUOM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lblDesc1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDesc2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkRelock As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblDesc3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblReLockQty As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
End Class
