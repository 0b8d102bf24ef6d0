<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmProductPrice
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
        Me.GrpCtrlItemPriceMaster = New DevExpress.XtraEditors.GroupControl()
        Me.GridCtrlItemPrice = New DevExpress.XtraGrid.GridControl()
        Me.GridViewitemUOMPrice = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdChgColName = New DevExpress.XtraEditors.SimpleButton()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.GrpCtrlItemPriceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlItemPriceMaster.SuspendLayout()
        CType(Me.GridCtrlItemPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewitemUOMPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpCtrlItemPriceMaster
        '
        Me.GrpCtrlItemPriceMaster.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpCtrlItemPriceMaster.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.GrpCtrlItemPriceMaster.Appearance.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GrpCtrlItemPriceMaster.Appearance.Options.UseBackColor = True
        Me.GrpCtrlItemPriceMaster.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GrpCtrlItemPriceMaster.Controls.Add(Me.GridCtrlItemPrice)
        Me.GrpCtrlItemPriceMaster.Location = New System.Drawing.Point(0, 0)
        Me.GrpCtrlItemPriceMaster.LookAndFeel.SkinName = "Caramel"
        Me.GrpCtrlItemPriceMaster.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpCtrlItemPriceMaster.Name = "GrpCtrlItemPriceMaster"
        Me.GrpCtrlItemPriceMaster.Size = New System.Drawing.Size(730, 559)
        Me.GrpCtrlItemPriceMaster.TabIndex = 0
        Me.GrpCtrlItemPriceMaster.Text = "xxx"
        '
        'GridCtrlItemPrice
        '
        Me.GridCtrlItemPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCtrlItemPrice.Location = New System.Drawing.Point(0, 0)
        Me.GridCtrlItemPrice.MainView = Me.GridViewitemUOMPrice
        Me.GridCtrlItemPrice.Name = "GridCtrlItemPrice"
        Me.GridCtrlItemPrice.Size = New System.Drawing.Size(730, 559)
        Me.GridCtrlItemPrice.TabIndex = 2
        Me.GridCtrlItemPrice.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewitemUOMPrice})
        '
        'GridViewitemUOMPrice
        '
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewitemUOMPrice.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewitemUOMPrice.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewitemUOMPrice.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewitemUOMPrice.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewitemUOMPrice.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewitemUOMPrice.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewitemUOMPrice.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewitemUOMPrice.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewitemUOMPrice.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewitemUOMPrice.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewitemUOMPrice.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewitemUOMPrice.Appearance.GroupPanel.Font = New System.Drawing.Font("MS Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewitemUOMPrice.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewitemUOMPrice.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewitemUOMPrice.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewitemUOMPrice.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewitemUOMPrice.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewitemUOMPrice.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewitemUOMPrice.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewitemUOMPrice.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewitemUOMPrice.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewitemUOMPrice.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewitemUOMPrice.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewitemUOMPrice.Appearance.Row.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.Row.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewitemUOMPrice.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewitemUOMPrice.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewitemUOMPrice.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewitemUOMPrice.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewitemUOMPrice.GridControl = Me.GridCtrlItemPrice
        Me.GridViewitemUOMPrice.GroupPanelText = "โปรดลากหัวคอลัมน์ที่ต้องการจัดกลุ่มมาวางที่นี่"
        Me.GridViewitemUOMPrice.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewitemUOMPrice.Name = "GridViewitemUOMPrice"
        Me.GridViewitemUOMPrice.OptionsView.ColumnAutoWidth = False
        Me.GridViewitemUOMPrice.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewitemUOMPrice.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewitemUOMPrice.OptionsView.ShowAutoFilterRow = True
        Me.GridViewitemUOMPrice.PaintStyleName = "WindowsXP"
        Me.GridViewitemUOMPrice.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(562, 566)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "ปิ&ด"
        Me.cmdClose.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(643, 565)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "ตกลง"
        '
        'cmdChgColName
        '
        Me.cmdChgColName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdChgColName.Location = New System.Drawing.Point(0, 566)
        Me.cmdChgColName.Name = "cmdChgColName"
        Me.cmdChgColName.Size = New System.Drawing.Size(99, 23)
        Me.cmdChgColName.TabIndex = 5
        Me.cmdChgColName.Text = "Change Column"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Caramel"
        '
        'XtraFrmProductPrice
        '
        Me.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 596)
        Me.Controls.Add(Me.cmdChgColName)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.GrpCtrlItemPriceMaster)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.LookAndFeel.SkinName = "Caramel"
        Me.Name = "XtraFrmProductPrice"
        Me.Text = "Purchase Price"
        CType(Me.GrpCtrlItemPriceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlItemPriceMaster.ResumeLayout(False)
        CType(Me.GridCtrlItemPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewitemUOMPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpCtrlItemPriceMaster As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridCtrlItemPrice As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewitemUOMPrice As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdChgColName As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
End Class
