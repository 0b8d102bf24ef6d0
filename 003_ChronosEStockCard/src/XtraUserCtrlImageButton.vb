' A clickable tile showing an image, a caption and a count read from a SQL scalar query. A
' background thread waits on two reset events: one ends it, the other makes it rerun the query and
' push the count to the label through the UI thread. Start must be called to launch or signal that
' thread, and Stop ends it. Clicks on the tile or any child control raise ControlClick only while
' the last count is positive.
Imports System.Data.SqlClient
Partial Public Class XtraUserCtrlImageButton
    ''' <summary>
    ''' Written by RefreshCounter on the worker thread and read on the UI thread by RefreshUI and
    ''' the click handler; it starts at 0, so clicks are ignored until a positive count is read.
    ''' </summary>
    Dim mRecordCount As Integer = 0
    Private ManualResetEvents_New As Threading.ManualResetEvent = New Threading.ManualResetEvent(False)  'to avoid calling the thread while the current thread is doing something
    Private CloseThread As Threading.ManualResetEvent = New Threading.ManualResetEvent(False) 'to stop the thread
    Private newthreading_instance As Threading.Thread = Nothing
    Public Event ControlClick(ByVal sender As Object, ByVal e As EventArgs)
    Private Delegate Sub MyThreadFunction()

#Region "Properties"
    Public Property ButtonImageText As String
        Get
            Return mButtonText
        End Get
        Set(ByVal value As String)
            ' The label shows the caption at once; the field only keeps it for the getter.
            mButtonText = value
            Me.LabelControl2.Text = value
        End Set
    End Property
    Private mButtonText As String
    Public Property ButtonImageTextWrap As Boolean
        Get
            Return mButtonTextWrap
        End Get
        Set(ByVal value As Boolean)
            mButtonTextWrap = value
            If (value = True) Then
                Me.LabelControl2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            Else
                Me.LabelControl2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
            End If

        End Set
    End Property
    Private mButtonTextWrap As Boolean
    Public Property SetButtonImageImage As Image
        Get
            Return mBtnImage
        End Get
        Set(ByVal value As Image)
            ' Nothing is ignored, so the image already shown stays.
            If (value IsNot Nothing) Then
                Me.PictureEdit1.Image = value
                mBtnImage = value
            End If
        End Set
    End Property
    Private mBtnImage As Image
    Public Property SetButtonImageSizeMode As DevExpress.XtraEditors.Controls.PictureSizeMode
        Get
            Return mBtnImageSizeMode
        End Get
        Set(ByVal value As DevExpress.XtraEditors.Controls.PictureSizeMode)
            Me.PictureEdit1.Properties.SizeMode = value
            mBtnImageSizeMode = value

        End Set
    End Property
    Private mBtnImageSizeMode As DevExpress.XtraEditors.Controls.PictureSizeMode
    Public Property SQLStatementForRefresh As String
        Get
            Return mSQLCounterString
        End Get
        Set(ByVal value As String)
            ' In VB, Nothing also equals String.Empty here, so setting Nothing or "" shows
            ' "Unknown" and makes RefreshCounter return before querying.
            If (value = String.Empty) Then
                Me.LabelControl1.Text = "Unknown"
                mSQLCounterString = String.Empty
            Else
                mSQLCounterString = value
            End If
        End Set
    End Property
    Private mSQLCounterString As String
#End Region

#Region "protected"
    Public Sub RefreshCounter()
        ' Any failure while connecting, querying or converting is swallowed, leaving mRecordCount
        ' at its previous value.
        Try
            If mSQLCounterString.Trim = String.Empty Then Exit Sub

            Using my_cn As New SqlClient.SqlConnection(My.Settings.DBConnectionString)

                my_cn.Open()

                Using my_cmd As New SqlClient.SqlCommand
                    my_cmd.Connection = my_cn
                    ' A timeout of 0 lets the query wait without limit; only the worker thread is
                    ' held up, not the UI.
                    my_cmd.CommandTimeout = 0
                    my_cmd.CommandText = mSQLCounterString
                    mRecordCount = Common.GetInteger(my_cmd.ExecuteScalar)         'will get record counter
                End Using
            End Using
        Catch ex As Exception

        End Try
    End Sub
    Public Sub RunRefreshUI()
        Try

            ' Invoke is synchronous, so the worker thread waits here until the label is updated on
            ' the UI thread.
            If Me.InvokeRequired Then
                Me.Invoke(New MyThreadFunction(AddressOf RunRefreshUI))
                Exit Sub
            End If

            RefreshUI()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The thread is only created here; nothing runs until Start is called.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        newthreading_instance = New Threading.Thread(New Threading.ThreadStart(AddressOf ThreadFunction))
        newthreading_instance.Priority = Threading.ThreadPriority.Normal
        newthreading_instance.IsBackground = True
    End Sub
    Public Sub [Stop]()
        CloseThread.Set()   'signal to stop the thread
    End Sub
    Public Sub [Start]()
        ' A thread can be started only once, so while it runs Start signals it instead, and after
        ' it has ended a new thread is made.
        If newthreading_instance.IsAlive Then  'if isalive
            ManualResetEvents_New.Set()     'set to true
        Else
            ' A thread that ran and ended cannot be restarted, so one is rebuilt; a never-started
            ' thread is reused.
            If (newthreading_instance.ThreadState And Threading.ThreadState.Unstarted) = 0 Then
                newthreading_instance = New Threading.Thread(New Threading.ThreadStart(AddressOf ThreadFunction))
                newthreading_instance.Priority = Threading.ThreadPriority.Normal
                newthreading_instance.IsBackground = True
            End If
            ' Cleared before starting so an earlier Stop does not end the new thread on its first
            ' check.
            CloseThread.Reset()
            newthreading_instance.Start()
        End If
    End Sub
    Public Sub ThreadFunction()
        ' The first pass only shows the current count without querying; the query first runs when
        ' Start is called again while the thread is alive, e.g. Start, then Start, gives 0 first
        ' and then the queried count.
        Call Me.RunRefreshUI()

        Dim list() As Threading.WaitHandle = {CloseThread, ManualResetEvents_New}

        While Not CloseThread.WaitOne(0)
            Select Case Threading.WaitHandle.WaitAny(list)
                Case 0      'close event
                    Exit While
                Case 1      'refreh ui
                    ' Cleared before querying so a Start arriving during the query sets it again
                    ' and causes one more pass.
                    ManualResetEvents_New.Reset()
                    RefreshCounter()
                    Call RunRefreshUI()
                Case Else
                    [Stop]()
            End Select
        End While
    End Sub
#End Region

#Region "private"
    Private Sub RefreshUI()
        Me.LabelControl1.Text = mRecordCount

        If mRecordCount > 0 Then
        End If
    End Sub
    Private Sub XtraUserCtrlImageButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, LabelControl2.Click, LabelControl1.Click, PictureEdit1.Click, btnOutside.Click
        ' Fires for whichever child was clicked, passing that child as sender.
        If (mRecordCount <= 0) Then Exit Sub
        RaiseEvent ControlClick(sender, e)

    End Sub
    Private Sub XtraUserCtrlImageButton_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Property SetScreenOpen As String

        Get
            Return mScreenOpen
        End Get
        Set(ByVal value As String)
            mScreenOpen = value
        End Set

    End Property
    Private mScreenOpen As String
#End Region

End Class
