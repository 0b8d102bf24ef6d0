' Shows the evaluation status from Common.Parameter.objRegistry and lets the user continue the
' trial, activate or cancel. Load fills the labels and disables Try once the evaluation period has
' expired. Each choice button sets bOK and a code in g_EnableTryIndicator before closing, so the
' caller reads that field after the form closes: 1 for Try, 0 for Activate, -1 for Cancel. A close
' not started by one of these buttons is caught in FormClosing and also yields -1.
Partial Public Class XtraFrmTryRemaining
    ''' <summary>
    ''' Starts at 0, the same value Activate sets, so it only has meaning after the form has closed.
    ''' </summary>
    Public g_EnableTryIndicator As Integer = 0
    ''' <summary>
    ''' Set by the choice buttons so FormClosing can tell their close apart from any other close.
    ''' </summary>
    Private bOK As Boolean = False

    Private Sub XtraFrmTryRemaining_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Without this guard, closing from the title bar would leave the initial 0 and read as
        ' Activate.
        If Not bOK Then
            Me.g_EnableTryIndicator = -1
        End If
    End Sub

    Private Sub XtraFrmTryRemaining_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        Dim objLocal As New clsChronosLocalization(Me, False)
        objLocal.Localize()

        If Common.Parameter.objRegistry.IsEvalutionPeriodExpired = True Then
            lblExpired.Text = My.Resources.String_FrmTryRemaining_lblExpired_purchase_Text
            lblDay.Text = Common.Parameter.objRegistry.EvalutionPeriod & My.Resources.String_FrmTryRemaining_lblDay_Expired_Text
            lblDay.ForeColor = Color.Red
            cmdTry.Enabled = False

            cmdActivate.Text = My.Resources.String_FrmTryRemaining_cmdActivate_Purchase_and_Activate_Text

        Else
            cmdActivate.Text = My.Resources.String_FrmTryRemaining_cmdActivate_Register_and_Activate_Text
            ' The subtraction runs before the & joins, so 5 reminders with 2 used shows 3 between
            ' the resource texts.
            lblExpired.Text = My.Resources.String_FrmTryRemaining_balance_Text & Common.Parameter.objRegistry.ActivateReminderCount - Common.Parameter.objRegistry.ActivateReminderCurrentCount & My.Resources.String_FrmTryRemaining_lblExpired_register_Text
            ' The + 1 counts the current day: a 30-day period with EvalutionCurrentCount 1 shows
            ' 30 of 30.
            lblDay.Text = Common.Parameter.objRegistry.EvalutionPeriod - Common.Parameter.objRegistry.EvalutionCurrentCount + 1 & My.Resources.String_FrmTryRemaining_lblDay_of_Text & Common.Parameter.objRegistry.EvalutionPeriod & My.Resources.String_FrmTryRemaining_lblDay_remaining_day_Text

            lblDay.ForeColor = Color.White
            cmdTry.Enabled = True
        End If
    End Sub

    Private Sub XtraFrmTryRemaining_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Once the period has expired, Try is disabled and cannot take focus.
        cmdTry.Focus()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        bOK = True
        Me.g_EnableTryIndicator = -1
        Me.Close()
    End Sub

    Private Sub cmdTry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTry.Click
        bOK = True
        Me.g_EnableTryIndicator = 1
        Me.Close()
    End Sub

    Private Sub cmdBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuy.Click
        ' Starts the program named by the resource string and passes the home page address as its
        ' argument.
        Process.Start(My.Resources.String_FrmTryRemaining_workaddress_Text, Common.Parameter.HomePageAddress)
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Help.ShowHelp(Me, My.Resources.String_FrmTryRemaining_ChronosHelpFile_chm)
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        bOK = True
        Me.g_EnableTryIndicator = 0
        Me.Close()
    End Sub
End Class
