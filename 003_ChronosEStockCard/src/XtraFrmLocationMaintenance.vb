Partial Public Class XtraFrmLocationMaintenance

    Private dsLocationName As New DataSet

    Private mutMenuItem As System.Windows.Forms.MenuItem

    Private dsLocation As New DataSet

    Private mutDataView As DataView
    Private mystrLocatonName As String
    Dim mutBoolRemoveTab As Boolean = False

    Private mutArrayListLocation As ArrayList

    ''' <summary>
    ''' Designer-declared controls stay Nothing until InitializeComponent runs, so nothing may touch
    ''' them before it.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
End Class
