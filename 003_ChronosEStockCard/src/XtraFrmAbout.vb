''' <summary>
''' The about box (main window's About link): the product's texts in the labels the localizer
''' fills (clsChronosLocalization.localizeAboutFrm) and a Close button.
''' </summary>
Public Class XtraFrmAbout
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' InitializeComponent stacks these eight labels 22 pixels apart from y=12, so the button lands
    ''' at y=196 and the client height is 232; adding a label shifts both.
    ''' </summary>
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.SuspendLayout()
        Dim top As Integer = 12
        For Each lbl As DevExpress.XtraEditors.LabelControl In New DevExpress.XtraEditors.LabelControl() {Me.LabelControl1, Me.LabelControl2, Me.LabelControl3, Me.LabelControl4, Me.LabelControl5, Me.LabelControl6, Me.LabelControl8, Me.LabelControl11}
            lbl.Location = New System.Drawing.Point(12, top)
            lbl.AutoSize = True
            Me.Controls.Add(lbl)
            top += 22
        Next
        Me.cmdClose.Location = New System.Drawing.Point(300, top + 8)
        Me.cmdClose.Text = "Close"
        Me.Controls.Add(Me.cmdClose)
        Me.AcceptButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(390, top + 44)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XtraFrmAbout"
        Me.Text = "About"
        Me.ResumeLayout(False)
    End Sub

    Private Sub XtraFrmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common.ApplyDefaultSkin(Me)
        ' The localizer gets this form and fills the labels' texts on every load, after the skin
        ' is applied.
        Call New clsChronosLocalization(Me, False).Localize()
    End Sub

    ''' <summary>
    ''' cmdClose is also the AcceptButton, so Enter closes the dialog through this handler.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
