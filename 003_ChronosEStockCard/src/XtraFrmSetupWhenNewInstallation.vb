' Runs a first-installation wizard that either applies an express default (edition "E") and
' closes, or walks the user through the product edition and basic system pages. Page-change events
' drive the flow: entering WizardPage1 initialises the edition control, entering WizardPage2 loads
' the currency and decimal defaults, Next on WizardPage3 saves them, and reaching the completion
' page clears FirstClientSetup. The flag fIsFromWizardSetup is shared by these handlers and keeps
' the user from closing the form until express setup or completion clears it.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmSetupWhenNewInstallation
  ''' <summary>
  ''' Starts True so that a user close is cancelled; only ExpressSetting and the completion-page
  ''' handlers set it False.
  ''' </summary>
  Private fIsFromWizardSetup As Boolean = True

#Region " Hard coded setting for express installation"
  Private Sub rdChooseOption_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdChooseOption.EditValueChanged
    ' Only "E" and "B" change the label; any other value leaves the previous text.
    If (rdChooseOption.EditValue.ToString = "E") Then
      lblExplanation.Text = "Basic System Setup and go to Main Page"

    ElseIf (rdChooseOption.EditValue.ToString = "B") Then
      lblExplanation.Text = "Basic System Setup and go to Product Edition Page"
    End If
  End Sub

  Private Sub WizardSetup_NextClick(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles WizardSetup.NextClick
    ' Settings are written only when Next is pressed on WizardPage3, so going back or closing
    ' earlier does not save edits.
    If e.Page Is WizardPage3 Then
      'save settings page 3
      SaveBasicSystem()
    ElseIf e.Page Is CompletionWizardPage1 Then
      'complete wizard GBFMS
      My.Settings.FirstClientSetup = False
      My.Settings.Save()

      ' Finish need not raise NextClick; the flag is also cleared when the completion page is
      ' shown, so FormClosing does not block the close.
      fIsFromWizardSetup = False
    End If
  End Sub


  Private Sub WizardSetup_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageChangedEventArgs) Handles WizardSetup.SelectedPageChanged
    If e.Page Is CompletionWizardPage1 Then
      'complete wizard GBFMS
      My.Settings.FirstClientSetup = False
      My.Settings.Save()
      fIsFromWizardSetup = False

    ElseIf e.Page Is WizardPage1 Then
      ctrlProductEdition.InitScreen()

    ElseIf e.Page Is WizardPage2 Then
      InitPageSystemSetting()

    End If
  End Sub

  Private Sub XtraFrmSetupWhenNewInstallation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Only user-initiated closes are checked; the message just informs, and e.Cancel keeps the
    ' form open.
    If (e.CloseReason = CloseReason.UserClosing) AndAlso (fIsFromWizardSetup) Then
      Dim ResultMessage As DialogResult = _
                          XtraMessageBox.Show(Me.LookAndFeel, "Dear Client," & vbCrLf & _
                          "The setup wizard is not completed. " & vbCrLf & _
                          "the default Chronos setting is being used for your software.", _
                          My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
      e.Cancel = True
    End If
  End Sub

  Private Sub XtraFrmSetupWhenNewInstallation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    DefaultLookAndFeel1.LookAndFeel.SkinName = g_strSkinName
    DefaultLookAndFeel1.LookAndFeel.UseDefaultLookAndFeel = False
  End Sub

  Public Sub ExpressSetting()

    My.Settings.package_module = "E"
    My.Settings.FirstClientSetup = False
    My.Settings.Save()

    fIsFromWizardSetup = False
  End Sub

  Public Sub SaveBasicSystem()
    My.Settings.package_module = ctrlProductEdition.lkProductEdition.EditValue.ToString
    ' The combos hold strings such as "2", set by InitPageSystemSetting, and these are converted
    ' to integers here.
    My.Settings.decimalallowed = Common.GetInteger(cmbNumDecimal.SelectedItem)
    My.Settings.CurrencyPlaces = Common.GetInteger(cmbCurrDecimal.SelectedItem)

    g_pclBasic.Currency = Convert.ToString(CurrencyLookupEdit.EditValue)

    g_pclBasic.CurrencySymbol = txtCurrSymbol.Text.Trim
  End Sub

#End Region

#Region "Setup from wizard"
  Private Sub WizardSetup_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageChangingEventArgs) Handles WizardSetup.SelectedPageChanging
    ' Choosing express intercepts the move from page 1 to page 2, so the system pages are never
    ' shown.
    If (e.PrevPage Is WizardPage1 And e.Page Is WizardPage2) AndAlso (rdChooseOption.EditValue.ToString.Trim = "E") Then
      ' ExpressSetting must run before Close. A Close from code still reports UserClosing, so
      ' FormClosing allows it only because the flag is now cleared.
      ExpressSetting()
      Me.Close()
    End If
  End Sub

#End Region

#Region " Wizard Setup Basic - set default "
  Public Sub InitPageSystemSetting()
    ResourceCommon.PopulateCurrencyLookup(g_pclBasic.BasicSetting, CurrencyLookupEdit)

    ' A blank stored currency leaves whatever the lookup holds after being populated.
    If (g_pclBasic.Currency.Trim <> String.Empty) Then
      CurrencyLookupEdit.EditValue = g_pclBasic.Currency
    End If

    ' A stored symbol leaves the box unchecked and editable. An empty one falls back to the
    ' culture's symbol, for example "$" under en-US, and checks the box, which fires
    ' chkCurrSymbol_CheckedChanged.
    If (g_pclBasic.CurrencySymbol.Trim <> String.Empty) Then
      txtCurrSymbol.Text = g_pclBasic.CurrencySymbol
      chkCurrSymbol.Checked = False
    Else
      txtCurrSymbol.Text = Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol
      chkCurrSymbol.Checked = True
    End If

    cmbNumDecimal.SelectedItem = g_pclBasic.DecPlaces.ToString

    cmbCurrDecimal.SelectedItem = g_pclBasic.AmtDecPlaces.ToString

  End Sub

  Private Sub chkCurrSymbol_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCurrSymbol.CheckedChanged
    ' When checked, the currency lookup becomes read-only and the symbol is fixed to the current
    ' culture's. When unchecked, both become editable and the lookup is repopulated.
    If (chkCurrSymbol.Checked = True) Then
      Me.CurrencyLookupEdit.Properties.ReadOnly = True
      Me.txtCurrSymbol.Enabled = False
      Me.txtCurrSymbol.Text = Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol
    Else
      Me.CurrencyLookupEdit.Properties.ReadOnly = False
      Me.CurrencyLookupEdit.Enabled = True
      Me.txtCurrSymbol.Enabled = True
      ResourceCommon.PopulateCurrencyLookup(g_pclBasic.BasicSetting, CurrencyLookupEdit)
    End If

  End Sub
#End Region

End Class
