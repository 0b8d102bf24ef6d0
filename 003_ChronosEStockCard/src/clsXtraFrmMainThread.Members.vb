' The main window's background pass: each signal refreshes the count tiles of the start pages the
' window holds (ListUserCtrlCount); the last pass stops their counter threads.
Partial Public Class clsXtraFrmMainThread

    Private Sub CheckForm(ByVal bRun As Boolean)
        ' One pass per Start: the work signal is taken back before the tiles are asked.
        m_oManualResetEvent.Reset()
        If m_oIntelliStockForm Is Nothing OrElse m_oIntelliStockForm.IsDisposed Then Exit Sub
        If m_oIntelliStockForm.InvokeRequired Then
            Try
                If bRun Then
                    m_oIntelliStockForm.Invoke(New CheckFormCallback(AddressOf RefreshCounters))
                Else
                    m_oIntelliStockForm.Invoke(New CheckFormCallback(AddressOf StopCounters))
                End If
            Catch ex As ObjectDisposedException
            Catch ex As InvalidOperationException
            End Try
        ElseIf bRun Then
            RefreshCounters()
        Else
            StopCounters()
        End If
    End Sub

    Private Sub RefreshCounters()
        If m_oIntelliStockForm.ListUserCtrlCount Is Nothing Then Exit Sub
        For Each tile As XtraUserCtrlImageButton In m_oIntelliStockForm.ListUserCtrlCount
            tile.Start()
        Next
    End Sub

    Private Sub StopCounters()
        If m_oIntelliStockForm.ListUserCtrlCount Is Nothing Then Exit Sub
        For Each tile As XtraUserCtrlImageButton In m_oIntelliStockForm.ListUserCtrlCount
            tile.Stop()
        Next
    End Sub

End Class
