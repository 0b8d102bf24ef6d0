Namespace My
    'The startup form of the WindowsForms application model.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.eStockCardUninstall3_Tasks.frmeStockCardUninstall
        End Sub
    End Class
End Namespace
