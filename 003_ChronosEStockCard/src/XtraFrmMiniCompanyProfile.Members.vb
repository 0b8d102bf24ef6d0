' What the first-company dialog reads and nobody declared (its licence calls excepted): a random
' company code, the hint texts of its fields, the e-mail check and the data folder's name.
Partial Public Class XtraFrmMiniCompanyProfile

    Private Shared ReadOnly s_Random As New Random()

    ''' <summary>A whole number from min to max, both included.</summary>
    Private Shared Function GetRandomNumber(ByVal min As Integer, ByVal max As Integer) As Integer
        Return s_Random.Next(min, max + 1)
    End Function

    ''' <summary>Shows the field's hint when the mouse rests on it.</summary>
    Private Sub SetNumericTextBox(ByVal field As Control, ByVal hint As String)
        m_Hints.SetToolTip(field, hint)
    End Sub

    Private ReadOnly m_Hints As New ToolTip()

    ''' <summary>
    ''' Create's Close() closes the form also while the registration's background message box is
    ''' up: Mono disables every form during a modal box and drops WM_CLOSE to a disabled form.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = &H10 AndAlso Not Enabled Then Enabled = True
        MyBase.WndProc(m)
    End Sub

    ''' <summary>Whether the text is an e-mail address (name@domain).</summary>
    Private Shared Function IsValidEMail(ByVal text As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(text, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function

    ''' <summary>The company's data: the database the program works on.</summary>
    Private ReadOnly Property DataDir As IO.DirectoryInfo
        Get
            Return New IO.DirectoryInfo(If(g_DbConnection Is Nothing, "eStock", g_DbConnection.DatabaseName))
        End Get
    End Property

End Class
