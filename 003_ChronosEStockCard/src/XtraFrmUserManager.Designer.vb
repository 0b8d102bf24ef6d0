Partial Class XtraFrmUserManager
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(ObjLangTranslate.ReadTranslate(2453058))
		Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(ObjLangTranslate.ReadTranslate(2453076))
		Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(ObjLangTranslate.ReadTranslate(2453096), New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode8})
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmUserManager))
		Me.cmdClearUser = New DevExpress.XtraEditors.SimpleButton
		Me.cmdAddUser = New DevExpress.XtraEditors.SimpleButton
		Me.UserPic = New DevExpress.XtraEditors.PictureEdit
		Me.txtUserDepartment = New DevExpress.XtraEditors.TextEdit
		Me.txtRealName = New DevExpress.XtraEditors.TextEdit
		Me.txtPassword = New DevExpress.XtraEditors.TextEdit
		Me.txtUserId = New DevExpress.XtraEditors.TextEdit
		Me.cmdMoveLeft = New DevExpress.XtraEditors.SimpleButton
		Me.cmdMoveRight = New DevExpress.XtraEditors.SimpleButton
		Me.lsSelectedGroup = New System.Windows.Forms.ListBox
		Me.lsAllGroup = New System.Windows.Forms.ListBox
		Me.cmdApplyNewPass = New DevExpress.XtraEditors.SimpleButton
		Me.txtretypePassword = New DevExpress.XtraEditors.TextEdit
		Me.txtNewPassword = New DevExpress.XtraEditors.TextEdit
		Me.txtCurrPassword = New DevExpress.XtraEditors.TextEdit
		Me.txtCurrentUser = New DevExpress.XtraEditors.TextEdit
		Me.cmdRemoveUser = New DevExpress.XtraEditors.SimpleButton
		Me.GridControlUser = New DevExpress.XtraGrid.GridControl
		Me.GridViewUser = New DevExpress.XtraGrid.Views.Grid.GridView
		Me.cmdClearGroupInfo = New DevExpress.XtraEditors.SimpleButton
		Me.txtGroupDesc = New DevExpress.XtraEditors.TextEdit
		Me.txtGroupName = New DevExpress.XtraEditors.TextEdit
		Me.cmdAddGroup = New DevExpress.XtraEditors.SimpleButton
		Me.tvPrivileges = New System.Windows.Forms.TreeView
		Me.cmdGrpMoveLeft = New DevExpress.XtraEditors.SimpleButton
		Me.cmdGrpMoveRight = New DevExpress.XtraEditors.SimpleButton
		Me.LsSelectedUser = New System.Windows.Forms.ListBox
		Me.LsAlluser = New System.Windows.Forms.ListBox
		Me.cmdRemoveGroup = New DevExpress.XtraEditors.SimpleButton
		Me.GridControlGroup = New DevExpress.XtraGrid.GridControl
		Me.GridViewGroup = New DevExpress.XtraGrid.Views.Grid.GridView
		Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
		Me.ToolTipUser = New DevExpress.Utils.ToolTipController(Me.components)
		Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
		Me.XtraTabControl = New DevExpress.XtraTab.XtraTabControl
		Me.XtraTabPageMain = New DevExpress.XtraTab.XtraTabPage
		Me.XtraTabControlUserDetail = New DevExpress.XtraTab.XtraTabControl
		Me.XtraTabPageParticular = New DevExpress.XtraTab.XtraTabPage
		Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
		Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
		Me.txtUserRetypePassword = New DevExpress.XtraEditors.TextEdit
		Me.cmdSetPic = New DevExpress.XtraEditors.SimpleButton
		Me.cmdRemovePic = New DevExpress.XtraEditors.SimpleButton
		Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
		Me.XtraTabPageGroup = New DevExpress.XtraTab.XtraTabPage
		Me.lblUserGroupName = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
		Me.XtraTabPagePassword = New DevExpress.XtraTab.XtraTabPage
		Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl
		Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
		Me.XtraTabPageMainGroup = New DevExpress.XtraTab.XtraTabPage
		Me.XtraTabControlGroup = New DevExpress.XtraTab.XtraTabControl
		Me.XtraTabPageGroupMain = New DevExpress.XtraTab.XtraTabPage
		Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
		Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl
		Me.XtraTabPageGroupPrivileges = New DevExpress.XtraTab.XtraTabPage
		Me.XtraTabPageGroupMember = New DevExpress.XtraTab.XtraTabPage
		Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl
		Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl
		Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl
		Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
		Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
		Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.LayoutConverterUserManager = New DevExpress.XtraLayout.Converter.LayoutConverter(Me.components)
		Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
		CType(Me.UserPic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtUserDepartment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtRealName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtUserId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtretypePassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtNewPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtCurrPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtCurrentUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GridControlUser, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GridViewUser, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtGroupDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtGroupName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GridControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GridViewGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupControl1.SuspendLayout()
		CType(Me.XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.XtraTabControl.SuspendLayout()
		Me.XtraTabPageMain.SuspendLayout()
		CType(Me.XtraTabControlUserDetail, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.XtraTabControlUserDetail.SuspendLayout()
		Me.XtraTabPageParticular.SuspendLayout()
		CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupControl2.SuspendLayout()
		CType(Me.txtUserRetypePassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.XtraTabPageGroup.SuspendLayout()
		Me.XtraTabPagePassword.SuspendLayout()
		CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupControl3.SuspendLayout()
		Me.XtraTabPageMainGroup.SuspendLayout()
		CType(Me.XtraTabControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.XtraTabControlGroup.SuspendLayout()
		Me.XtraTabPageGroupMain.SuspendLayout()
		CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupControl4.SuspendLayout()
		Me.XtraTabPageGroupPrivileges.SuspendLayout()
		Me.XtraTabPageGroupMember.SuspendLayout()
		CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupControl5.SuspendLayout()
		CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdClearUser
		'
		Me.cmdClearUser.Location = New System.Drawing.Point(240, 360)
		Me.cmdClearUser.Name = ObjLangTranslate.ReadTranslate(2453120)
		Me.cmdClearUser.Size = New System.Drawing.Size(89, 24)
		Me.cmdClearUser.TabIndex = 13
		Me.cmdClearUser.Text = ObjLangTranslate.ReadTranslate(2453148)
		'
		'cmdAddUser
		'
		Me.cmdAddUser.Location = New System.Drawing.Point(139, 360)
		Me.cmdAddUser.Name = ObjLangTranslate.ReadTranslate(2453162)
		Me.cmdAddUser.Size = New System.Drawing.Size(89, 24)
		Me.cmdAddUser.TabIndex = 12
		Me.cmdAddUser.Text = ObjLangTranslate.ReadTranslate(2453186)
		'
		'UserPic
		'
		Me.UserPic.Location = New System.Drawing.Point(125, 179)
		Me.UserPic.Name = ObjLangTranslate.ReadTranslate(2453214)
		Me.UserPic.Properties.ShowMenu = False
		Me.UserPic.Size = New System.Drawing.Size(204, 146)
		Me.UserPic.TabIndex = 10
		'
		'txtUserDepartment
		'
		Me.txtUserDepartment.Location = New System.Drawing.Point(123, 148)
		Me.txtUserDepartment.Name = ObjLangTranslate.ReadTranslate(2453232)
		Me.txtUserDepartment.Size = New System.Drawing.Size(204, 20)
		Me.txtUserDepartment.TabIndex = 9
		'
		'txtRealName
		'
		Me.txtRealName.Location = New System.Drawing.Point(123, 118)
		Me.txtRealName.Name = ObjLangTranslate.ReadTranslate(2453270)
		Me.txtRealName.Size = New System.Drawing.Size(204, 20)
		Me.txtRealName.TabIndex = 7
		'
		'txtPassword
		'
		Me.txtPassword.Enabled = False
		Me.txtPassword.Location = New System.Drawing.Point(123, 58)
		Me.txtPassword.Name = ObjLangTranslate.ReadTranslate(2453296)
		Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.Size = New System.Drawing.Size(204, 20)
		Me.txtPassword.TabIndex = 3
		'
		'txtUserId
		'
		Me.txtUserId.Location = New System.Drawing.Point(123, 26)
		Me.txtUserId.Name = ObjLangTranslate.ReadTranslate(2453322)
		Me.txtUserId.Size = New System.Drawing.Size(204, 20)
		Me.txtUserId.TabIndex = 1
		'
		'cmdMoveLeft
		'
		Me.cmdMoveLeft.Location = New System.Drawing.Point(193, 106)
		Me.cmdMoveLeft.Name = ObjLangTranslate.ReadTranslate(2453344)
		Me.cmdMoveLeft.Size = New System.Drawing.Size(29, 24)
		Me.cmdMoveLeft.TabIndex = 7
		Me.cmdMoveLeft.Text = ObjLangTranslate.ReadTranslate(2453370)
		'
		'cmdMoveRight
		'
		Me.cmdMoveRight.Location = New System.Drawing.Point(193, 78)
		Me.cmdMoveRight.Name = ObjLangTranslate.ReadTranslate(2453378)
		Me.cmdMoveRight.Size = New System.Drawing.Size(29, 24)
		Me.cmdMoveRight.TabIndex = 6
		Me.cmdMoveRight.Text = ObjLangTranslate.ReadTranslate(2453406)
		'
		'lsSelectedGroup
		'
		Me.lsSelectedGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lsSelectedGroup.BackColor = System.Drawing.Color.GhostWhite
		Me.lsSelectedGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lsSelectedGroup.FormattingEnabled = True
		Me.lsSelectedGroup.IntegralHeight = False
		Me.lsSelectedGroup.Location = New System.Drawing.Point(228, 31)
		Me.lsSelectedGroup.Name = ObjLangTranslate.ReadTranslate(2453414)
		Me.lsSelectedGroup.Size = New System.Drawing.Size(180, 426)
		Me.lsSelectedGroup.TabIndex = 3
		'
		'lsAllGroup
		'
		Me.lsAllGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lsAllGroup.BackColor = System.Drawing.Color.GhostWhite
		Me.lsAllGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lsAllGroup.FormattingEnabled = True
		Me.lsAllGroup.IntegralHeight = False
		Me.lsAllGroup.Location = New System.Drawing.Point(6, 31)
		Me.lsAllGroup.Name = ObjLangTranslate.ReadTranslate(2453448)
		Me.lsAllGroup.Size = New System.Drawing.Size(180, 426)
		Me.lsAllGroup.TabIndex = 2
		'
		'cmdApplyNewPass
		'
		Me.cmdApplyNewPass.Location = New System.Drawing.Point(155, 226)
		Me.cmdApplyNewPass.Name = ObjLangTranslate.ReadTranslate(2453472)
		Me.cmdApplyNewPass.Size = New System.Drawing.Size(152, 22)
		Me.cmdApplyNewPass.TabIndex = 15
		Me.cmdApplyNewPass.Text = ObjLangTranslate.ReadTranslate(2453506)
		'
		'txtretypePassword
		'
		Me.txtretypePassword.Location = New System.Drawing.Point(155, 200)
		Me.txtretypePassword.Name = ObjLangTranslate.ReadTranslate(2453546)
		Me.txtretypePassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtretypePassword.Size = New System.Drawing.Size(152, 20)
		Me.txtretypePassword.TabIndex = 14
		'
		'txtNewPassword
		'
		Me.txtNewPassword.Location = New System.Drawing.Point(155, 169)
		Me.txtNewPassword.Name = ObjLangTranslate.ReadTranslate(2453584)
		Me.txtNewPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtNewPassword.Size = New System.Drawing.Size(152, 20)
		Me.txtNewPassword.TabIndex = 12
		'
		'txtCurrPassword
		'
		Me.txtCurrPassword.Location = New System.Drawing.Point(155, 138)
		Me.txtCurrPassword.Name = ObjLangTranslate.ReadTranslate(2453616)
		Me.txtCurrPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtCurrPassword.Size = New System.Drawing.Size(152, 20)
		Me.txtCurrPassword.TabIndex = 10
		'
		'txtCurrentUser
		'
		Me.txtCurrentUser.Location = New System.Drawing.Point(155, 107)
		Me.txtCurrentUser.Name = ObjLangTranslate.ReadTranslate(2453650)
		Me.txtCurrentUser.Size = New System.Drawing.Size(152, 20)
		Me.txtCurrentUser.TabIndex = 9
		'
		'cmdRemoveUser
		'
		Me.cmdRemoveUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdRemoveUser.Location = New System.Drawing.Point(6, 500)
		Me.cmdRemoveUser.Name = ObjLangTranslate.ReadTranslate(2453682)
		Me.cmdRemoveUser.Size = New System.Drawing.Size(95, 22)
		Me.cmdRemoveUser.TabIndex = 5
		Me.cmdRemoveUser.Text = ObjLangTranslate.ReadTranslate(2453712)
		'
		'GridControlUser
		'
		Me.GridControlUser.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GridControlUser.Location = New System.Drawing.Point(2, 20)
		Me.GridControlUser.MainView = Me.GridViewUser
		Me.GridControlUser.Name = ObjLangTranslate.ReadTranslate(2453738)
		Me.GridControlUser.Size = New System.Drawing.Size(288, 465)
		Me.GridControlUser.TabIndex = 0
		Me.GridControlUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewUser})
		'
		'GridViewUser
		'
		Me.GridViewUser.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewUser.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewUser.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewUser.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewUser.Appearance.ColumnFilterButton.Options.UseBackColor = True
		Me.GridViewUser.Appearance.ColumnFilterButton.Options.UseBorderColor = True
		Me.GridViewUser.Appearance.ColumnFilterButton.Options.UseForeColor = True
		Me.GridViewUser.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.GridViewUser.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
		Me.GridViewUser.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.GridViewUser.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewUser.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
		Me.GridViewUser.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
		Me.GridViewUser.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
		Me.GridViewUser.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
		Me.GridViewUser.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
		Me.GridViewUser.Appearance.Empty.Options.UseBackColor = True
		Me.GridViewUser.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewUser.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.EvenRow.Options.UseBackColor = True
		Me.GridViewUser.Appearance.EvenRow.Options.UseForeColor = True
		Me.GridViewUser.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewUser.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewUser.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewUser.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewUser.Appearance.FilterCloseButton.Options.UseBackColor = True
		Me.GridViewUser.Appearance.FilterCloseButton.Options.UseBorderColor = True
		Me.GridViewUser.Appearance.FilterCloseButton.Options.UseForeColor = True
		Me.GridViewUser.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
		Me.GridViewUser.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
		Me.GridViewUser.Appearance.FilterPanel.Options.UseBackColor = True
		Me.GridViewUser.Appearance.FilterPanel.Options.UseForeColor = True
		Me.GridViewUser.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
		Me.GridViewUser.Appearance.FixedLine.Options.UseBackColor = True
		Me.GridViewUser.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
		Me.GridViewUser.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.FocusedCell.Options.UseBackColor = True
		Me.GridViewUser.Appearance.FocusedCell.Options.UseForeColor = True
		Me.GridViewUser.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
		Me.GridViewUser.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
		Me.GridViewUser.Appearance.FocusedRow.Options.UseBackColor = True
		Me.GridViewUser.Appearance.FocusedRow.Options.UseForeColor = True
		Me.GridViewUser.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewUser.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewUser.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewUser.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewUser.Appearance.FooterPanel.Options.UseBackColor = True
		Me.GridViewUser.Appearance.FooterPanel.Options.UseBorderColor = True
		Me.GridViewUser.Appearance.FooterPanel.Options.UseForeColor = True
		Me.GridViewUser.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewUser.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewUser.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.GroupButton.Options.UseBackColor = True
		Me.GridViewUser.Appearance.GroupButton.Options.UseBorderColor = True
		Me.GridViewUser.Appearance.GroupButton.Options.UseForeColor = True
		Me.GridViewUser.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewUser.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewUser.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.GroupFooter.Options.UseBackColor = True
		Me.GridViewUser.Appearance.GroupFooter.Options.UseBorderColor = True
		Me.GridViewUser.Appearance.GroupFooter.Options.UseForeColor = True
		Me.GridViewUser.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
		Me.GridViewUser.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
		Me.GridViewUser.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
		Me.GridViewUser.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewUser.Appearance.GroupPanel.Options.UseBackColor = True
		Me.GridViewUser.Appearance.GroupPanel.Options.UseForeColor = True
		Me.GridViewUser.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewUser.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewUser.Appearance.GroupRow.Font = New System.Drawing.Font(ObjLangTranslate.ReadTranslate(2453772), 8.0!, System.Drawing.FontStyle.Bold)
		Me.GridViewUser.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.GroupRow.Options.UseBackColor = True
		Me.GridViewUser.Appearance.GroupRow.Options.UseBorderColor = True
		Me.GridViewUser.Appearance.GroupRow.Options.UseFont = True
		Me.GridViewUser.Appearance.GroupRow.Options.UseForeColor = True
		Me.GridViewUser.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewUser.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewUser.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewUser.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewUser.Appearance.HeaderPanel.Options.UseBackColor = True
		Me.GridViewUser.Appearance.HeaderPanel.Options.UseBorderColor = True
		Me.GridViewUser.Appearance.HeaderPanel.Options.UseForeColor = True
		Me.GridViewUser.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewUser.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
		Me.GridViewUser.Appearance.HideSelectionRow.Options.UseBackColor = True
		Me.GridViewUser.Appearance.HideSelectionRow.Options.UseForeColor = True
		Me.GridViewUser.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
		Me.GridViewUser.Appearance.HorzLine.Options.UseBackColor = True
		Me.GridViewUser.Appearance.OddRow.BackColor = System.Drawing.Color.White
		Me.GridViewUser.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.OddRow.Options.UseBackColor = True
		Me.GridViewUser.Appearance.OddRow.Options.UseForeColor = True
		Me.GridViewUser.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.GridViewUser.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
		Me.GridViewUser.Appearance.Preview.Options.UseBackColor = True
		Me.GridViewUser.Appearance.Preview.Options.UseForeColor = True
		Me.GridViewUser.Appearance.Row.BackColor = System.Drawing.Color.White
		Me.GridViewUser.Appearance.Row.ForeColor = System.Drawing.Color.Black
		Me.GridViewUser.Appearance.Row.Options.UseBackColor = True
		Me.GridViewUser.Appearance.Row.Options.UseForeColor = True
		Me.GridViewUser.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
		Me.GridViewUser.Appearance.RowSeparator.Options.UseBackColor = True
		Me.GridViewUser.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
		Me.GridViewUser.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
		Me.GridViewUser.Appearance.SelectedRow.Options.UseBackColor = True
		Me.GridViewUser.Appearance.SelectedRow.Options.UseForeColor = True
		Me.GridViewUser.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
		Me.GridViewUser.Appearance.VertLine.Options.UseBackColor = True
		Me.GridViewUser.GridControl = Me.GridControlUser
		Me.GridViewUser.Name = ObjLangTranslate.ReadTranslate(2453788)
		Me.GridViewUser.OptionsView.EnableAppearanceEvenRow = True
		Me.GridViewUser.OptionsView.EnableAppearanceOddRow = True
		Me.GridViewUser.OptionsView.ShowAutoFilterRow = True
		Me.GridViewUser.OptionsView.ShowGroupPanel = False
		Me.GridViewUser.PaintStyleName = ObjLangTranslate.ReadTranslate(2453816)
		'
		'cmdClearGroupInfo
		'
		Me.cmdClearGroupInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdClearGroupInfo.Location = New System.Drawing.Point(252, 121)
		Me.cmdClearGroupInfo.Name = ObjLangTranslate.ReadTranslate(2453826)
		Me.cmdClearGroupInfo.Size = New System.Drawing.Size(89, 22)
		Me.cmdClearGroupInfo.TabIndex = 12
		Me.cmdClearGroupInfo.Text = ObjLangTranslate.ReadTranslate(2453864)
		'
		'txtGroupDesc
		'
		Me.txtGroupDesc.Location = New System.Drawing.Point(119, 69)
		Me.txtGroupDesc.Name = ObjLangTranslate.ReadTranslate(2453878)
		Me.txtGroupDesc.Size = New System.Drawing.Size(222, 20)
		Me.txtGroupDesc.TabIndex = 6
		'
		'txtGroupName
		'
		Me.txtGroupName.Location = New System.Drawing.Point(119, 38)
		Me.txtGroupName.Name = ObjLangTranslate.ReadTranslate(2453906)
		Me.txtGroupName.Size = New System.Drawing.Size(222, 20)
		Me.txtGroupName.TabIndex = 5
		'
		'cmdAddGroup
		'
		Me.cmdAddGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdAddGroup.Location = New System.Drawing.Point(159, 121)
		Me.cmdAddGroup.Name = ObjLangTranslate.ReadTranslate(2453934)
		Me.cmdAddGroup.Size = New System.Drawing.Size(89, 22)
		Me.cmdAddGroup.TabIndex = 6
		Me.cmdAddGroup.Text = ObjLangTranslate.ReadTranslate(2453960)
		'
		'tvPrivileges
		'
		Me.tvPrivileges.BackColor = System.Drawing.Color.GhostWhite
		Me.tvPrivileges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.tvPrivileges.CheckBoxes = True
		Me.tvPrivileges.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tvPrivileges.Location = New System.Drawing.Point(0, 0)
		Me.tvPrivileges.Name = ObjLangTranslate.ReadTranslate(2453990)
		TreeNode7.Name = ObjLangTranslate.ReadTranslate(2454018)
		TreeNode7.Text = ObjLangTranslate.ReadTranslate(2454032)
		TreeNode8.Name = ObjLangTranslate.ReadTranslate(2454050)
		TreeNode8.Text = ObjLangTranslate.ReadTranslate(2454064)
		TreeNode9.Name = ObjLangTranslate.ReadTranslate(2454084)
		TreeNode9.Text = ObjLangTranslate.ReadTranslate(2454098)
		Me.tvPrivileges.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode9})
		Me.tvPrivileges.Size = New System.Drawing.Size(616, 451)
		Me.tvPrivileges.TabIndex = 1
		'
		'cmdGrpMoveLeft
		'
		Me.cmdGrpMoveLeft.Location = New System.Drawing.Point(192, 157)
		Me.cmdGrpMoveLeft.Name = ObjLangTranslate.ReadTranslate(2454122)
		Me.cmdGrpMoveLeft.Size = New System.Drawing.Size(29, 24)
		Me.cmdGrpMoveLeft.TabIndex = 5
		Me.cmdGrpMoveLeft.Text = ObjLangTranslate.ReadTranslate(2454154)
		'
		'cmdGrpMoveRight
		'
		Me.cmdGrpMoveRight.Location = New System.Drawing.Point(192, 129)
		Me.cmdGrpMoveRight.Name = ObjLangTranslate.ReadTranslate(2454162)
		Me.cmdGrpMoveRight.Size = New System.Drawing.Size(29, 24)
		Me.cmdGrpMoveRight.TabIndex = 4
		Me.cmdGrpMoveRight.Text = ObjLangTranslate.ReadTranslate(2454196)
		'
		'LsSelectedUser
		'
		Me.LsSelectedUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.LsSelectedUser.BackColor = System.Drawing.Color.GhostWhite
		Me.LsSelectedUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LsSelectedUser.FormattingEnabled = True
		Me.LsSelectedUser.IntegralHeight = False
		Me.LsSelectedUser.Items.AddRange(New Object() {ObjLangTranslate.ReadTranslate(2454204), ObjLangTranslate.ReadTranslate(2454220), ObjLangTranslate.ReadTranslate(2454232), ObjLangTranslate.ReadTranslate(2454248)})
		Me.LsSelectedUser.Location = New System.Drawing.Point(227, 31)
		Me.LsSelectedUser.Name = ObjLangTranslate.ReadTranslate(2454262)
		Me.LsSelectedUser.Size = New System.Drawing.Size(180, 420)
		Me.LsSelectedUser.TabIndex = 2
		'
		'LsAlluser
		'
		Me.LsAlluser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.LsAlluser.BackColor = System.Drawing.Color.GhostWhite
		Me.LsAlluser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LsAlluser.FormattingEnabled = True
		Me.LsAlluser.IntegralHeight = False
		Me.LsAlluser.Items.AddRange(New Object() {ObjLangTranslate.ReadTranslate(2454294), ObjLangTranslate.ReadTranslate(2454314), ObjLangTranslate.ReadTranslate(2454328), ObjLangTranslate.ReadTranslate(2454342), ObjLangTranslate.ReadTranslate(2454354), ObjLangTranslate.ReadTranslate(2454368)})
		Me.LsAlluser.Location = New System.Drawing.Point(6, 31)
		Me.LsAlluser.Name = ObjLangTranslate.ReadTranslate(2454380)
		Me.LsAlluser.Size = New System.Drawing.Size(180, 420)
		Me.LsAlluser.TabIndex = 1
		'
		'cmdRemoveGroup
		'
		Me.cmdRemoveGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdRemoveGroup.Location = New System.Drawing.Point(6, 495)
		Me.cmdRemoveGroup.Name = ObjLangTranslate.ReadTranslate(2454402)
		Me.cmdRemoveGroup.Size = New System.Drawing.Size(95, 22)
		Me.cmdRemoveGroup.TabIndex = 7
		Me.cmdRemoveGroup.Text = ObjLangTranslate.ReadTranslate(2454434)
		'
		'GridControlGroup
		'
		Me.GridControlGroup.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GridControlGroup.Location = New System.Drawing.Point(2, 20)
		Me.GridControlGroup.MainView = Me.GridViewGroup
		Me.GridControlGroup.Name = ObjLangTranslate.ReadTranslate(2454462)
		Me.GridControlGroup.Size = New System.Drawing.Size(288, 458)
		Me.GridControlGroup.TabIndex = 1
		Me.GridControlGroup.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewGroup})
		'
		'GridViewGroup
		'
		Me.GridViewGroup.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewGroup.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewGroup.Appearance.ColumnFilterButton.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.ColumnFilterButton.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.ColumnFilterButton.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.GridViewGroup.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
		Me.GridViewGroup.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.GridViewGroup.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewGroup.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
		Me.GridViewGroup.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
		Me.GridViewGroup.Appearance.Empty.BorderColor = System.Drawing.Color.LightSteelBlue
		Me.GridViewGroup.Appearance.Empty.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.Empty.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.EvenRow.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.EvenRow.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewGroup.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewGroup.Appearance.FilterCloseButton.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.FilterCloseButton.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.FilterCloseButton.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
		Me.GridViewGroup.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
		Me.GridViewGroup.Appearance.FilterPanel.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.FilterPanel.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
		Me.GridViewGroup.Appearance.FixedLine.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
		Me.GridViewGroup.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.FocusedCell.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.FocusedCell.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
		Me.GridViewGroup.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
		Me.GridViewGroup.Appearance.FocusedRow.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.FocusedRow.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewGroup.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewGroup.Appearance.FooterPanel.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.FooterPanel.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.FooterPanel.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewGroup.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewGroup.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.GroupButton.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.GroupButton.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.GroupButton.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewGroup.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewGroup.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.GroupFooter.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.GroupFooter.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.GroupFooter.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
		Me.GridViewGroup.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
		Me.GridViewGroup.Appearance.GroupPanel.BorderColor = System.Drawing.Color.RoyalBlue
		Me.GridViewGroup.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.GroupPanel.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.GroupPanel.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.GroupPanel.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewGroup.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.GridViewGroup.Appearance.GroupRow.Font = New System.Drawing.Font(ObjLangTranslate.ReadTranslate(2454498), 8.0!, System.Drawing.FontStyle.Bold)
		Me.GridViewGroup.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.GroupRow.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.GroupRow.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.GroupRow.Options.UseFont = True
		Me.GridViewGroup.Appearance.GroupRow.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewGroup.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.GridViewGroup.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.GridViewGroup.Appearance.HeaderPanel.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.HeaderPanel.Options.UseBorderColor = True
		Me.GridViewGroup.Appearance.HeaderPanel.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
		Me.GridViewGroup.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
		Me.GridViewGroup.Appearance.HideSelectionRow.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.HideSelectionRow.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
		Me.GridViewGroup.Appearance.HorzLine.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.OddRow.BackColor = System.Drawing.Color.White
		Me.GridViewGroup.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.OddRow.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.OddRow.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.GridViewGroup.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
		Me.GridViewGroup.Appearance.Preview.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.Preview.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.Row.BackColor = System.Drawing.Color.White
		Me.GridViewGroup.Appearance.Row.ForeColor = System.Drawing.Color.Black
		Me.GridViewGroup.Appearance.Row.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.Row.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
		Me.GridViewGroup.Appearance.RowSeparator.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
		Me.GridViewGroup.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
		Me.GridViewGroup.Appearance.SelectedRow.Options.UseBackColor = True
		Me.GridViewGroup.Appearance.SelectedRow.Options.UseForeColor = True
		Me.GridViewGroup.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
		Me.GridViewGroup.Appearance.VertLine.Options.UseBackColor = True
		Me.GridViewGroup.GridControl = Me.GridControlGroup
		Me.GridViewGroup.Name = ObjLangTranslate.ReadTranslate(2454514)
		Me.GridViewGroup.OptionsView.EnableAppearanceEvenRow = True
		Me.GridViewGroup.OptionsView.EnableAppearanceOddRow = True
		Me.GridViewGroup.OptionsView.ShowAutoFilterRow = True
		Me.GridViewGroup.OptionsView.ShowGroupPanel = False
		Me.GridViewGroup.PaintStyleName = ObjLangTranslate.ReadTranslate(2454544)
		'
		'cmdSave
		'
		Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSave.Location = New System.Drawing.Point(841, 556)
		Me.cmdSave.Name = ObjLangTranslate.ReadTranslate(2454554)
		Me.cmdSave.Size = New System.Drawing.Size(89, 24)
		Me.cmdSave.TabIndex = 3
		Me.cmdSave.Text = ObjLangTranslate.ReadTranslate(2454572)
		'
		'ToolTipUser
		'
		Me.ToolTipUser.IconSize = DevExpress.Utils.ToolTipIconSize.Large
		Me.ToolTipUser.Rounded = True
		'
		'GroupControl1
		'
		Me.GroupControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupControl1.CaptionLocation = DevExpress.Utils.Locations.Top
		Me.GroupControl1.Controls.Add(Me.XtraTabControl)
		Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
		Me.GroupControl1.Name = ObjLangTranslate.ReadTranslate(2454584)
		Me.GroupControl1.ShowCaption = False
		Me.GroupControl1.Size = New System.Drawing.Size(934, 554)
		Me.GroupControl1.TabIndex = 5
		Me.GroupControl1.Text = ObjLangTranslate.ReadTranslate(2454614)
		'
		'XtraTabControl
		'
		Me.XtraTabControl.Appearance.BackColor = System.Drawing.Color.GhostWhite
		Me.XtraTabControl.Appearance.Options.UseBackColor = True
		Me.XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
		Me.XtraTabControl.Location = New System.Drawing.Point(2, 2)
		Me.XtraTabControl.LookAndFeel.SkinName = ObjLangTranslate.ReadTranslate(2454656)
		Me.XtraTabControl.LookAndFeel.UseDefaultLookAndFeel = False
		Me.XtraTabControl.Name = ObjLangTranslate.ReadTranslate(2454676)
		Me.XtraTabControl.SelectedTabPage = Me.XtraTabPageMain
		Me.XtraTabControl.Size = New System.Drawing.Size(930, 550)
		Me.XtraTabControl.TabIndex = 4
		Me.XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageMain, Me.XtraTabPageMainGroup})
		'
		'XtraTabPageMain
		'
		Me.XtraTabPageMain.Controls.Add(Me.XtraTabControlUserDetail)
		Me.XtraTabPageMain.Controls.Add(Me.GroupControl3)
		Me.XtraTabPageMain.Controls.Add(Me.cmdRemoveUser)
		Me.XtraTabPageMain.Image = CType(resources.GetObject(ObjLangTranslate.ReadTranslate(2454708)), System.Drawing.Image)
		Me.XtraTabPageMain.Name = ObjLangTranslate.ReadTranslate(2454754)
		Me.XtraTabPageMain.Size = New System.Drawing.Size(926, 523)
		Me.XtraTabPageMain.Text = ObjLangTranslate.ReadTranslate(2454788)
		'
		'XtraTabControlUserDetail
		'
		Me.XtraTabControlUserDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.XtraTabControlUserDetail.Location = New System.Drawing.Point(300, 9)
		Me.XtraTabControlUserDetail.Name = ObjLangTranslate.ReadTranslate(2454800)
		Me.XtraTabControlUserDetail.SelectedTabPage = Me.XtraTabPageParticular
		Me.XtraTabControlUserDetail.Size = New System.Drawing.Size(620, 485)
		Me.XtraTabControlUserDetail.TabIndex = 0
		Me.XtraTabControlUserDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageParticular, Me.XtraTabPageGroup, Me.XtraTabPagePassword})
		'
		'XtraTabPageParticular
		'
		Me.XtraTabPageParticular.Controls.Add(Me.GroupControl2)
		Me.XtraTabPageParticular.Image = CType(resources.GetObject(ObjLangTranslate.ReadTranslate(2454852)), System.Drawing.Image)
		Me.XtraTabPageParticular.Name = ObjLangTranslate.ReadTranslate(2454910)
		Me.XtraTabPageParticular.Size = New System.Drawing.Size(616, 458)
		Me.XtraTabPageParticular.Text = ObjLangTranslate.ReadTranslate(2454956)
		'
		'GroupControl2
		'
		Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font(ObjLangTranslate.ReadTranslate(2454980), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupControl2.AppearanceCaption.Options.UseFont = True
		Me.GroupControl2.CaptionLocation = DevExpress.Utils.Locations.Top
		Me.GroupControl2.Controls.Add(Me.LabelControl6)
		Me.GroupControl2.Controls.Add(Me.txtUserRetypePassword)
		Me.GroupControl2.Controls.Add(Me.cmdSetPic)
		Me.GroupControl2.Controls.Add(Me.cmdRemovePic)
		Me.GroupControl2.Controls.Add(Me.LabelControl1)
		Me.GroupControl2.Controls.Add(Me.UserPic)
		Me.GroupControl2.Controls.Add(Me.LabelControl2)
		Me.GroupControl2.Controls.Add(Me.txtUserDepartment)
		Me.GroupControl2.Controls.Add(Me.LabelControl3)
		Me.GroupControl2.Controls.Add(Me.txtRealName)
		Me.GroupControl2.Controls.Add(Me.LabelControl4)
		Me.GroupControl2.Controls.Add(Me.txtPassword)
		Me.GroupControl2.Controls.Add(Me.LabelControl5)
		Me.GroupControl2.Controls.Add(Me.txtUserId)
		Me.GroupControl2.Controls.Add(Me.cmdClearUser)
		Me.GroupControl2.Controls.Add(Me.cmdAddUser)
		Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
		Me.GroupControl2.LookAndFeel.SkinName = ObjLangTranslate.ReadTranslate(2454996)
		Me.GroupControl2.LookAndFeel.UseDefaultLookAndFeel = False
		Me.GroupControl2.Name = ObjLangTranslate.ReadTranslate(2455022)
		Me.GroupControl2.Size = New System.Drawing.Size(616, 458)
		Me.GroupControl2.TabIndex = 0
		Me.GroupControl2.Text = ObjLangTranslate.ReadTranslate(2455052)
		'
		'LabelControl6
		'
		Me.LabelControl6.Location = New System.Drawing.Point(15, 91)
		Me.LabelControl6.Name = ObjLangTranslate.ReadTranslate(2455090)
		Me.LabelControl6.Size = New System.Drawing.Size(88, 13)
		Me.LabelControl6.TabIndex = 4
		Me.LabelControl6.Text = ObjLangTranslate.ReadTranslate(2455120)
		'
		'txtUserRetypePassword
		'
		Me.txtUserRetypePassword.Enabled = False
		Me.txtUserRetypePassword.Location = New System.Drawing.Point(123, 88)
		Me.txtUserRetypePassword.Name = ObjLangTranslate.ReadTranslate(2455156)
		Me.txtUserRetypePassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtUserRetypePassword.Size = New System.Drawing.Size(204, 20)
		Me.txtUserRetypePassword.TabIndex = 5
		'
		'cmdSetPic
		'
		Me.cmdSetPic.Location = New System.Drawing.Point(339, 302)
		Me.cmdSetPic.Name = ObjLangTranslate.ReadTranslate(2455202)
		Me.cmdSetPic.Size = New System.Drawing.Size(94, 23)
		Me.cmdSetPic.TabIndex = 15
		Me.cmdSetPic.Text = ObjLangTranslate.ReadTranslate(2455224)
		'
		'cmdRemovePic
		'
		Me.cmdRemovePic.Location = New System.Drawing.Point(339, 273)
		Me.cmdRemovePic.Name = ObjLangTranslate.ReadTranslate(2455256)
		Me.cmdRemovePic.Size = New System.Drawing.Size(94, 23)
		Me.cmdRemovePic.TabIndex = 14
		Me.cmdRemovePic.Text = ObjLangTranslate.ReadTranslate(2455284)
		'
		'LabelControl1
		'
		Me.LabelControl1.Location = New System.Drawing.Point(66, 189)
		Me.LabelControl1.Name = ObjLangTranslate.ReadTranslate(2455316)
		Me.LabelControl1.Size = New System.Drawing.Size(37, 13)
		Me.LabelControl1.TabIndex = 11
		Me.LabelControl1.Text = ObjLangTranslate.ReadTranslate(2455346)
		'
		'LabelControl2
		'
		Me.LabelControl2.Location = New System.Drawing.Point(42, 155)
		Me.LabelControl2.Name = ObjLangTranslate.ReadTranslate(2455366)
		Me.LabelControl2.Size = New System.Drawing.Size(61, 13)
		Me.LabelControl2.TabIndex = 8
		Me.LabelControl2.Text = ObjLangTranslate.ReadTranslate(2455396)
		'
		'LabelControl3
		'
		Me.LabelControl3.Location = New System.Drawing.Point(53, 125)
		Me.LabelControl3.Name = ObjLangTranslate.ReadTranslate(2455422)
		Me.LabelControl3.Size = New System.Drawing.Size(50, 13)
		Me.LabelControl3.TabIndex = 6
		Me.LabelControl3.Text = ObjLangTranslate.ReadTranslate(2455452)
		'
		'LabelControl4
		'
		Me.LabelControl4.Location = New System.Drawing.Point(51, 61)
		Me.LabelControl4.Name = ObjLangTranslate.ReadTranslate(2455476)
		Me.LabelControl4.Size = New System.Drawing.Size(50, 13)
		Me.LabelControl4.TabIndex = 2
		Me.LabelControl4.Text = ObjLangTranslate.ReadTranslate(2455506)
		'
		'LabelControl5
		'
		Me.LabelControl5.Location = New System.Drawing.Point(61, 30)
		Me.LabelControl5.Name = ObjLangTranslate.ReadTranslate(2455528)
		Me.LabelControl5.Size = New System.Drawing.Size(40, 13)
		Me.LabelControl5.TabIndex = 0
		Me.LabelControl5.Text = ObjLangTranslate.ReadTranslate(2455558)
		'
		'XtraTabPageGroup
		'
		Me.XtraTabPageGroup.Controls.Add(Me.lblUserGroupName)
		Me.XtraTabPageGroup.Controls.Add(Me.lsSelectedGroup)
		Me.XtraTabPageGroup.Controls.Add(Me.LabelControl7)
		Me.XtraTabPageGroup.Controls.Add(Me.lsAllGroup)
		Me.XtraTabPageGroup.Controls.Add(Me.cmdMoveLeft)
		Me.XtraTabPageGroup.Controls.Add(Me.cmdMoveRight)
		Me.XtraTabPageGroup.Image = My.Resources.Resources.group_level_16
		Me.XtraTabPageGroup.Name = ObjLangTranslate.ReadTranslate(2455578)
		Me.XtraTabPageGroup.Size = New System.Drawing.Size(614, 456)
		Me.XtraTabPageGroup.Text = ObjLangTranslate.ReadTranslate(2455614)
		'
		'lblUserGroupName
		'
		Me.lblUserGroupName.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lblUserGroupName.Appearance.Font = New System.Drawing.Font(ObjLangTranslate.ReadTranslate(2455634), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUserGroupName.Appearance.ForeColor = System.Drawing.Color.Maroon
		Me.lblUserGroupName.Appearance.Options.UseBackColor = True
		Me.lblUserGroupName.Appearance.Options.UseFont = True
		Me.lblUserGroupName.Appearance.Options.UseForeColor = True
		Me.lblUserGroupName.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
		Me.lblUserGroupName.Location = New System.Drawing.Point(228, 3)
		Me.lblUserGroupName.Name = ObjLangTranslate.ReadTranslate(2455650)
		Me.lblUserGroupName.Padding = New System.Windows.Forms.Padding(7)
		Me.lblUserGroupName.Size = New System.Drawing.Size(180, 24)
		Me.lblUserGroupName.TabIndex = 0
		Me.lblUserGroupName.Text = ObjLangTranslate.ReadTranslate(2455686)
		'
		'LabelControl7
		'
		Me.LabelControl7.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
		Me.LabelControl7.Appearance.Font = New System.Drawing.Font(ObjLangTranslate.ReadTranslate(2455726), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Maroon
		Me.LabelControl7.Appearance.Options.UseBackColor = True
		Me.LabelControl7.Appearance.Options.UseFont = True
		Me.LabelControl7.Appearance.Options.UseForeColor = True
		Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
		Me.LabelControl7.Location = New System.Drawing.Point(6, 3)
		Me.LabelControl7.Name = ObjLangTranslate.ReadTranslate(2455742)
		Me.LabelControl7.Padding = New System.Windows.Forms.Padding(7)
		Me.LabelControl7.Size = New System.Drawing.Size(180, 22)
		Me.LabelControl7.TabIndex = 4
		Me.LabelControl7.Text = ObjLangTranslate.ReadTranslate(2455772)
		'
		'XtraTabPagePassword
		'
		Me.XtraTabPagePassword.Controls.Add(Me.LabelControl8)
		Me.XtraTabPagePassword.Controls.Add(Me.cmdApplyNewPass)
		Me.XtraTabPagePassword.Controls.Add(Me.LabelControl9)
		Me.XtraTabPagePassword.Controls.Add(Me.txtretypePassword)
		Me.XtraTabPagePassword.Controls.Add(Me.LabelControl10)
		Me.XtraTabPagePassword.Controls.Add(Me.txtNewPassword)
		Me.XtraTabPagePassword.Controls.Add(Me.LabelControl11)
		Me.XtraTabPagePassword.Controls.Add(Me.txtCurrPassword)
		Me.XtraTabPagePassword.Controls.Add(Me.LabelControl12)
		Me.XtraTabPagePassword.Controls.Add(Me.txtCurrentUser)
		Me.XtraTabPagePassword.Image = CType(resources.GetObject(ObjLangTranslate.ReadTranslate(2455818)), System.Drawing.Image)
		Me.XtraTabPagePassword.Name = ObjLangTranslate.ReadTranslate(2455872)
		Me.XtraTabPagePassword.Size = New System.Drawing.Size(614, 456)
		Me.XtraTabPagePassword.Text = ObjLangTranslate.ReadTranslate(2455914)
		'
		'LabelControl8
		'
		Me.LabelControl8.Location = New System.Drawing.Point(46, 22)
		Me.LabelControl8.Name = ObjLangTranslate.ReadTranslate(2455946)
		Me.LabelControl8.Size = New System.Drawing.Size(283, 65)
		Me.LabelControl8.TabIndex = 0
		Me.LabelControl8.Text = resources.GetString(ObjLangTranslate.ReadTranslate(2455976))
		'
		'LabelControl9
		'
		Me.LabelControl9.Location = New System.Drawing.Point(24, 203)
		Me.LabelControl9.Name = ObjLangTranslate.ReadTranslate(2456016)
		Me.LabelControl9.Size = New System.Drawing.Size(119, 13)
		Me.LabelControl9.TabIndex = 16
		Me.LabelControl9.Text = ObjLangTranslate.ReadTranslate(2456046)
		'
		'LabelControl10
		'
		Me.LabelControl10.Location = New System.Drawing.Point(69, 172)
		Me.LabelControl10.Name = ObjLangTranslate.ReadTranslate(2456094)
		Me.LabelControl10.Size = New System.Drawing.Size(74, 13)
		Me.LabelControl10.TabIndex = 17
		Me.LabelControl10.Text = ObjLangTranslate.ReadTranslate(2456126)
		'
		'LabelControl11
		'
		Me.LabelControl11.Location = New System.Drawing.Point(53, 141)
		Me.LabelControl11.Name = ObjLangTranslate.ReadTranslate(2456156)
		Me.LabelControl11.Size = New System.Drawing.Size(90, 13)
		Me.LabelControl11.TabIndex = 18
		Me.LabelControl11.Text = ObjLangTranslate.ReadTranslate(2456188)
		'
		'LabelControl12
		'
		Me.LabelControl12.Location = New System.Drawing.Point(103, 110)
		Me.LabelControl12.Name = ObjLangTranslate.ReadTranslate(2456226)
		Me.LabelControl12.Size = New System.Drawing.Size(40, 13)
		Me.LabelControl12.TabIndex = 19
		Me.LabelControl12.Text = ObjLangTranslate.ReadTranslate(2456258)
		'
		'GroupControl3
		'
		Me.GroupControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font(ObjLangTranslate.ReadTranslate(2456278), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupControl3.AppearanceCaption.Options.UseFont = True
		Me.GroupControl3.CaptionLocation = DevExpress.Utils.Locations.Top
		Me.GroupControl3.Controls.Add(Me.GridControlUser)
		Me.GroupControl3.Location = New System.Drawing.Point(4, 9)
		Me.GroupControl3.LookAndFeel.SkinName = ObjLangTranslate.ReadTranslate(2456294)
		Me.GroupControl3.LookAndFeel.UseDefaultLookAndFeel = False
		Me.GroupControl3.Name = ObjLangTranslate.ReadTranslate(2456320)
		Me.GroupControl3.Size = New System.Drawing.Size(292, 487)
		Me.GroupControl3.TabIndex = 6
		Me.GroupControl3.Text = ObjLangTranslate.ReadTranslate(2456350)
		'
		'XtraTabPageMainGroup
		'
		Me.XtraTabPageMainGroup.Controls.Add(Me.XtraTabControlGroup)
		Me.XtraTabPageMainGroup.Controls.Add(Me.cmdRemoveGroup)
		Me.XtraTabPageMainGroup.Controls.Add(Me.GroupControl5)
		Me.XtraTabPageMainGroup.Image = My.Resources.Resources.group_level_16
		Me.XtraTabPageMainGroup.Name = ObjLangTranslate.ReadTranslate(2456372)
		Me.XtraTabPageMainGroup.Size = New System.Drawing.Size(924, 521)
		Me.XtraTabPageMainGroup.Text = ObjLangTranslate.ReadTranslate(2456416)
		'
		'XtraTabControlGroup
		'
		Me.XtraTabControlGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.XtraTabControlGroup.HeaderButtons = CType(((DevExpress.XtraTab.TabButtons.Prev Or DevExpress.XtraTab.TabButtons.Next) _
					Or DevExpress.XtraTab.TabButtons.[Default]), DevExpress.XtraTab.TabButtons)
		Me.XtraTabControlGroup.HeaderButtonsShowMode = DevExpress.XtraTab.TabButtonShowMode.WhenNeeded
		Me.XtraTabControlGroup.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
		Me.XtraTabControlGroup.Location = New System.Drawing.Point(300, 9)
		Me.XtraTabControlGroup.Name = ObjLangTranslate.ReadTranslate(2456430)
		Me.XtraTabControlGroup.PaintStyleName = ObjLangTranslate.ReadTranslate(2456472)
		Me.XtraTabControlGroup.SelectedTabPage = Me.XtraTabPageGroupMain
		Me.XtraTabControlGroup.Size = New System.Drawing.Size(620, 478)
		Me.XtraTabControlGroup.TabIndex = 0
		Me.XtraTabControlGroup.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageGroupMain, Me.XtraTabPageGroupPrivileges, Me.XtraTabPageGroupMember})
		'
		'XtraTabPageGroupMain
		'
		Me.XtraTabPageGroupMain.Appearance.PageClient.BackColor = System.Drawing.Color.Black
		Me.XtraTabPageGroupMain.Appearance.PageClient.Options.UseBackColor = True
		Me.XtraTabPageGroupMain.Controls.Add(Me.GroupControl4)
		Me.XtraTabPageGroupMain.Image = CType(resources.GetObject(ObjLangTranslate.ReadTranslate(2456484)), System.Drawing.Image)
		Me.XtraTabPageGroupMain.Name = ObjLangTranslate.ReadTranslate(2456540)
		Me.XtraTabPageGroupMain.Size = New System.Drawing.Size(616, 451)
		Me.XtraTabPageGroupMain.Text = ObjLangTranslate.ReadTranslate(2456584)
		'
		'GroupControl4
		'
		Me.GroupControl4.CaptionLocation = DevExpress.Utils.Locations.Top
		Me.GroupControl4.Controls.Add(Me.LabelControl13)
		Me.GroupControl4.Controls.Add(Me.txtGroupDesc)
		Me.GroupControl4.Controls.Add(Me.LabelControl14)
		Me.GroupControl4.Controls.Add(Me.txtGroupName)
		Me.GroupControl4.Controls.Add(Me.cmdClearGroupInfo)
		Me.GroupControl4.Controls.Add(Me.cmdAddGroup)
		Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
		Me.GroupControl4.LookAndFeel.SkinName = ObjLangTranslate.ReadTranslate(2456608)
		Me.GroupControl4.LookAndFeel.UseDefaultLookAndFeel = False
		Me.GroupControl4.Name = ObjLangTranslate.ReadTranslate(2456634)
		Me.GroupControl4.Size = New System.Drawing.Size(616, 451)
		Me.GroupControl4.TabIndex = 0
		Me.GroupControl4.Text = ObjLangTranslate.ReadTranslate(2456664)
		'
		'LabelControl13
		'
		Me.LabelControl13.Location = New System.Drawing.Point(13, 72)
		Me.LabelControl13.Name = ObjLangTranslate.ReadTranslate(2456702)
		Me.LabelControl13.Size = New System.Drawing.Size(89, 13)
		Me.LabelControl13.TabIndex = 0
		Me.LabelControl13.Text = ObjLangTranslate.ReadTranslate(2456734)
		'
		'LabelControl14
		'
		Me.LabelControl14.Location = New System.Drawing.Point(39, 42)
		Me.LabelControl14.Name = ObjLangTranslate.ReadTranslate(2456774)
		Me.LabelControl14.Size = New System.Drawing.Size(63, 13)
		Me.LabelControl14.TabIndex = 7
		Me.LabelControl14.Text = ObjLangTranslate.ReadTranslate(2456806)
		'
		'XtraTabPageGroupPrivileges
		'
		Me.XtraTabPageGroupPrivileges.Controls.Add(Me.tvPrivileges)
		Me.XtraTabPageGroupPrivileges.Image = CType(resources.GetObject(ObjLangTranslate.ReadTranslate(2456832)), System.Drawing.Image)
		Me.XtraTabPageGroupPrivileges.Name = ObjLangTranslate.ReadTranslate(2456900)
		Me.XtraTabPageGroupPrivileges.Size = New System.Drawing.Size(616, 451)
		Me.XtraTabPageGroupPrivileges.Text = ObjLangTranslate.ReadTranslate(2456956)
		'
		'XtraTabPageGroupMember
		'
		Me.XtraTabPageGroupMember.Appearance.PageClient.BackColor = System.Drawing.Color.DimGray
		Me.XtraTabPageGroupMember.Appearance.PageClient.Options.UseBackColor = True
		Me.XtraTabPageGroupMember.Controls.Add(Me.LabelControl15)
		Me.XtraTabPageGroupMember.Controls.Add(Me.LsSelectedUser)
		Me.XtraTabPageGroupMember.Controls.Add(Me.LabelControl16)
		Me.XtraTabPageGroupMember.Controls.Add(Me.LsAlluser)
		Me.XtraTabPageGroupMember.Controls.Add(Me.cmdGrpMoveLeft)
		Me.XtraTabPageGroupMember.Controls.Add(Me.cmdGrpMoveRight)
		Me.XtraTabPageGroupMember.Image = My.Resources.Resources.group_level_16
		Me.XtraTabPageGroupMember.Name = ObjLangTranslate.ReadTranslate(2456980)
		Me.XtraTabPageGroupMember.Size = New System.Drawing.Size(616, 451)
		Me.XtraTabPageGroupMember.Text = ObjLangTranslate.ReadTranslate(2457028)
		'
		'LabelControl15
		'
		Me.LabelControl15.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
		Me.LabelControl15.Appearance.Font = New System.Drawing.Font(ObjLangTranslate.ReadTranslate(2457044), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Maroon
		Me.LabelControl15.Appearance.Options.UseBackColor = True
		Me.LabelControl15.Appearance.Options.UseFont = True
		Me.LabelControl15.Appearance.Options.UseForeColor = True
		Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
		Me.LabelControl15.Location = New System.Drawing.Point(227, 3)
		Me.LabelControl15.Name = ObjLangTranslate.ReadTranslate(2457060)
		Me.LabelControl15.Padding = New System.Windows.Forms.Padding(7)
		Me.LabelControl15.Size = New System.Drawing.Size(180, 22)
		Me.LabelControl15.TabIndex = 0
		Me.LabelControl15.Text = ObjLangTranslate.ReadTranslate(2457092)
		'
		'LabelControl16
		'
		Me.LabelControl16.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
		Me.LabelControl16.Appearance.Font = New System.Drawing.Font(ObjLangTranslate.ReadTranslate(2457120), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Maroon
		Me.LabelControl16.Appearance.Options.UseBackColor = True
		Me.LabelControl16.Appearance.Options.UseFont = True
		Me.LabelControl16.Appearance.Options.UseForeColor = True
		Me.LabelControl16.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
		Me.LabelControl16.Location = New System.Drawing.Point(6, 3)
		Me.LabelControl16.Name = ObjLangTranslate.ReadTranslate(2457136)
		Me.LabelControl16.Padding = New System.Windows.Forms.Padding(7)
		Me.LabelControl16.Size = New System.Drawing.Size(180, 22)
		Me.LabelControl16.TabIndex = 3
		Me.LabelControl16.Text = ObjLangTranslate.ReadTranslate(2457168)
		'
		'GroupControl5
		'
		Me.GroupControl5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font(ObjLangTranslate.ReadTranslate(2457200), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupControl5.AppearanceCaption.Options.UseFont = True
		Me.GroupControl5.CaptionLocation = DevExpress.Utils.Locations.Top
		Me.GroupControl5.Controls.Add(Me.GridControlGroup)
		Me.GroupControl5.Location = New System.Drawing.Point(4, 9)
		Me.GroupControl5.LookAndFeel.SkinName = ObjLangTranslate.ReadTranslate(2457216)
		Me.GroupControl5.LookAndFeel.UseDefaultLookAndFeel = False
		Me.GroupControl5.Name = ObjLangTranslate.ReadTranslate(2457242)
		Me.GroupControl5.Size = New System.Drawing.Size(292, 480)
		Me.GroupControl5.TabIndex = 8
		Me.GroupControl5.Text = ObjLangTranslate.ReadTranslate(2457272)
		'
		'cmdClose
		'
		Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdClose.Location = New System.Drawing.Point(742, 556)
		Me.cmdClose.Name = ObjLangTranslate.ReadTranslate(2457296)
		Me.cmdClose.Size = New System.Drawing.Size(89, 24)
		Me.cmdClose.TabIndex = 5
		Me.cmdClose.Text = ObjLangTranslate.ReadTranslate(2457316)
		Me.cmdClose.Visible = False
		'
		'DefaultLookAndFeel1
		'
		Me.DefaultLookAndFeel1.LookAndFeel.SkinName = ObjLangTranslate.ReadTranslate(2457330)
		'
		'EmptySpaceItem5
		'
		Me.EmptySpaceItem5.CustomizationFormText = ObjLangTranslate.ReadTranslate(2457356)
		Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 162)
		Me.EmptySpaceItem5.Name = ObjLangTranslate.ReadTranslate(2457390)
		Me.EmptySpaceItem5.Size = New System.Drawing.Size(382, 33)
		Me.EmptySpaceItem5.Text = ObjLangTranslate.ReadTranslate(2457424)
		Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
		'
		'EmptySpaceItem6
		'
		Me.EmptySpaceItem6.CustomizationFormText = ObjLangTranslate.ReadTranslate(2457458)
		Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 490)
		Me.EmptySpaceItem6.Name = ObjLangTranslate.ReadTranslate(2457492)
		Me.EmptySpaceItem6.Size = New System.Drawing.Size(613, 33)
		Me.EmptySpaceItem6.Text = ObjLangTranslate.ReadTranslate(2457526)
		Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
		'
		'EmptySpaceItem7
		'
		Me.EmptySpaceItem7.CustomizationFormText = ObjLangTranslate.ReadTranslate(2457560)
		Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 331)
		Me.EmptySpaceItem7.Name = ObjLangTranslate.ReadTranslate(2457594)
		Me.EmptySpaceItem7.Size = New System.Drawing.Size(785, 159)
		Me.EmptySpaceItem7.Text = ObjLangTranslate.ReadTranslate(2457628)
		Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
		'
		'EmptySpaceItem8
		'
		Me.EmptySpaceItem8.CustomizationFormText = ObjLangTranslate.ReadTranslate(2457662)
		Me.EmptySpaceItem8.Location = New System.Drawing.Point(191, 0)
		Me.EmptySpaceItem8.Name = ObjLangTranslate.ReadTranslate(2457696)
		Me.EmptySpaceItem8.Size = New System.Drawing.Size(68, 30)
		Me.EmptySpaceItem8.Text = ObjLangTranslate.ReadTranslate(2457730)
		Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
		'
		'EmptySpaceItem9
		'
		Me.EmptySpaceItem9.CustomizationFormText = ObjLangTranslate.ReadTranslate(2457764)
		Me.EmptySpaceItem9.Location = New System.Drawing.Point(191, 96)
		Me.EmptySpaceItem9.Name = ObjLangTranslate.ReadTranslate(2457798)
		Me.EmptySpaceItem9.Size = New System.Drawing.Size(68, 23)
		Me.EmptySpaceItem9.Text = ObjLangTranslate.ReadTranslate(2457832)
		Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
		'
		'XtraFrmUserManager
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(934, 582)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.GroupControl1)
		Me.Controls.Add(Me.cmdClose)
		Me.LookAndFeel.SkinName = ObjLangTranslate.ReadTranslate(2457866)
		Me.LookAndFeel.UseDefaultLookAndFeel = False
		Me.Name = ObjLangTranslate.ReadTranslate(2457886)
		Me.Text = ObjLangTranslate.ReadTranslate(2457926)
		CType(Me.UserPic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtUserDepartment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtRealName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtUserId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtretypePassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtNewPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtCurrPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtCurrentUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GridControlUser, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GridViewUser, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtGroupDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtGroupName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GridControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GridViewGroup, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupControl1.ResumeLayout(False)
		CType(Me.XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
		Me.XtraTabControl.ResumeLayout(False)
		Me.XtraTabPageMain.ResumeLayout(False)
		CType(Me.XtraTabControlUserDetail, System.ComponentModel.ISupportInitialize).EndInit()
		Me.XtraTabControlUserDetail.ResumeLayout(False)
		Me.XtraTabPageParticular.ResumeLayout(False)
		CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupControl2.ResumeLayout(False)
		Me.GroupControl2.PerformLayout()
		CType(Me.txtUserRetypePassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		Me.XtraTabPageGroup.ResumeLayout(False)
		Me.XtraTabPagePassword.ResumeLayout(False)
		Me.XtraTabPagePassword.PerformLayout()
		CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupControl3.ResumeLayout(False)
		Me.XtraTabPageMainGroup.ResumeLayout(False)
		CType(Me.XtraTabControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
		Me.XtraTabControlGroup.ResumeLayout(False)
		Me.XtraTabPageGroupMain.ResumeLayout(False)
		CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupControl4.ResumeLayout(False)
		Me.GroupControl4.PerformLayout()
		Me.XtraTabPageGroupPrivileges.ResumeLayout(False)
		Me.XtraTabPageGroupMember.ResumeLayout(False)
		CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupControl5.ResumeLayout(False)
		CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
