' Shows a reconnect dialog that keeps checking V4SecureCoreManager.Connected until a connection is
' found. On load the form skins and localizes itself, turns the timer off and starts bgReconnect.
' The worker reports 0 after each failed check and 100 once connected. ProgressChanged runs on the
' UI thread, where it turns those reports into ConnectionLost and, on success, closes the form
' with _Canceled set False. TimerReconnect_Tick does the same check synchronously whenever the
' timer runs. Callers read Canceled after the form closes; it stays True unless a success path or
' btnRetry_Click ran.
Imports DevExpress.XtraEditors
Imports Chronos.V4SecureCore

Partial Public Class XtraFrmReconnect

    Private Sub cmdEndApplication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEndApplication.Click
        ' End stops the process at once, so the form never hands a Canceled value back to its
        ' caller.
        If EndApplication() Then
            End
        End If
    End Sub

    Private Sub btnRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closing with _Canceled False reports the same result as a successful reconnect.
        _Canceled = False
        Me.Close()
    End Sub

    Private Sub XtraFrmReconnect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                             Handles MyBase.FormClosing

    End Sub

    Private Sub XtraFrmReconnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkinOnControl(Me)
        Common.ApplyDefaultSkinForEachControl(Me)
        ' With the timer off, only the background worker polls the connection.
        TimerReconnect.Enabled = False
        bgReconnect.RunWorkerAsync()

        Dim localizationManager As New clsChronosLocalization(Me, False)
        localizationManager.Localize()
    End Sub

    Private Sub TimerReconnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerReconnect.Tick
        ' A fresh manager is built on each tick, so each check reads Connected anew.
        Dim chronosSystem As New V4SecureCore.V4SecureCoreManager

        If chronosSystem.Connected Then
            chronosSystem = Nothing
            ConnectionLost = False

            ' Stop Reconnect Timer
            TimerReconnect.Enabled = False

            _Canceled = False
            Me.Close()
        Else
            chronosSystem = Nothing
            ConnectionLost = True
        End If
    End Sub

    Public Property Canceled() As Boolean
        Get
            Return _Canceled
        End Get
        Set(ByVal value As Boolean)
            _Canceled = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to True; the timer path, btnRetry_Click and the worker's 100 report set it False.
    ''' </summary>
    Private _Canceled As Boolean = True

    ''' <summary>True while the last check found the database server unreachable.</summary>
    Private ConnectionLost As Boolean

    ''' <summary>
    ''' This backgroundworker is responsible to run reconnection in background
    ''' </summary>
    Private Sub bgReconnect_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgReconnect.DoWork
        Dim chronosSystem As V4SecureCore.V4SecureCoreManager
        ' Step 0 keeps index at 0, so the loop repeats until Exit For; with the 500 ms sleep that
        ' is about two checks per second.
        For index = 0 To 1 Step 0

            chronosSystem = New V4SecureCore.V4SecureCoreManager
            If chronosSystem.Connected Then
                bgReconnect.ReportProgress(100)
                Exit For
            End If
            bgReconnect.ReportProgress(0)
            Threading.Thread.Sleep(500)
        Next
    End Sub

    Private Sub bgReconnect_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgReconnect.ProgressChanged
        If e.ProgressPercentage = 0 Then
            ConnectionLost = True

        ElseIf e.ProgressPercentage = 100 Then
            ' The worker has already left its loop after reporting 100, so closing here ends the
            ' wait.
            bgReconnect.CancelAsync()

            ConnectionLost = False
            _Canceled = False
            Me.Close()
        End If
    End Sub

    Private Sub bgReconnect_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgReconnect.RunWorkerCompleted
        ' The worker only finishes after reporting 100, and that report clears this flag first.
        ' The flag can still be True if DoWork ended after a 0 report without ever reporting 100.
        If ConnectionLost Then
            XtraMessageBox.Show("00001-The connection to the server has been lost. The program will exit.")
            End
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the user answers Yes; any other answer keeps the dialog open.
    ''' </summary>
    Private Function EndApplication() As Boolean
        If (XtraMessageBox.Show(LookAndFeel, "00004-All unsaved changes will be lost. Do you want to end this application?",
                                            "00005-Confirmation",
                                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then

            Return True
        Else
            Return False
        End If
    End Function

End Class
