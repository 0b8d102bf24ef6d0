<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecondLife
    Inherits System.Windows.Forms.Form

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
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtUninstallCode = New System.Windows.Forms.TextBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnMail = New System.Windows.Forms.Button()
        Me.lblImportantNotes = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblMsg.Location = New System.Drawing.Point(176, 9)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(255, 13)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.Text = "All-in-1 Code for Second Life Activation"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(597, 388)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'txtUninstallCode
        '
        Me.txtUninstallCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUninstallCode.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUninstallCode.ForeColor = System.Drawing.Color.Red
        Me.txtUninstallCode.Location = New System.Drawing.Point(2, 33)
        Me.txtUninstallCode.Multiline = True
        Me.txtUninstallCode.Name = "txtUninstallCode"
        Me.txtUninstallCode.ReadOnly = True
        Me.txtUninstallCode.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtUninstallCode.Size = New System.Drawing.Size(677, 247)
        Me.txtUninstallCode.TabIndex = 2
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCopy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.Location = New System.Drawing.Point(469, 388)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(122, 23)
        Me.btnCopy.TabIndex = 3
        Me.btnCopy.Text = "Copy All-in-1 Code"
        Me.btnCopy.UseVisualStyleBackColor = False
        '
        'btnMail
        '
        Me.btnMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMail.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMail.Location = New System.Drawing.Point(388, 388)
        Me.btnMail.Name = "btnMail"
        Me.btnMail.Size = New System.Drawing.Size(75, 23)
        Me.btnMail.TabIndex = 4
        Me.btnMail.Text = "E-mail it!"
        Me.btnMail.UseVisualStyleBackColor = False
        Me.btnMail.Visible = False
        '
        'lblImportantNotes
        '
        Me.lblImportantNotes.AutoSize = True
        Me.lblImportantNotes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImportantNotes.ForeColor = System.Drawing.Color.Blue
        Me.lblImportantNotes.Location = New System.Drawing.Point(12, 295)
        Me.lblImportantNotes.Name = "lblImportantNotes"
        Me.lblImportantNotes.Size = New System.Drawing.Size(456, 78)
        Me.lblImportantNotes.TabIndex = 5
        Me.lblImportantNotes.Text = "Важно:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1) Ако се инсталира БАЗОТО. т.е. дастрибуцията от 0. следва да се о" & _
            "пресни ЗАДЪЛЖИТЕЛНО ЛИЦЕНЗНИЯ КЛЮЧ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2) В случай че се инсталира нова бази да се ПРОВЕРИ в System->" & _
            "Settings за да се уверим че за Second Life е избрано Second Life!"
        '
        'frmSecondLife
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 423)
        Me.Controls.Add(Me.lblImportantNotes)
        Me.Controls.Add(Me.btnMail)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.txtUninstallCode)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblMsg)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSecondLife"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ЦСВ Код"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtUninstallCode As System.Windows.Forms.TextBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnMail As System.Windows.Forms.Button
    Friend WithEvents lblImportantNotes As System.Windows.Forms.Label
End Class
