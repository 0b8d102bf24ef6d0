<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CBrowseForSQLServer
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
        Me.XtraTabControlBrowseServer = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPageLocalServer = New DevExpress.XtraTab.XtraTabPage()
        Me.lsLocalServer = New System.Windows.Forms.ListBox()
        Me.XtraTabPageNetworkServer = New DevExpress.XtraTab.XtraTabPage()
        Me.lsNetworkServer = New System.Windows.Forms.ListBox()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.OpenWkstnFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnSQLServerName = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.XtraTabControlBrowseServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControlBrowseServer.SuspendLayout()
        Me.XtraTabPageLocalServer.SuspendLayout()
        Me.XtraTabPageNetworkServer.SuspendLayout()
        CType(Me.btnSQLServerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControlBrowseServer
        '
        Me.XtraTabControlBrowseServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.XtraTabControlBrowseServer.Location = New System.Drawing.Point(12, 12)
        Me.XtraTabControlBrowseServer.Name = "XtraTabControlBrowseServer"
        Me.XtraTabControlBrowseServer.SelectedTabPage = Me.XtraTabPageLocalServer
        Me.XtraTabControlBrowseServer.Size = New System.Drawing.Size(401, 193)
        Me.XtraTabControlBrowseServer.TabIndex = 0
        Me.XtraTabControlBrowseServer.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageLocalServer, Me.XtraTabPageNetworkServer})
        Me.XtraTabControlBrowseServer.Text = "XtraTabControl1"
        '
        'XtraTabPageLocalServer
        '
        Me.XtraTabPageLocalServer.Controls.Add(Me.lsLocalServer)
        Me.XtraTabPageLocalServer.Name = "XtraTabPageLocalServer"
        Me.XtraTabPageLocalServer.Size = New System.Drawing.Size(392, 163)
        Me.XtraTabPageLocalServer.Text = "Local Server"
        '
        'lsLocalServer
        '
        Me.lsLocalServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsLocalServer.FormattingEnabled = True
        Me.lsLocalServer.Location = New System.Drawing.Point(0, 0)
        Me.lsLocalServer.Name = "lsLocalServer"
        Me.lsLocalServer.Size = New System.Drawing.Size(392, 160)
        Me.lsLocalServer.TabIndex = 0
        '
        'XtraTabPageNetworkServer
        '
        Me.XtraTabPageNetworkServer.Controls.Add(Me.lsNetworkServer)
        Me.XtraTabPageNetworkServer.Name = "XtraTabPageNetworkServer"
        Me.XtraTabPageNetworkServer.Size = New System.Drawing.Size(392, 160)
        Me.XtraTabPageNetworkServer.Text = "Network Server"
        '
        'lsNetworkServer
        '
        Me.lsNetworkServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsNetworkServer.FormattingEnabled = True
        Me.lsNetworkServer.Location = New System.Drawing.Point(0, 0)
        Me.lsNetworkServer.Name = "lsNetworkServer"
        Me.lsNetworkServer.Size = New System.Drawing.Size(392, 160)
        Me.lsNetworkServer.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(335, 241)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(254, 241)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        '
        'OpenWkstnFolder
        '
        Me.OpenWkstnFolder.Description = "Choose which PC Install with ESTOCKCARD"
        Me.OpenWkstnFolder.ShowNewFolderButton = False
        '
        'btnSQLServerName
        '
        Me.btnSQLServerName.Location = New System.Drawing.Point(15, 238)
        Me.btnSQLServerName.Name = "btnSQLServerName"
        Me.btnSQLServerName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnSQLServerName.Properties.ReadOnly = True
        Me.btnSQLServerName.Size = New System.Drawing.Size(232, 20)
        Me.btnSQLServerName.TabIndex = 3
        '
        'LabelControl1
        '
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.LineLocation = DevExpress.XtraEditors.LineLocation.Top
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(15, 208)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(395, 26)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Manually Browse If Local / Network Server Not Work"
        '
        'CBrowseForSQLServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 276)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnSQLServerName)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.XtraTabControlBrowseServer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CBrowseForSQLServer"
        Me.Text = "Browse for Servers"
        CType(Me.XtraTabControlBrowseServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControlBrowseServer.ResumeLayout(False)
        Me.XtraTabPageLocalServer.ResumeLayout(False)
        Me.XtraTabPageNetworkServer.ResumeLayout(False)
        CType(Me.btnSQLServerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraTabControlBrowseServer As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageLocalServer As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageNetworkServer As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lsLocalServer As System.Windows.Forms.ListBox
    Friend WithEvents lsNetworkServer As System.Windows.Forms.ListBox
    Friend WithEvents OpenWkstnFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnSQLServerName As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
End Class
