<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmSetupWhenNewInstallation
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
    Me.components = New System.ComponentModel.Container
    Me.WizardSetup = New DevExpress.XtraWizard.WizardControl
    Me.WizardPage1 = New DevExpress.XtraWizard.WizardPage
    Me.lblExplanation = New DevExpress.XtraEditors.LabelControl
    Me.lbldesc = New DevExpress.XtraEditors.LabelControl
    Me.lblChoose = New DevExpress.XtraEditors.LabelControl
    Me.rdChooseOption = New DevExpress.XtraEditors.RadioGroup
    Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage
    Me.WizardPage2 = New DevExpress.XtraWizard.WizardPage
    Me.ctrlProductEdition = New XtraUserCtrlProductEdition
    Me.WizardPage3 = New DevExpress.XtraWizard.WizardPage
    Me.GroupBox12 = New System.Windows.Forms.GroupBox
    Me.cmbCurrDecimal = New System.Windows.Forms.ComboBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.GroupBox8 = New System.Windows.Forms.GroupBox
    Me.cmbNumDecimal = New System.Windows.Forms.ComboBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.GroupBox6 = New System.Windows.Forms.GroupBox
    Me.chkCurrSymbol = New System.Windows.Forms.CheckBox
    Me.txtCurrSymbol = New DevExpress.XtraEditors.TextEdit
    Me.LabelControl51 = New DevExpress.XtraEditors.LabelControl
    Me.LabelControl50 = New DevExpress.XtraEditors.LabelControl
    Me.CurrencyLookupEdit = New DevExpress.XtraEditors.LookUpEdit
    Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
    CType(Me.WizardSetup, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.WizardSetup.SuspendLayout()
    Me.WizardPage1.SuspendLayout()
    CType(Me.rdChooseOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.WizardPage2.SuspendLayout()
    Me.WizardPage3.SuspendLayout()
    Me.GroupBox12.SuspendLayout()
    Me.GroupBox8.SuspendLayout()
    Me.GroupBox6.SuspendLayout()
    CType(Me.txtCurrSymbol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CurrencyLookupEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'WizardSetup
    '
    Me.WizardSetup.Controls.Add(Me.WizardPage1)
    Me.WizardSetup.Controls.Add(Me.CompletionWizardPage1)
    Me.WizardSetup.Controls.Add(Me.WizardPage2)
    Me.WizardSetup.Controls.Add(Me.WizardPage3)
    Me.WizardSetup.ImageWidth = 1
    Me.WizardSetup.Name = "WizardSetup"
    Me.WizardSetup.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WizardPage1, Me.WizardPage2, Me.WizardPage3, Me.CompletionWizardPage1})
    '
    'WizardPage1
    '
    Me.WizardPage1.Controls.Add(Me.lblExplanation)
    Me.WizardPage1.Controls.Add(Me.lbldesc)
    Me.WizardPage1.Controls.Add(Me.lblChoose)
    Me.WizardPage1.Controls.Add(Me.rdChooseOption)
    Me.WizardPage1.DescriptionText = ""
    Me.WizardPage1.Name = "WizardPage1"
    Me.WizardPage1.Size = New System.Drawing.Size(535, 245)
    Me.WizardPage1.Text = "System Setting"
    '
    'lblExplanation
    '
    Me.lblExplanation.Location = New System.Drawing.Point(126, 173)
    Me.lblExplanation.Name = "lblExplanation"
    Me.lblExplanation.Size = New System.Drawing.Size(0, 13)
    Me.lblExplanation.TabIndex = 3
    '
    'lbldesc
    '
    Me.lbldesc.Location = New System.Drawing.Point(82, 154)
    Me.lbldesc.Name = "lbldesc"
    Me.lbldesc.Size = New System.Drawing.Size(53, 13)
    Me.lbldesc.TabIndex = 2
    Me.lbldesc.Text = "Description"
    '
    'lblChoose
    '
    Me.lblChoose.Location = New System.Drawing.Point(15, 20)
    Me.lblChoose.Name = "lblChoose"
    Me.lblChoose.Size = New System.Drawing.Size(128, 13)
    Me.lblChoose.TabIndex = 1
    Me.lblChoose.Text = "Choose one of the option:"
    '
    'rdChooseOption
    '
    Me.rdChooseOption.EditValue = "E"
    Me.rdChooseOption.Location = New System.Drawing.Point(82, 39)
    Me.rdChooseOption.Name = "rdChooseOption"
    Me.rdChooseOption.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("E", "Basic System Setup and go to Main Page"), New DevExpress.XtraEditors.Controls.RadioGroupItem("B", "Basic System Setup and go to Product Edition Page")})
    Me.rdChooseOption.Size = New System.Drawing.Size(435, 99)
    Me.rdChooseOption.TabIndex = 0
    '
    'CompletionWizardPage1
    '
    Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
    Me.CompletionWizardPage1.Size = New System.Drawing.Size(534, 257)
    '
    'WizardPage2
    '
    Me.WizardPage2.Controls.Add(Me.ctrlProductEdition)
    Me.WizardPage2.DescriptionText = ""
    Me.WizardPage2.Name = "WizardPage2"
    Me.WizardPage2.Size = New System.Drawing.Size(535, 245)
    Me.WizardPage2.Text = "Product Edition"
    '
    'ctrlProductEdition
    '
    Me.ctrlProductEdition.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ctrlProductEdition.Location = New System.Drawing.Point(0, 0)
    Me.ctrlProductEdition.Name = "ctrlProductEdition"
    Me.ctrlProductEdition.Size = New System.Drawing.Size(535, 245)
    Me.ctrlProductEdition.TabIndex = 0
    '
    'WizardPage3
    '
    Me.WizardPage3.Controls.Add(Me.GroupBox12)
    Me.WizardPage3.Controls.Add(Me.GroupBox8)
    Me.WizardPage3.Controls.Add(Me.GroupBox6)
    Me.WizardPage3.DescriptionText = ""
    Me.WizardPage3.Name = "WizardPage3"
    Me.WizardPage3.Size = New System.Drawing.Size(535, 245)
    Me.WizardPage3.Text = "Basic System Configuration"
    '
    'GroupBox12
    '
    Me.GroupBox12.Controls.Add(Me.cmbCurrDecimal)
    Me.GroupBox12.Controls.Add(Me.Label6)
    Me.GroupBox12.Location = New System.Drawing.Point(14, 161)
    Me.GroupBox12.Name = "GroupBox12"
    Me.GroupBox12.Size = New System.Drawing.Size(270, 75)
    Me.GroupBox12.TabIndex = 9
    Me.GroupBox12.TabStop = False
    Me.GroupBox12.Text = "Currency decimal places"
    '
    'cmbCurrDecimal
    '
    Me.cmbCurrDecimal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmbCurrDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbCurrDecimal.FormattingEnabled = True
    Me.cmbCurrDecimal.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
    Me.cmbCurrDecimal.Location = New System.Drawing.Point(147, 16)
    Me.cmbCurrDecimal.Name = "cmbCurrDecimal"
    Me.cmbCurrDecimal.Size = New System.Drawing.Size(117, 21)
    Me.cmbCurrDecimal.TabIndex = 1
    '
    'Label6
    '
    Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(7, 19)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(134, 13)
    Me.Label6.TabIndex = 0
    Me.Label6.Text = "Currency decimal places"
    '
    'GroupBox8
    '
    Me.GroupBox8.Controls.Add(Me.cmbNumDecimal)
    Me.GroupBox8.Controls.Add(Me.Label4)
    Me.GroupBox8.Location = New System.Drawing.Point(14, 80)
    Me.GroupBox8.Name = "GroupBox8"
    Me.GroupBox8.Size = New System.Drawing.Size(270, 75)
    Me.GroupBox8.TabIndex = 8
    Me.GroupBox8.TabStop = False
    Me.GroupBox8.Text = "Numeric Quantity places"
    '
    'cmbNumDecimal
    '
    Me.cmbNumDecimal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmbNumDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbNumDecimal.FormattingEnabled = True
    Me.cmbNumDecimal.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
    Me.cmbNumDecimal.Location = New System.Drawing.Point(147, 17)
    Me.cmbNumDecimal.Name = "cmbNumDecimal"
    Me.cmbNumDecimal.Size = New System.Drawing.Size(117, 21)
    Me.cmbNumDecimal.TabIndex = 1
    '
    'Label4
    '
    Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(7, 20)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(134, 13)
    Me.Label4.TabIndex = 0
    Me.Label4.Text = "Numeric Quantity places"
    '
    'GroupBox6
    '
    Me.GroupBox6.Controls.Add(Me.chkCurrSymbol)
    Me.GroupBox6.Controls.Add(Me.txtCurrSymbol)
    Me.GroupBox6.Controls.Add(Me.LabelControl51)
    Me.GroupBox6.Controls.Add(Me.LabelControl50)
    Me.GroupBox6.Controls.Add(Me.CurrencyLookupEdit)
    Me.GroupBox6.Location = New System.Drawing.Point(14, 12)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(518, 52)
    Me.GroupBox6.TabIndex = 4
    Me.GroupBox6.TabStop = False
    Me.GroupBox6.Text = "Base Currency"
    '
    'chkCurrSymbol
    '
    Me.chkCurrSymbol.AutoSize = True
    Me.chkCurrSymbol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.chkCurrSymbol.Location = New System.Drawing.Point(18, 21)
    Me.chkCurrSymbol.Name = "chkCurrSymbol"
    Me.chkCurrSymbol.Size = New System.Drawing.Size(218, 17)
    Me.chkCurrSymbol.TabIndex = 4
    Me.chkCurrSymbol.Text = "Use same currency symbol from language"
    Me.chkCurrSymbol.UseVisualStyleBackColor = True
    '
    'txtCurrSymbol
    '
    Me.txtCurrSymbol.Location = New System.Drawing.Point(423, 20)
    Me.txtCurrSymbol.Name = "txtCurrSymbol"
    Me.txtCurrSymbol.Size = New System.Drawing.Size(41, 20)
    Me.txtCurrSymbol.TabIndex = 3
    '
    'LabelControl51
    '
    Me.LabelControl51.Location = New System.Drawing.Point(423, 7)
    Me.LabelControl51.Name = "LabelControl51"
    Me.LabelControl51.Size = New System.Drawing.Size(34, 13)
    Me.LabelControl51.TabIndex = 2
    Me.LabelControl51.Text = "Symbol"
    '
    'LabelControl50
    '
    Me.LabelControl50.Location = New System.Drawing.Point(260, 7)
    Me.LabelControl50.Name = "LabelControl50"
    Me.LabelControl50.Size = New System.Drawing.Size(44, 13)
    Me.LabelControl50.TabIndex = 1
    Me.LabelControl50.Text = "Currency"
    '
    'CurrencyLookupEdit
    '
    Me.CurrencyLookupEdit.EditValue = ""
    Me.CurrencyLookupEdit.Location = New System.Drawing.Point(259, 21)
    Me.CurrencyLookupEdit.Name = "CurrencyLookupEdit"
    Me.CurrencyLookupEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.CurrencyLookupEdit.Properties.NullText = ""
    Me.CurrencyLookupEdit.Size = New System.Drawing.Size(158, 20)
    Me.CurrencyLookupEdit.TabIndex = 0
    '
    'DefaultLookAndFeel1
    '
    Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Money Twins"
    '
    'XtraFrmSetupWhenNewInstallation
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(567, 390)
    Me.Controls.Add(Me.WizardSetup)
    Me.Name = "XtraFrmSetupWhenNewInstallation"
    Me.Text = "Setup Wizard"
    CType(Me.WizardSetup, System.ComponentModel.ISupportInitialize).EndInit()
    Me.WizardSetup.ResumeLayout(False)
    Me.WizardPage1.ResumeLayout(False)
    Me.WizardPage1.PerformLayout()
    CType(Me.rdChooseOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.WizardPage2.ResumeLayout(False)
    Me.WizardPage3.ResumeLayout(False)
    Me.GroupBox12.ResumeLayout(False)
    Me.GroupBox12.PerformLayout()
    Me.GroupBox8.ResumeLayout(False)
    Me.GroupBox8.PerformLayout()
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox6.PerformLayout()
    CType(Me.txtCurrSymbol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CurrencyLookupEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents WizardSetup As DevExpress.XtraWizard.WizardControl
  Friend WithEvents WizardPage1 As DevExpress.XtraWizard.WizardPage
  Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
  Friend WithEvents rdChooseOption As DevExpress.XtraEditors.RadioGroup
  Friend WithEvents lblExplanation As DevExpress.XtraEditors.LabelControl
  Friend WithEvents lbldesc As DevExpress.XtraEditors.LabelControl
  Friend WithEvents lblChoose As DevExpress.XtraEditors.LabelControl
  Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
  Friend WithEvents WizardPage2 As DevExpress.XtraWizard.WizardPage
  Friend WithEvents ctrlProductEdition As XtraUserCtrlProductEdition
  Friend WithEvents WizardPage3 As DevExpress.XtraWizard.WizardPage
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents chkCurrSymbol As System.Windows.Forms.CheckBox
  Friend WithEvents txtCurrSymbol As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl51 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl50 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents CurrencyLookupEdit As DevExpress.XtraEditors.LookUpEdit
  Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
  Friend WithEvents cmbCurrDecimal As System.Windows.Forms.ComboBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
  Friend WithEvents cmbNumDecimal As System.Windows.Forms.ComboBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
