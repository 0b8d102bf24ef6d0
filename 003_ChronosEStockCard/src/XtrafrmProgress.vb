Partial Public Class XtrafrmProgress

    ''' <summary>
    ''' This is centred vertically on the parent. With ExcludeMainMenuSize the right edge is flush
    ''' with the parent's right edge: parent at 100, width 800, form 300 gives left 600.
    ''' </summary>
    Public Sub New(ByVal parent As Form, Optional ByVal ExcludeMainMenuSize As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Common.ApplyDefaultSkin(Me)

        ' Add any initialization after the InitializeComponent() call.
        If parent IsNot Nothing Then
            If ExcludeMainMenuSize = False Then
                Me.Left = parent.Left + (parent.Width - Me.Width) \ 2
            Else
                Me.Left = parent.Left + (parent.Width - Me.Width) \ 1
            End If

            Me.Top = parent.Top + (parent.Height - Me.Height) \ 2
        End If

        ' Height is set after positioning, so vertical centring used the designer height. The bar
        ' is 18 high with a top of 5, which gives 18 + 10 + 4 = 32.
        Me.Height = ProgressBarControl1.Height + ProgressBarControl1.Top * 2 + 4


    End Sub

    ''' <summary>
    ''' Always right-aligned in the parent's coordinates and centred vertically.
    ''' </summary>
    Public Sub New(ByVal parent As DevExpress.XtraEditors.XtraUserControl)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Common.ApplyDefaultSkin(Me)

        ' Add any initialization after the InitializeComponent() call.
        If parent IsNot Nothing Then
            Me.Left = parent.Left + (parent.Width - Me.Width) \ 1
            Me.Top = parent.Top + (parent.Height - Me.Height) \ 2
        End If

        Me.Height = ProgressBarControl1.Height + ProgressBarControl1.Top * 2 + 4


    End Sub
    Public Sub SetDockAtBottom()
        Me.Dock = DockStyle.Bottom
        Me.Update()
    End Sub

    ''' <summary>
    ''' Update repaints at once so the bar moves while the UI thread stays busy.
    ''' </summary>
    Public Sub SetProgressValue(ByVal position As Integer)
        Me.ProgressBarControl1.Position = position
        Me.Update()
    End Sub
End Class
