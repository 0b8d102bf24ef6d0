' Shows a general viewer for one table. The constructor hands the table name to the embedded
' viewer control, initializes it and subscribes to its close button, which closes the form. The
' subscription is removed on FormClosed, and Load localizes the form.
Imports DevExpress.Utils

Partial Public Class XtraFrmGeneralViewer
    ''' <summary>
    ''' The table name reaches the control before InitScreen runs.
    ''' </summary>
    Public Sub New(ByVal TableName As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CtrlXtraUserCtrlGeneralViewer.TableName = TableName

        wTableName = TableName

        CtrlXtraUserCtrlGeneralViewer.InitScreen()
        AddHandler CtrlXtraUserCtrlGeneralViewer.cmdClose.Click, AddressOf sbClick

    End Sub
    Private Sub sbClick(ByVal c As Object, ByVal e As System.EventArgs)
        If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
            ' Closes only when the button caption equals the resource close text.
            If CType(c, DevExpress.XtraEditors.SimpleButton).Text = My.Resources.String_COM_cmdClose_Text Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub XtraFrmGeneralViewer_FormClosed(ByVal c As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        RemoveHandler CtrlXtraUserCtrlGeneralViewer.cmdClose.Click, AddressOf sbClick
    End Sub
    Private Sub Loadform(ByVal c As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Localiz As clsChronosLocalization
        Localiz = New clsChronosLocalization(Me, False)
        Localiz.Localize()
    End Sub
    Private wTableName As String
End Class
