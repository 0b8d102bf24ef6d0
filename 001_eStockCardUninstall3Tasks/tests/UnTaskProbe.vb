' Started by the tests as "mono <this exe> UnTask", so the window's Load handler sees the
' argument UnTask: it opens the window, answers message boxes with OK as a user would, and
' writes the code box to the console once the window is shown.
Module UnTaskProbe
    Sub Main()
        Dim frm As New frmeStockCardUninstall
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frm).ToList()
                    Console.Error.WriteLine("message box: " & box.Text)
                    box.Close()
                Next
            End Sub
        AddHandler frm.Shown,
            Sub()
                Console.Write(frm.Controls("txtUninstallCode").Text)
                Console.Out.Flush()
                Application.Exit()
            End Sub
        answer.Start()
        Application.Run(frm)
    End Sub
End Module
