<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmExport))
        Me.cmdNext = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBack = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.lstboxTable = New DevExpress.XtraEditors.ListBoxControl()
        Me.pnlTable = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdFinish = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlColumn = New DevExpress.XtraEditors.PanelControl()
        Me.chklstColumn = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.pnlSetting = New DevExpress.XtraEditors.PanelControl()
        Me.gcSetting = New DevExpress.XtraEditors.GroupControl()
        Me.chkVoid = New DevExpress.XtraEditors.CheckEdit()
        Me.chkActive = New DevExpress.XtraEditors.CheckEdit()
        Me.chkHeader = New DevExpress.XtraEditors.CheckEdit()
        Me.lblDelimiter = New DevExpress.XtraEditors.LabelControl()
        Me.cbxDelimiter = New System.Windows.Forms.ComboBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cbxString = New System.Windows.Forms.ComboBox()
        Me.txtExportPath = New DevExpress.XtraEditors.TextEdit()
        Me.lblExportPath = New DevExpress.XtraEditors.LabelControl()
        Me.cmdBrowse = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlFileType = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.lstboxFileType = New DevExpress.XtraEditors.ListBoxControl()
        Me.sfdExport = New System.Windows.Forms.SaveFileDialog()
        Me.chkAll = New DevExpress.XtraEditors.CheckEdit()
        Me.lblBanner = New DevExpress.XtraEditors.LabelControl()
        CType(Me.lstboxTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTable.SuspendLayout()
        CType(Me.pnlColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlColumn.SuspendLayout()
        CType(Me.chklstColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSetting.SuspendLayout()
        CType(Me.gcSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSetting.SuspendLayout()
        CType(Me.chkVoid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkHeader.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtExportPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFileType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFileType.SuspendLayout()
        CType(Me.lstboxFileType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdNext
        '
        Me.cmdNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNext.Location = New System.Drawing.Point(559, 467)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(94, 23)
        Me.cmdNext.TabIndex = 22
        Me.cmdNext.Text = "Next >>"
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.Location = New System.Drawing.Point(465, 467)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(88, 23)
        Me.cmdBack.TabIndex = 21
        Me.cmdBack.Text = "<< Back"
        Me.cmdBack.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(659, 467)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 23)
        Me.cmdCancel.TabIndex = 24
        Me.cmdCancel.Text = "Cancel"
        '
        'lstboxTable
        '
        Me.lstboxTable.Location = New System.Drawing.Point(0, 34)
        Me.lstboxTable.Name = "lstboxTable"
        Me.lstboxTable.Size = New System.Drawing.Size(707, 309)
        Me.lstboxTable.TabIndex = 3
        '
        'pnlTable
        '
        Me.pnlTable.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlTable.Controls.Add(Me.lstboxTable)
        Me.pnlTable.Controls.Add(Me.LabelControl5)
        Me.pnlTable.Location = New System.Drawing.Point(159, 93)
        Me.pnlTable.Name = "pnlTable"
        Me.pnlTable.Size = New System.Drawing.Size(707, 343)
        Me.pnlTable.TabIndex = 4
        Me.pnlTable.Visible = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(11, 12)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(163, 13)
        Me.LabelControl5.TabIndex = 6
        Me.LabelControl5.Text = "Please select the table to export"
        '
        'cmdFinish
        '
        Me.cmdFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFinish.Appearance.Options.UseTextOptions = True
        Me.cmdFinish.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdFinish.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        Me.cmdFinish.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.cmdFinish.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdFinish.Location = New System.Drawing.Point(559, 467)
        Me.cmdFinish.Name = "cmdFinish"
        Me.cmdFinish.Size = New System.Drawing.Size(94, 23)
        Me.cmdFinish.TabIndex = 23
        Me.cmdFinish.Text = "Export"
        Me.cmdFinish.Visible = False
        '
        'pnlColumn
        '
        Me.pnlColumn.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlColumn.Controls.Add(Me.chklstColumn)
        Me.pnlColumn.Controls.Add(Me.LabelControl4)
        Me.pnlColumn.Location = New System.Drawing.Point(84, 96)
        Me.pnlColumn.Name = "pnlColumn"
        Me.pnlColumn.Size = New System.Drawing.Size(707, 343)
        Me.pnlColumn.TabIndex = 6
        Me.pnlColumn.Visible = False
        '
        'chklstColumn
        '
        Me.chklstColumn.CheckOnClick = True
        Me.chklstColumn.Location = New System.Drawing.Point(0, 34)
        Me.chklstColumn.Name = "chklstColumn"
        Me.chklstColumn.Size = New System.Drawing.Size(707, 309)
        Me.chklstColumn.TabIndex = 4
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(13, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(164, 13)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Please select the column to export"
        '
        'pnlSetting
        '
        Me.pnlSetting.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnlSetting.Controls.Add(Me.gcSetting)
        Me.pnlSetting.Controls.Add(Me.txtExportPath)
        Me.pnlSetting.Controls.Add(Me.lblExportPath)
        Me.pnlSetting.Controls.Add(Me.cmdBrowse)
        Me.pnlSetting.Location = New System.Drawing.Point(45, 99)
        Me.pnlSetting.Name = "pnlSetting"
        Me.pnlSetting.Size = New System.Drawing.Size(707, 343)
        Me.pnlSetting.TabIndex = 7
        Me.pnlSetting.Visible = False
        '
        'gcSetting
        '
        Me.gcSetting.Controls.Add(Me.chkVoid)
        Me.gcSetting.Controls.Add(Me.chkActive)
        Me.gcSetting.Controls.Add(Me.chkHeader)
        Me.gcSetting.Controls.Add(Me.lblDelimiter)
        Me.gcSetting.Controls.Add(Me.cbxDelimiter)
        Me.gcSetting.Controls.Add(Me.LabelControl1)
        Me.gcSetting.Controls.Add(Me.cbxString)
        Me.gcSetting.Location = New System.Drawing.Point(28, 65)
        Me.gcSetting.Name = "gcSetting"
        Me.gcSetting.Size = New System.Drawing.Size(570, 172)
        Me.gcSetting.TabIndex = 1
        Me.gcSetting.Text = "Setting"
        '
        'chkVoid
        '
        Me.chkVoid.Location = New System.Drawing.Point(356, 90)
        Me.chkVoid.Name = "chkVoid"
        Me.chkVoid.Properties.Caption = "Void"
        Me.chkVoid.Size = New System.Drawing.Size(124, 19)
        Me.chkVoid.TabIndex = 14
        '
        'chkActive
        '
        Me.chkActive.Location = New System.Drawing.Point(356, 65)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Properties.Caption = "Normal"
        Me.chkActive.Size = New System.Drawing.Size(124, 19)
        Me.chkActive.TabIndex = 13
        '
        'chkHeader
        '
        Me.chkHeader.Location = New System.Drawing.Point(68, 65)
        Me.chkHeader.Name = "chkHeader"
        Me.chkHeader.Properties.Caption = "Include header"
        Me.chkHeader.Size = New System.Drawing.Size(124, 19)
        Me.chkHeader.TabIndex = 10
        '
        'lblDelimiter
        '
        Me.lblDelimiter.Location = New System.Drawing.Point(89, 92)
        Me.lblDelimiter.Name = "lblDelimiter"
        Me.lblDelimiter.Size = New System.Drawing.Size(65, 13)
        Me.lblDelimiter.TabIndex = 1
        Me.lblDelimiter.Text = "Delimiter type"
        '
        'cbxDelimiter
        '
        Me.cbxDelimiter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDelimiter.FormattingEnabled = True
        Me.cbxDelimiter.Location = New System.Drawing.Point(196, 87)
        Me.cbxDelimiter.Name = "cbxDelimiter"
        Me.cbxDelimiter.Size = New System.Drawing.Size(75, 21)
        Me.cbxDelimiter.TabIndex = 11
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(89, 117)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "String Quotes"
        Me.LabelControl1.Visible = False
        '
        'cbxString
        '
        Me.cbxString.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxString.FormattingEnabled = True
        Me.cbxString.Location = New System.Drawing.Point(196, 112)
        Me.cbxString.Name = "cbxString"
        Me.cbxString.Size = New System.Drawing.Size(75, 21)
        Me.cbxString.TabIndex = 12
        Me.cbxString.Visible = False
        '
        'txtExportPath
        '
        Me.txtExportPath.Location = New System.Drawing.Point(28, 286)
        Me.txtExportPath.Name = "txtExportPath"
        Me.txtExportPath.Size = New System.Drawing.Size(570, 20)
        Me.txtExportPath.TabIndex = 15
        '
        'lblExportPath
        '
        Me.lblExportPath.Location = New System.Drawing.Point(34, 269)
        Me.lblExportPath.Name = "lblExportPath"
        Me.lblExportPath.Size = New System.Drawing.Size(74, 13)
        Me.lblExportPath.TabIndex = 4
        Me.lblExportPath.Text = "Save in the file"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(609, 283)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowse.TabIndex = 16
        Me.cmdBrowse.Text = "Browse"
        '
        'pnlFileType
        '
        Me.pnlFileType.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnlFileType.Controls.Add(Me.LabelControl3)
        Me.pnlFileType.Controls.Add(Me.lstboxFileType)
        Me.pnlFileType.Location = New System.Drawing.Point(27, 108)
        Me.pnlFileType.Name = "pnlFileType"
        Me.pnlFileType.Size = New System.Drawing.Size(707, 343)
        Me.pnlFileType.TabIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(5, 15)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(101, 13)
        Me.LabelControl3.TabIndex = 1
        Me.LabelControl3.Text = "Please select a file"
        '
        'lstboxFileType
        '
        Me.lstboxFileType.Location = New System.Drawing.Point(0, 34)
        Me.lstboxFileType.Name = "lstboxFileType"
        Me.lstboxFileType.Size = New System.Drawing.Size(707, 309)
        Me.lstboxFileType.TabIndex = 0
        '
        'chkAll
        '
        Me.chkAll.Location = New System.Drawing.Point(30, 465)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Properties.Caption = "Select All"
        Me.chkAll.Size = New System.Drawing.Size(96, 19)
        Me.chkAll.TabIndex = 20
        Me.chkAll.Visible = False
        '
        'lblBanner
        '
        Me.lblBanner.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.lblBanner.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanner.Appearance.Image = CType(resources.GetObject("lblBanner.Appearance.Image"), System.Drawing.Image)
        Me.lblBanner.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBanner.Appearance.Options.UseBackColor = True
        Me.lblBanner.Appearance.Options.UseFont = True
        Me.lblBanner.Appearance.Options.UseImage = True
        Me.lblBanner.Appearance.Options.UseTextOptions = True
        Me.lblBanner.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblBanner.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblBanner.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.lblBanner.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lblBanner.LineVisible = True
        Me.lblBanner.Location = New System.Drawing.Point(-2, -2)
        Me.lblBanner.Name = "lblBanner"
        Me.lblBanner.Size = New System.Drawing.Size(754, 92)
        Me.lblBanner.TabIndex = 27
        Me.lblBanner.Text = "Please select either one of file types (Text, XML, Excel, eStockCard) as well as" & _
            " the database table to be exported."
        '
        'XtraFrmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 502)
        Me.Controls.Add(Me.pnlSetting)
        Me.Controls.Add(Me.pnlTable)
        Me.Controls.Add(Me.pnlColumn)
        Me.Controls.Add(Me.pnlFileType)
        Me.Controls.Add(Me.lblBanner)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.cmdFinish)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdNext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XtraFrmExport"
        Me.Text = "Export"
        CType(Me.lstboxTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTable.ResumeLayout(False)
        Me.pnlTable.PerformLayout()
        CType(Me.pnlColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlColumn.ResumeLayout(False)
        Me.pnlColumn.PerformLayout()
        CType(Me.chklstColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSetting.ResumeLayout(False)
        Me.pnlSetting.PerformLayout()
        CType(Me.gcSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSetting.ResumeLayout(False)
        Me.gcSetting.PerformLayout()
        CType(Me.chkVoid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkHeader.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtExportPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFileType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFileType.ResumeLayout(False)
        Me.pnlFileType.PerformLayout()
        CType(Me.lstboxFileType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBack As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lstboxTable As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents pnlTable As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlColumn As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chklstColumn As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents pnlSetting As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkHeader As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtExportPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblExportPath As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdBrowse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sfdExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cbxDelimiter As System.Windows.Forms.ComboBox
    Friend WithEvents cbxString As System.Windows.Forms.ComboBox
    Friend WithEvents lblDelimiter As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlFileType As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lstboxFileType As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents chkAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents gcSetting As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBanner As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkVoid As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdFinish As DevExpress.XtraEditors.SimpleButton
End Class
