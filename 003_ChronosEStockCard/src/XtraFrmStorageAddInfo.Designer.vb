<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmStorageAddInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmStorageAddInfo))
        Me.GrpCtrlPreviousInfo = New DevExpress.XtraEditors.GroupControl()
        Me.ItemLookupEdit = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtSerialRequired = New DevExpress.XtraEditors.TextEdit()
        Me.txtlocRequired = New DevExpress.XtraEditors.TextEdit()
        Me.txtQty = New DevExpress.XtraEditors.TextEdit()
        Me.ItemUOMLookup = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblItem = New System.Windows.Forms.Label()
        Me.gbAddInfo = New System.Windows.Forms.GroupBox()
        Me.GridCtrlAddInfo = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAddInfo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.AddInfoToolTips = New DevExpress.Utils.ToolTipController(Me.components)
        Me.cmdSetup = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GrpCtrlPreviousInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlPreviousInfo.SuspendLayout()
        CType(Me.ItemLookupEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSerialRequired.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtlocRequired.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemUOMLookup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAddInfo.SuspendLayout()
        CType(Me.GridCtrlAddInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAddInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpCtrlPreviousInfo
        '
        Me.GrpCtrlPreviousInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpCtrlPreviousInfo.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.GrpCtrlPreviousInfo.Appearance.Options.UseBackColor = True
        Me.GrpCtrlPreviousInfo.AppearanceCaption.Font = New System.Drawing.Font(Global.ChrStr.StringTable.GetString(815990), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpCtrlPreviousInfo.AppearanceCaption.Options.UseFont = True
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.ItemLookupEdit)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.txtSerialRequired)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.txtlocRequired)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.txtQty)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.ItemUOMLookup)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.Label4)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.Label1)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.Label2)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.Label5)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.Label3)
        Me.GrpCtrlPreviousInfo.Controls.Add(Me.lblItem)
        Me.GrpCtrlPreviousInfo.Location = New System.Drawing.Point(12, 12)
        Me.GrpCtrlPreviousInfo.LookAndFeel.SkinName = Global.ChrStr.StringTable.GetString(816006)
        Me.GrpCtrlPreviousInfo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpCtrlPreviousInfo.Name = Global.ChrStr.StringTable.GetString(816032)
        Me.GrpCtrlPreviousInfo.Size = New System.Drawing.Size(721, 125)
        Me.GrpCtrlPreviousInfo.TabIndex = 0
        Me.GrpCtrlPreviousInfo.Text = Global.ChrStr.StringTable.GetString(816074)
        '
        'ItemLookupEdit
        '
        Me.ItemLookupEdit.EditValue = ""
        Me.ItemLookupEdit.Location = New System.Drawing.Point(106, 34)
        Me.ItemLookupEdit.Name = Global.ChrStr.StringTable.GetString(816118)
        Me.ItemLookupEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ItemLookupEdit.Properties.ImmediatePopup = True
        Me.ItemLookupEdit.Properties.NullText = ""
        Me.ItemLookupEdit.Properties.PopupFormMinSize = New System.Drawing.Size(600, 300)
        Me.ItemLookupEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ItemLookupEdit.Properties.View = Me.GridLookUpEdit1View
        Me.ItemLookupEdit.Size = New System.Drawing.Size(224, 20)
        Me.ItemLookupEdit.TabIndex = 1
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = Global.ChrStr.StringTable.GetString(816150)
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'txtSerialRequired
        '
        Me.txtSerialRequired.Location = New System.Drawing.Point(196, 91)
        Me.txtSerialRequired.Name = Global.ChrStr.StringTable.GetString(816192)
        Me.txtSerialRequired.Properties.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.txtSerialRequired.Properties.Appearance.Options.UseBackColor = True
        Me.txtSerialRequired.Size = New System.Drawing.Size(49, 20)
        Me.txtSerialRequired.TabIndex = 9
        '
        'txtlocRequired
        '
        Me.txtlocRequired.Location = New System.Drawing.Point(106, 91)
        Me.txtlocRequired.Name = Global.ChrStr.StringTable.GetString(816230)
        Me.txtlocRequired.Properties.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.txtlocRequired.Properties.Appearance.Options.UseBackColor = True
        Me.txtlocRequired.Size = New System.Drawing.Size(49, 20)
        Me.txtlocRequired.TabIndex = 7
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(106, 61)
        Me.txtQty.Name = Global.ChrStr.StringTable.GetString(816262)
        Me.txtQty.Properties.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.txtQty.Properties.Appearance.Options.UseBackColor = True
        Me.txtQty.Size = New System.Drawing.Size(84, 20)
        Me.txtQty.TabIndex = 3
        '
        'ItemUOMLookup
        '
        Me.ItemUOMLookup.EditValue = ""
        Me.ItemUOMLookup.Location = New System.Drawing.Point(196, 61)
        Me.ItemUOMLookup.Name = Global.ChrStr.StringTable.GetString(816278)
        Me.ItemUOMLookup.Properties.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.ItemUOMLookup.Properties.Appearance.Options.UseBackColor = True
        Me.ItemUOMLookup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ItemUOMLookup.Properties.NullText = ""
        Me.ItemUOMLookup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ItemUOMLookup.Size = New System.Drawing.Size(92, 20)
        Me.ItemUOMLookup.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(294, 64)
        Me.Label4.Name = Global.ChrStr.StringTable.GetString(816308)
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = Global.ChrStr.StringTable.GetString(816324)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(34, 94)
        Me.Label1.Name = Global.ChrStr.StringTable.GetString(816340)
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = Global.ChrStr.StringTable.GetString(816356)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(154, 94)
        Me.Label2.Name = Global.ChrStr.StringTable.GetString(816384)
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = Global.ChrStr.StringTable.GetString(816400)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(68, 64)
        Me.Label5.Name = Global.ChrStr.StringTable.GetString(816414)
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = Global.ChrStr.StringTable.GetString(816430)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(246, 94)
        Me.Label3.Name = Global.ChrStr.StringTable.GetString(816444)
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = Global.ChrStr.StringTable.GetString(816460)
        '
        'lblItem
        '
        Me.lblItem.AutoSize = True
        Me.lblItem.BackColor = System.Drawing.Color.Transparent
        Me.lblItem.Location = New System.Drawing.Point(36, 37)
        Me.lblItem.Name = Global.ChrStr.StringTable.GetString(816480)
        Me.lblItem.Size = New System.Drawing.Size(64, 13)
        Me.lblItem.TabIndex = 0
        Me.lblItem.Text = Global.ChrStr.StringTable.GetString(816498)
        '
        'gbAddInfo
        '
        Me.gbAddInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAddInfo.BackColor = System.Drawing.Color.GhostWhite
        Me.gbAddInfo.Controls.Add(Me.GridCtrlAddInfo)
        Me.gbAddInfo.Location = New System.Drawing.Point(12, 188)
        Me.gbAddInfo.Name = Global.ChrStr.StringTable.GetString(816524)
        Me.gbAddInfo.Size = New System.Drawing.Size(724, 272)
        Me.gbAddInfo.TabIndex = 2
        Me.gbAddInfo.TabStop = False
        '
        'GridCtrlAddInfo
        '
        Me.GridCtrlAddInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCtrlAddInfo.Location = New System.Drawing.Point(3, 17)
        Me.GridCtrlAddInfo.MainView = Me.GridViewAddInfo
        Me.GridCtrlAddInfo.Name = Global.ChrStr.StringTable.GetString(816546)
        Me.GridCtrlAddInfo.Size = New System.Drawing.Size(718, 252)
        Me.GridCtrlAddInfo.TabIndex = 0
        Me.GridCtrlAddInfo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAddInfo})
        '
        'GridViewAddInfo
        '
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.GroupPanel.BackColor = System.Drawing.Color.MidnightBlue
        Me.GridViewAddInfo.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewAddInfo.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupRow.Font = New System.Drawing.Font(Global.ChrStr.StringTable.GetString(816580), 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewAddInfo.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewAddInfo.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAddInfo.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAddInfo.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.Row.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.Row.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewAddInfo.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAddInfo.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewAddInfo.GridControl = Me.GridCtrlAddInfo
        Me.GridViewAddInfo.Name = Global.ChrStr.StringTable.GetString(816596)
        Me.GridViewAddInfo.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewAddInfo.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewAddInfo.OptionsView.ShowGroupPanel = False
        Me.GridViewAddInfo.PaintStyleName = Global.ChrStr.StringTable.GetString(816630)
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(644, 467)
        Me.cmdCancel.Name = Global.ChrStr.StringTable.GetString(816640)
        Me.cmdCancel.Size = New System.Drawing.Size(89, 23)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = Global.ChrStr.StringTable.GetString(816662)
        '
        'cmdAccept
        '
        Me.cmdAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAccept.Location = New System.Drawing.Point(549, 467)
        Me.cmdAccept.LookAndFeel.SkinName = Global.ChrStr.StringTable.GetString(816678)
        Me.cmdAccept.Name = Global.ChrStr.StringTable.GetString(816704)
        Me.cmdAccept.Size = New System.Drawing.Size(89, 23)
        Me.cmdAccept.TabIndex = 3
        Me.cmdAccept.Text = Global.ChrStr.StringTable.GetString(816726)
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = Global.ChrStr.StringTable.GetString(816742)
        '
        'AddInfoToolTips
        '
        Me.AddInfoToolTips.IconSize = DevExpress.Utils.ToolTipIconSize.Large
        Me.AddInfoToolTips.Rounded = True
        '
        'cmdSetup
        '
        Me.cmdSetup.AllowFocus = False
        Me.cmdSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSetup.Image = CType(resources.GetObject(Global.ChrStr.StringTable.GetString(816768)), System.Drawing.Image)
        Me.cmdSetup.Location = New System.Drawing.Point(12, 466)
        Me.cmdSetup.Name = Global.ChrStr.StringTable.GetString(816800)
        Me.cmdSetup.Size = New System.Drawing.Size(33, 24)
        Me.cmdSetup.TabIndex = 5
        Me.cmdSetup.TabStop = False
        Me.cmdSetup.ToolTip = Global.ChrStr.StringTable.GetString(816820)
        Me.cmdSetup.ToolTipTitle = Global.ChrStr.StringTable.GetString(816864)
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font(Global.ChrStr.StringTable.GetString(816876), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(12, 143)
        Me.LabelControl1.Name = Global.ChrStr.StringTable.GetString(816892)
        Me.LabelControl1.Size = New System.Drawing.Size(724, 39)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = Global.ChrStr.StringTable.GetString(816922)
        '
        'XtraFrmStorageAddInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 495)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.cmdSetup)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.gbAddInfo)
        Me.Controls.Add(Me.GrpCtrlPreviousInfo)
        Me.LookAndFeel.SkinName = Global.ChrStr.StringTable.GetString(817090)
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = Global.ChrStr.StringTable.GetString(817116)
        Me.Text = Global.ChrStr.StringTable.GetString(817162)
        CType(Me.GrpCtrlPreviousInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlPreviousInfo.ResumeLayout(False)
        Me.GrpCtrlPreviousInfo.PerformLayout()
        CType(Me.ItemLookupEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSerialRequired.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtlocRequired.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemUOMLookup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAddInfo.ResumeLayout(False)
        CType(Me.GridCtrlAddInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAddInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpCtrlPreviousInfo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents gbAddInfo As System.Windows.Forms.GroupBox
    Friend WithEvents GridCtrlAddInfo As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAddInfo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents ItemUOMLookup As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtSerialRequired As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtlocRequired As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtQty As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AddInfoToolTips As DevExpress.Utils.ToolTipController
    Private WithEvents cmdSetup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ItemLookupEdit As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
End Class
