Partial Class XtraFrmImport
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmImport))
        Me.cmdFinish = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBack = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdNext = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlSetting = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.chkHeader = New DevExpress.XtraEditors.CheckEdit()
        Me.chkErrorFile = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdBrowseE = New DevExpress.XtraEditors.SimpleButton()
        Me.txtExportPath = New DevExpress.XtraEditors.TextEdit()
        Me.gcSetting = New DevExpress.XtraEditors.GroupControl()
        Me.lblDelimiter = New DevExpress.XtraEditors.LabelControl()
        Me.cbxDelimiter = New System.Windows.Forms.ComboBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cbxString = New System.Windows.Forms.ComboBox()
        Me.txtImportPath = New DevExpress.XtraEditors.TextEdit()
        Me.lblExportPath = New DevExpress.XtraEditors.LabelControl()
        Me.cmdBrowse = New DevExpress.XtraEditors.SimpleButton()
        Me.ofdImport = New System.Windows.Forms.OpenFileDialog()
        Me.pnlTable = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.lstboxTable = New DevExpress.XtraEditors.ListBoxControl()
        Me.pnlColumn = New DevExpress.XtraEditors.PanelControl()
        Me.gcImport = New DevExpress.XtraGrid.GridControl()
        Me.GridViewImport = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cbxColumn = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdMap = New DevExpress.XtraEditors.SimpleButton()
        Me.lvColumn = New System.Windows.Forms.ListView()
        Me.cTextField = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cTableField = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlFileType = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.lstboxFileType = New DevExpress.XtraEditors.ListBoxControl()
        Me.chkAll = New DevExpress.XtraEditors.CheckEdit()
        Me.sfdExport = New System.Windows.Forms.SaveFileDialog()
        Me.lblBanner = New DevExpress.XtraEditors.LabelControl()
        Me.pnlSheet = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.lstboxSheet = New DevExpress.XtraEditors.ListBoxControl()
        CType(Me.pnlSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSetting.SuspendLayout()
        CType(Me.chkHeader.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkErrorFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtExportPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSetting.SuspendLayout()
        CType(Me.txtImportPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTable.SuspendLayout()
        CType(Me.lstboxTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlColumn.SuspendLayout()
        CType(Me.gcImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxColumn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFileType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFileType.SuspendLayout()
        CType(Me.lstboxFileType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSheet.SuspendLayout()
        CType(Me.lstboxSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdFinish
        '
        Me.cmdFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFinish.Appearance.Options.UseTextOptions = True
        Me.cmdFinish.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdFinish.Location = New System.Drawing.Point(567, 469)
        Me.cmdFinish.Name = "cmdFinish"
        Me.cmdFinish.Size = New System.Drawing.Size(94, 23)
        Me.cmdFinish.TabIndex = 23
        Me.cmdFinish.Text = "Finish"
        Me.cmdFinish.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(664, 469)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 23)
        Me.cmdCancel.TabIndex = 24
        Me.cmdCancel.Text = "Exit"
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.Location = New System.Drawing.Point(475, 469)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(88, 23)
        Me.cmdBack.TabIndex = 21
        Me.cmdBack.Text = "Back"
        Me.cmdBack.Visible = False
        '
        'cmdNext
        '
        Me.cmdNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNext.Location = New System.Drawing.Point(567, 469)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(94, 23)
        Me.cmdNext.TabIndex = 22
        Me.cmdNext.Text = "Next"
        '
        'pnlSetting
        '
        Me.pnlSetting.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlSetting.Controls.Add(Me.LabelControl9)
        Me.pnlSetting.Controls.Add(Me.chkHeader)
        Me.pnlSetting.Controls.Add(Me.chkErrorFile)
        Me.pnlSetting.Controls.Add(Me.LabelControl8)
        Me.pnlSetting.Controls.Add(Me.LabelControl7)
        Me.pnlSetting.Controls.Add(Me.LabelControl6)
        Me.pnlSetting.Controls.Add(Me.cmdBrowseE)
        Me.pnlSetting.Controls.Add(Me.txtExportPath)
        Me.pnlSetting.Controls.Add(Me.gcSetting)
        Me.pnlSetting.Controls.Add(Me.txtImportPath)
        Me.pnlSetting.Controls.Add(Me.lblExportPath)
        Me.pnlSetting.Controls.Add(Me.cmdBrowse)
        Me.pnlSetting.Location = New System.Drawing.Point(15, 98)
        Me.pnlSetting.Name = "pnlSetting"
        Me.pnlSetting.Size = New System.Drawing.Size(729, 358)
        Me.pnlSetting.TabIndex = 10
        Me.pnlSetting.Visible = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(33, 137)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(297, 13)
        Me.LabelControl9.TabIndex = 25
        Me.LabelControl9.Text = "* Clear data in tables before import."
        '
        'chkHeader
        '
        Me.chkHeader.Location = New System.Drawing.Point(14, 112)
        Me.chkHeader.Name = "chkHeader"
        Me.chkHeader.Properties.Caption = "Yes, my file has headers."
        Me.chkHeader.Size = New System.Drawing.Size(124, 19)
        Me.chkHeader.TabIndex = 12
        '
        'chkErrorFile
        '
        Me.chkErrorFile.Location = New System.Drawing.Point(14, 300)
        Me.chkErrorFile.Name = "chkErrorFile"
        Me.chkErrorFile.Properties.Caption = "Yes, create error file."
        Me.chkErrorFile.Size = New System.Drawing.Size(177, 19)
        Me.chkErrorFile.TabIndex = 17
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(33, 273)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(331, 13)
        Me.LabelControl8.TabIndex = 22
        Me.LabelControl8.Text = "* File name format:  prefix + store code + filename + extension"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(33, 254)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(323, 13)
        Me.LabelControl7.TabIndex = 21
        Me.LabelControl7.Text = "* If prefix is empty, Error file name will be ErrorFile and store code"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(20, 231)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(35, 16)
        Me.LabelControl6.TabIndex = 20
        Me.LabelControl6.Text = "Note:"
        '
        'cmdBrowseE
        '
        Me.cmdBrowseE.Enabled = False
        Me.cmdBrowseE.Location = New System.Drawing.Point(633, 322)
        Me.cmdBrowseE.Name = "cmdBrowseE"
        Me.cmdBrowseE.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowseE.TabIndex = 19
        Me.cmdBrowseE.Text = "Browse..."
        '
        'txtExportPath
        '
        Me.txtExportPath.Enabled = False
        Me.txtExportPath.Location = New System.Drawing.Point(15, 325)
        Me.txtExportPath.Name = "txtExportPath"
        Me.txtExportPath.Size = New System.Drawing.Size(612, 20)
        Me.txtExportPath.TabIndex = 18
        '
        'gcSetting
        '
        Me.gcSetting.Controls.Add(Me.lblDelimiter)
        Me.gcSetting.Controls.Add(Me.cbxDelimiter)
        Me.gcSetting.Controls.Add(Me.LabelControl1)
        Me.gcSetting.Controls.Add(Me.cbxString)
        Me.gcSetting.Location = New System.Drawing.Point(15, 12)
        Me.gcSetting.Name = "gcSetting"
        Me.gcSetting.Size = New System.Drawing.Size(693, 83)
        Me.gcSetting.TabIndex = 1
        Me.gcSetting.Text = "Setting"
        '
        'lblDelimiter
        '
        Me.lblDelimiter.Location = New System.Drawing.Point(41, 33)
        Me.lblDelimiter.Name = "lblDelimiter"
        Me.lblDelimiter.Size = New System.Drawing.Size(65, 13)
        Me.lblDelimiter.TabIndex = 1
        Me.lblDelimiter.Text = "Delimiter:"
        '
        'cbxDelimiter
        '
        Me.cbxDelimiter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDelimiter.FormattingEnabled = True
        Me.cbxDelimiter.Location = New System.Drawing.Point(148, 30)
        Me.cbxDelimiter.Name = "cbxDelimiter"
        Me.cbxDelimiter.Size = New System.Drawing.Size(75, 21)
        Me.cbxDelimiter.TabIndex = 10
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(41, 58)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "String by:"
        Me.LabelControl1.Visible = False
        '
        'cbxString
        '
        Me.cbxString.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxString.FormattingEnabled = True
        Me.cbxString.Location = New System.Drawing.Point(148, 55)
        Me.cbxString.Name = "cbxString"
        Me.cbxString.Size = New System.Drawing.Size(75, 21)
        Me.cbxString.TabIndex = 11
        Me.cbxString.Visible = False
        '
        'txtImportPath
        '
        Me.txtImportPath.Location = New System.Drawing.Point(15, 194)
        Me.txtImportPath.Name = "txtImportPath"
        Me.txtImportPath.Size = New System.Drawing.Size(612, 20)
        Me.txtImportPath.TabIndex = 13
        '
        'lblExportPath
        '
        Me.lblExportPath.Location = New System.Drawing.Point(26, 175)
        Me.lblExportPath.Name = "lblExportPath"
        Me.lblExportPath.Size = New System.Drawing.Size(108, 13)
        Me.lblExportPath.TabIndex = 4
        Me.lblExportPath.Text = "CSV/Text File Path:"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(633, 191)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowse.TabIndex = 14
        Me.cmdBrowse.Text = "Browse..."
        '
        'ofdImport
        '
        Me.ofdImport.FileName = "OpenFileDialog1"
        '
        'pnlTable
        '
        Me.pnlTable.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlTable.Controls.Add(Me.LabelControl5)
        Me.pnlTable.Controls.Add(Me.lstboxTable)
        Me.pnlTable.Location = New System.Drawing.Point(12, 105)
        Me.pnlTable.Name = "pnlTable"
        Me.pnlTable.Size = New System.Drawing.Size(729, 358)
        Me.pnlTable.TabIndex = 11
        Me.pnlTable.Visible = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(3, 5)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(161, 13)
        Me.LabelControl5.TabIndex = 7
        Me.LabelControl5.Text = "Please select table(s) to import: "
        '
        'lstboxTable
        '
        Me.lstboxTable.Location = New System.Drawing.Point(0, 24)
        Me.lstboxTable.Name = "lstboxTable"
        Me.lstboxTable.Size = New System.Drawing.Size(729, 334)
        Me.lstboxTable.TabIndex = 3
        '
        'pnlColumn
        '
        Me.pnlColumn.Controls.Add(Me.gcImport)
        Me.pnlColumn.Controls.Add(Me.cbxColumn)
        Me.pnlColumn.Controls.Add(Me.LabelControl3)
        Me.pnlColumn.Controls.Add(Me.cmdMap)
        Me.pnlColumn.Controls.Add(Me.lvColumn)
        Me.pnlColumn.Location = New System.Drawing.Point(0, 95)
        Me.pnlColumn.Name = "pnlColumn"
        Me.pnlColumn.Size = New System.Drawing.Size(729, 358)
        Me.pnlColumn.TabIndex = 12
        '
        'gcImport
        '
        Me.gcImport.EmbeddedNavigator.Name = ""
        Me.gcImport.Location = New System.Drawing.Point(0, 26)
        Me.gcImport.MainView = Me.GridViewImport
        Me.gcImport.Margin = New System.Windows.Forms.Padding(0)
        Me.gcImport.Name = "gcImport"
        Me.gcImport.Size = New System.Drawing.Size(729, 332)
        Me.gcImport.TabIndex = 17
        Me.gcImport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewImport})
        '
        'GridViewImport
        '
        Me.GridViewImport.GridControl = Me.gcImport
        Me.GridViewImport.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.GridViewImport.GroupPanelText = "Table(s): "
        Me.GridViewImport.Name = "GridViewImport"
        Me.GridViewImport.OptionsLayout.Columns.AddNewColumns = False
        '
        'cbxColumn
        '
        Me.cbxColumn.Location = New System.Drawing.Point(14, 318)
        Me.cbxColumn.Name = "cbxColumn"
        Me.cbxColumn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.cbxColumn.Properties.ImmediatePopup = True
        Me.cbxColumn.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbxColumn.Size = New System.Drawing.Size(583, 20)
        Me.cbxColumn.TabIndex = 6
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(6, 10)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(165, 13)
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "Map column from text to table:"
        '
        'cmdMap
        '
        Me.cmdMap.Location = New System.Drawing.Point(611, 318)
        Me.cmdMap.Name = "cmdMap"
        Me.cmdMap.Size = New System.Drawing.Size(98, 23)
        Me.cmdMap.TabIndex = 7
        Me.cmdMap.Text = "Map Column"
        '
        'lvColumn
        '
        Me.lvColumn.CheckBoxes = True
        Me.lvColumn.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cTextField, Me.cTableField})
        Me.lvColumn.Enabled = False
        Me.lvColumn.Location = New System.Drawing.Point(0, 24)
        Me.lvColumn.Name = "lvColumn"
        Me.lvColumn.Size = New System.Drawing.Size(729, 280)
        Me.lvColumn.TabIndex = 5
        Me.lvColumn.UseCompatibleStateImageBehavior = False
        Me.lvColumn.Visible = False
        '
        'cTextField
        '
        Me.cTextField.Text = "Text Filed"
        Me.cTextField.Width = 200
        '
        'cTableField
        '
        Me.cTableField.Text = "Table Fields"
        Me.cTableField.Width = 500
        '
        'pnlFileType
        '
        Me.pnlFileType.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnlFileType.Controls.Add(Me.LabelControl2)
        Me.pnlFileType.Controls.Add(Me.lstboxFileType)
        Me.pnlFileType.Location = New System.Drawing.Point(105, 495)
        Me.pnlFileType.Name = "pnlFileType"
        Me.pnlFileType.Size = New System.Drawing.Size(729, 358)
        Me.pnlFileType.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(6, 6)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Please select file type:"
        '
        'lstboxFileType
        '
        Me.lstboxFileType.Location = New System.Drawing.Point(0, 24)
        Me.lstboxFileType.Name = "lstboxFileType"
        Me.lstboxFileType.Size = New System.Drawing.Size(729, 334)
        Me.lstboxFileType.TabIndex = 0
        '
        'chkAll
        '
        Me.chkAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAll.Location = New System.Drawing.Point(14, 473)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Properties.Caption = "Select All"
        Me.chkAll.Size = New System.Drawing.Size(96, 19)
        Me.chkAll.TabIndex = 27
        Me.chkAll.Visible = False
        '
        'lblBanner
        '
        Me.lblBanner.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.lblBanner.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanner.Appearance.Image = CType(resources.GetObject("lblBanner.Appearance.Image"), System.Drawing.Image)
        Me.lblBanner.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBanner.Appearance.Options.UseBackColor = True
        Me.lblBanner.Appearance.Options.UseFont = True
        Me.lblBanner.Appearance.Options.UseImage = True
        Me.lblBanner.Appearance.Options.UseTextOptions = True
        Me.lblBanner.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblBanner.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblBanner.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.lblBanner.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lblBanner.LineVisible = True
        Me.lblBanner.Location = New System.Drawing.Point(0, 0)
        Me.lblBanner.Name = "lblBanner"
        Me.lblBanner.Size = New System.Drawing.Size(754, 92)
        Me.lblBanner.TabIndex = 28
        Me.lblBanner.Text = "Please select type of file which you want to import in eStockCard."
        '
        'pnlSheet
        '
        Me.pnlSheet.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlSheet.Controls.Add(Me.LabelControl4)
        Me.pnlSheet.Controls.Add(Me.lstboxSheet)
        Me.pnlSheet.Location = New System.Drawing.Point(71, 498)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(729, 358)
        Me.pnlSheet.TabIndex = 29
        Me.pnlSheet.Visible = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(3, 5)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(139, 13)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "Please select sheet to import:"
        '
        'lstboxSheet
        '
        Me.lstboxSheet.Location = New System.Drawing.Point(0, 24)
        Me.lstboxSheet.Name = "lstboxSheet"
        Me.lstboxSheet.Size = New System.Drawing.Size(729, 334)
        Me.lstboxSheet.TabIndex = 3
        '
        'XtraFrmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(753, 504)
        Me.Controls.Add(Me.pnlColumn)
        Me.Controls.Add(Me.pnlFileType)
        Me.Controls.Add(Me.pnlSetting)
        Me.Controls.Add(Me.pnlSheet)
        Me.Controls.Add(Me.pnlTable)
        Me.Controls.Add(Me.lblBanner)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.cmdFinish)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdNext)
        Me.Name = "XtraFrmImport"
        Me.Text = "Data Import Utility"
        CType(Me.pnlSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSetting.ResumeLayout(False)
        Me.pnlSetting.PerformLayout()
        CType(Me.chkHeader.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkErrorFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtExportPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSetting.ResumeLayout(False)
        Me.gcSetting.PerformLayout()
        CType(Me.txtImportPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTable.ResumeLayout(False)
        Me.pnlTable.PerformLayout()
        CType(Me.lstboxTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlColumn.ResumeLayout(False)
        Me.pnlColumn.PerformLayout()
        CType(Me.gcImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxColumn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFileType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFileType.ResumeLayout(False)
        Me.pnlFileType.PerformLayout()
        CType(Me.lstboxFileType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSheet.ResumeLayout(False)
        Me.pnlSheet.PerformLayout()
        CType(Me.lstboxSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
