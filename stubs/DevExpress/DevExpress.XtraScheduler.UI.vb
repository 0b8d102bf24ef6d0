' Plain stand-in for the DevExpress.XtraScheduler.UI namespace: the month picker, an image combo box
' that starts with the twelve months (value = month number, text = month name).
Namespace DevExpress.XtraScheduler.UI

    Public Class MonthEdit
        Inherits DevExpress.XtraEditors.ImageComboBoxEdit

        Public Sub New()
            Dim names() As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.MonthNames
            For m As Integer = 1 To 12
                Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(names(m - 1), m))
            Next
        End Sub
    End Class

End Namespace
