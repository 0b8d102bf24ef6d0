Imports DevExpress.XtraEditors.Repository
''' <summary>
''' Borderless splash that fills a combo box list from a named table while a marquee runs.
''' </summary>
Partial Public Class ClsShowProgress
    Private _TableName As String = String.Empty
    Private _lookup As RepositoryItemComboBox = Nothing

    ''' <summary>
    ''' Blocks until a timer tick closes the dialog, then disposes it. The caller's list is filled
    ''' in place.
    ''' </summary>
    Public Shared Sub ShowLookupListProgress(ByVal TableName As String, ByRef LookupList As RepositoryItemComboBox)
        Dim Splash As New ClsShowProgress()
        Splash.WindowState = FormWindowState.Normal
        Splash.StartPosition = FormStartPosition.CenterScreen
        Splash._TableName = TableName
        Splash._lookup = LookupList
        Splash.ShowDialog()
        Splash.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the list at once on the calling thread without showing the form.
    ''' </summary>
    Public Sub GetDataForLookup(ByVal TableName As String, ByRef lookup As RepositoryItemComboBox)
        Me._TableName = TableName
        Me._lookup = lookup
        Me.WaitTiming()
    End Sub

    ''' <summary>
    ''' Returns True only when the query produced at least one table. An unmatched name queries
    ''' nothing, so the result is False and the timer keeps retrying.
    ''' </summary>
    Private Function WaitTiming() As Boolean
        Dim data As New DataSet()

        If Me._TableName = "Supplier" Then
            data = Common.LookupSupplier(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, False)

        ElseIf Me._TableName = "Customer" Then
            data = Common.LookupCustomer(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, False)

        ElseIf Me._TableName = "Packing" Then
            data = Common.LookupPacking(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, Nothing)

        ElseIf Me._TableName = "ItemGroup" Then
            data = Common.LookupItemGroup(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, True)

        ElseIf (Me._TableName = "ItemCategory") Then
            data = Common.LookupItemCategory(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin, True)

        ElseIf (Me._TableName = "ProdStageHistory") Then
            data = Common.LookupProductStageHistory(Common.ConnStrMySQL, Common.licUserInfo.GetUserLogin)
        End If

        Dim drow As DataRow
        If data.Tables.Count > 0 Then
            ' Clearing waits until data has arrived, so a load with no tables keeps the old items.
            Me._lookup.Items.Clear()
            ' A row with a blank first column is skipped, and column 1 is the displayed text. For
            ' PrdStageBalance, column 2 is both checked and shown. Names with no branch here add
            ' nothing.
            For Each drow In data.Tables(0).Rows
                If Me._TableName = "Location" Then
                    If Not drow(0).ToString().Trim() = String.Empty Then
                        Me._lookup.Items.Add(drow(1).ToString())
                    End If
                ElseIf Me._TableName = "Batch" Then
                    If Not drow(0).ToString().Trim() = String.Empty Then
                        Me._lookup.Items.Add(drow(1).ToString())
                    End If
                ElseIf Me._TableName = "ItemGroup" Or Me._TableName = "ItemCategory" Or Me._TableName = "ProdStageHistory" Then
                    If Not drow(0).ToString().Trim() = String.Empty Then
                        Me._lookup.Items.Add(drow(1).ToString())
                    End If
                ElseIf Me._TableName = "PrdStageBalance" Then
                    If Not drow(2).ToString().Trim() = String.Empty Then
                        Me._lookup.Items.Add(drow(2).ToString())
                    End If
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ClsShowProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim locale As New clsChronosLocalization(Me, False)
        locale.Localize()
        Common.ApplyDefaultSkin(Me)
    End Sub

    ''' <summary>
    ''' The timer starts on Shown rather than Load so the splash is painted before the blocking
    ''' query runs on the UI thread.
    ''' </summary>
    Private Sub ClsShowProgress_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.TimerLookup.Start()
    End Sub

    Private Sub TimerLookup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLookup.Tick
        If Me.WaitTiming() Then
            Me.TimerLookup.Stop()
            Me.Close()
        End If
    End Sub
End Class
