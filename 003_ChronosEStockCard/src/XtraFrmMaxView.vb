''' <summary>
''' The enlarged view of a report tab (main window's Max View button): the main window puts a copy
''' of the report's grid, or the month-end / stock-take max-view control, on this window, gives it
''' the tab's caption and shows it. Each call opens another window.
''' </summary>
Public Class XtraFrmMaxView

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
