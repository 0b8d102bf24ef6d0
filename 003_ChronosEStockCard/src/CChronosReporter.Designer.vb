<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CChronosReporter
    Inherits DevExpress.XtraEditors.XtraForm

    'Form1 overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CChronosReporter))
        Me.cmdDontSend = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSendNow = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSendByEmail = New DevExpress.XtraEditors.SimpleButton()
        Me.lblGenInfo = New DevExpress.XtraEditors.LabelControl()
        Me.HyperLinkEditChronos = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.MemoExceptionText = New DevExpress.XtraEditors.MemoEdit()
        Me.MemoType = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.HyperLinkEditChronos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoExceptionText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdDontSend
        '
        Me.cmdDontSend.Location = New System.Drawing.Point(459, 354)
        Me.cmdDontSend.Name = "cmdDontSend"
        Me.cmdDontSend.Size = New System.Drawing.Size(75, 23)
        Me.cmdDontSend.TabIndex = 0
        Me.cmdDontSend.Text = "Don't Send"
        '
        'cmdSendNow
        '
        Me.cmdSendNow.Location = New System.Drawing.Point(378, 354)
        Me.cmdSendNow.Name = "cmdSendNow"
        Me.cmdSendNow.Size = New System.Drawing.Size(75, 23)
        Me.cmdSendNow.TabIndex = 1
        Me.cmdSendNow.Text = "Send"
        '
        'cmdSendByEmail
        '
        Me.cmdSendByEmail.Location = New System.Drawing.Point(297, 354)
        Me.cmdSendByEmail.Name = "cmdSendByEmail"
        Me.cmdSendByEmail.Size = New System.Drawing.Size(75, 23)
        Me.cmdSendByEmail.TabIndex = 2
        Me.cmdSendByEmail.Text = "Send Via email"
        '
        'lblGenInfo
        '
        Me.lblGenInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblGenInfo.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lblGenInfo.LineVisible = True
        Me.lblGenInfo.Location = New System.Drawing.Point(12, 34)
        Me.lblGenInfo.Name = "lblGenInfo"
        Me.lblGenInfo.Size = New System.Drawing.Size(500, 25)
        Me.lblGenInfo.TabIndex = 3
        Me.lblGenInfo.Text = "resourceMan.GetString(getPersonalInformation)"
        '
        'HyperLinkEditChronos
        '
        Me.HyperLinkEditChronos.EditValue = "http://www.vendor.example/terms_privacy.php?pn=1"
        Me.HyperLinkEditChronos.Location = New System.Drawing.Point(12, 357)
        Me.HyperLinkEditChronos.Name = "HyperLinkEditChronos"
        Me.HyperLinkEditChronos.Size = New System.Drawing.Size(191, 20)
        Me.HyperLinkEditChronos.TabIndex = 4
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 338)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(236, 13)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "For more information about the data we collect:"
        '
        'MemoExceptionText
        '
        Me.MemoExceptionText.Location = New System.Drawing.Point(12, 65)
        Me.MemoExceptionText.Name = "MemoExceptionText"
        Me.MemoExceptionText.Size = New System.Drawing.Size(522, 96)
        Me.MemoExceptionText.TabIndex = 6
        '
        'MemoType
        '
        Me.MemoType.Location = New System.Drawing.Point(12, 221)
        Me.MemoType.Name = "MemoType"
        Me.MemoType.Size = New System.Drawing.Size(522, 111)
        Me.MemoType.TabIndex = 8
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(12, 167)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(500, 48)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = resources.GetString("LabelControl2.Text")
        '
        'LabelControl3
        '
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl3.LineColor = System.Drawing.Color.White
        Me.LabelControl3.LineLocation = DevExpress.XtraEditors.LineLocation.Right
        Me.LabelControl3.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(279, 25)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "If you would be so kind, Chronos would like the following information."
        '
        'CChronosReporter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 387)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.MemoType)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.MemoExceptionText)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.HyperLinkEditChronos)
        Me.Controls.Add(Me.lblGenInfo)
        Me.Controls.Add(Me.cmdSendByEmail)
        Me.Controls.Add(Me.cmdSendNow)
        Me.Controls.Add(Me.cmdDontSend)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "CChronosReporter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Chronos Exception."
        CType(Me.HyperLinkEditChronos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoExceptionText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdDontSend As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSendNow As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSendByEmail As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblGenInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HyperLinkEditChronos As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MemoExceptionText As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents MemoType As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class
