''' <summary>
''' Calls a screen's handler of clsDataLookupThread.OnJobDone on the screen's own thread
''' (Control.Invoke), since the lookup thread raises the event on its worker thread.
''' </summary>
Public Delegate Sub OnJobDoneCallback(ByVal sender As Object, ByVal e As System.EventArgs)
