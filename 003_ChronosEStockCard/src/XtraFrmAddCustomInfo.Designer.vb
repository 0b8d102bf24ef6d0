<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmAddCustomInfo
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
        Me.GridCtrlCustomInfo = New DevExpress.XtraGrid.GridControl()
        Me.GridViewCustomInfo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColLabelName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColExample = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GridCtrlCustomInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewCustomInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridCtrlCustomInfo
        '
        Me.GridCtrlCustomInfo.Location = New System.Drawing.Point(0, 0)
        Me.GridCtrlCustomInfo.LookAndFeel.SkinName = "Blue"
        Me.GridCtrlCustomInfo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GridCtrlCustomInfo.MainView = Me.GridViewCustomInfo
        Me.GridCtrlCustomInfo.Name = "GridCtrlCustomInfo"
        Me.GridCtrlCustomInfo.Size = New System.Drawing.Size(364, 454)
        Me.GridCtrlCustomInfo.TabIndex = 0
        Me.GridCtrlCustomInfo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewCustomInfo})
        '
        'GridViewCustomInfo
        '
        Me.GridViewCustomInfo.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCustomInfo.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCustomInfo.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridViewCustomInfo.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.GridViewCustomInfo.Appearance.Empty.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.GridViewCustomInfo.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.Empty.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCustomInfo.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewCustomInfo.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewCustomInfo.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewCustomInfo.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCustomInfo.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewCustomInfo.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewCustomInfo.Appearance.GroupPanel.BorderColor = System.Drawing.Color.RoyalBlue
        Me.GridViewCustomInfo.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewCustomInfo.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewCustomInfo.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCustomInfo.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewCustomInfo.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewCustomInfo.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewCustomInfo.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCustomInfo.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewCustomInfo.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewCustomInfo.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewCustomInfo.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewCustomInfo.Appearance.Row.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.Row.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewCustomInfo.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewCustomInfo.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewCustomInfo.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewCustomInfo.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewCustomInfo.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewCustomInfo.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColLabelName, Me.GridColValue, Me.GridColExample})
        Me.GridViewCustomInfo.GridControl = Me.GridCtrlCustomInfo
        Me.GridViewCustomInfo.Name = "GridViewCustomInfo"
        Me.GridViewCustomInfo.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewCustomInfo.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewCustomInfo.PaintStyleName = "WindowsXP"
        '
        'GridColLabelName
        '
        Me.GridColLabelName.Caption = "Názov vlastnosti"
        Me.GridColLabelName.FieldName = "LabelCol"
        Me.GridColLabelName.Name = "GridColLabelName"
        Me.GridColLabelName.Visible = True
        Me.GridColLabelName.VisibleIndex = 0
        '
        'GridColValue
        '
        Me.GridColValue.Caption = "Hodnota"
        Me.GridColValue.Name = "GridColValue"
        Me.GridColValue.Visible = True
        Me.GridColValue.VisibleIndex = 1
        '
        'GridColExample
        '
        Me.GridColExample.Caption = "Príklad"
        Me.GridColExample.Name = "GridColExample"
        Me.GridColExample.Visible = True
        Me.GridColExample.VisibleIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(274, 460)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(89, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Zrušiť"
        '
        'cmdAccept
        '
        Me.cmdAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAccept.Location = New System.Drawing.Point(180, 460)
        Me.cmdAccept.LookAndFeel.SkinName = "Blue"
        Me.cmdAccept.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(89, 23)
        Me.cmdAccept.TabIndex = 2
        Me.cmdAccept.Text = "Prijať"
        '
        'XtraFrmAddCustomInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 486)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GridCtrlCustomInfo)
        Me.IsMdiContainer = True
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XtraFrmAddCustomInfo"
        Me.Text = "Vlastné informácie"
        Me.TransparencyKey = System.Drawing.Color.Transparent
        CType(Me.GridCtrlCustomInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewCustomInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridCtrlCustomInfo As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewCustomInfo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColLabelName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColValue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColExample As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
End Class
