' Shows a modal list of revisions fetched for a CheckRevisionInfo and lets the user pick one,
' copying that revision's transaction number and revision number back into the info held by the
' form. ViewRevision creates the form, passes the info in, shows it as a dialog and returns the
' form's RevisionInfo afterwards. On load the form applies skins, restores the user's saved layout
' and then fills the grid. On close it saves the layout again. OK checks that a row is selected
' before copying values, while Cancel closes without touching the info.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmViewRevision
    Private _RevisionInfo As CheckRevisionInfo
    Property RevisionInfo() As CheckRevisionInfo
        Get
            Return _RevisionInfo
        End Get
        Set(ByVal value As CheckRevisionInfo)
            _RevisionInfo = value
        End Set
    End Property
    ''' <summary>
    ''' The result is read from the form's own backing field, so it can still be returned after
    ''' Dispose.
    ''' </summary>
    Public Shared Function ViewRevision(ByRef _RevisionInfo As CheckRevisionInfo) As CheckRevisionInfo
        Dim frm As New XtraFrmViewRevision
        frm.Text = "List of Revision"
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Normal
        frm.RevisionInfo = _RevisionInfo
        frm.ShowDialog()
        frm.Dispose()
        Return frm.RevisionInfo
    End Function
    Private Sub frmApprove_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Layouts are keyed by form name and user ID, so the load handler restores the same
        ' layout. This runs whether the form was closed by OK or by Cancel.
        SaveUserLayout(Me.lycRevision, Me.Name, gUserInfo.UserID, gLayoutStorage)
        SaveUserLayoutGridView(Me.GridViewRevision, Me.Name, gUserInfo.UserID, gLayoutStorage)
    End Sub
    Private Sub frmApprove_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ApplyDefaultSkin(Me)
        Call setActiveBackColor(Me)
        Call ApplyDefaultSkinGridView(GridViewRevision, GridControlRevision, False, False)
        LoadUserLayout(Me.lycRevision, Me.Name, gUserInfo.UserID, gLayoutStorage)
        LoadUserLayoutGridView(Me.GridViewRevision, Me.Name, gUserInfo.UserID, gLayoutStorage)

        ' The grid is filled only after the saved layout has been applied.
        GetRevision()
    End Sub
    
    Protected Sub GetRevision()
        Dim objSalesComm As New SalesComm(gSQLConnection)
        Dim ds As DataSet = objSalesComm.GetRevision(_RevisionInfo)

        ' With no data set, no tables or zero rows, the grid is unbound and the column setup below
        ' is skipped.
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim dv As New DataViewManager(ds)
            Dim dvSource As DataView = dv.CreateDataView(ds.Tables(0))
            Me.GridControlRevision.DataSource = dvSource
            ' The column is hidden but stays in the bound row, because the OK handler reads it
            ' back.
            Me.GridViewRevision.Columns("intRevTxnNo").Visible = False

            Me.GridViewRevision.Columns("strRevDate").Caption = "Date"
            Me.GridViewRevision.Columns("strRevNo").Caption = "Revision No."
            Me.GridViewRevision.Columns("strSubmitBy").Caption = "Submitted By"
            Me.GridViewRevision.BestFitColumns()
            Me.GridViewRevision.OptionsBehavior.Editable = False
        Else
            Me.GridControlRevision.DataSource = Nothing
        End If
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' VerifyInput returns -1 when no row is selected, which keeps the dialog open.
        If VerifyInput() < 0 Then Exit Sub
        Dim RevRow As DataRow = GridViewRevision.GetDataRow(GridViewRevision.FocusedRowHandle)
        ' If the focused row yields no data row or a null transaction number, the info keeps its
        ' earlier values, but the form still closes.
        If Not RevRow Is Nothing AndAlso Not IsDBNull(RevRow("intRevTxnNo")) Then
            _RevisionInfo.intRevTxnNo = CInt(RevRow("intRevTxnNo"))
            _RevisionInfo.strRevisionNo = RevRow("strRevNo").ToString
        End If
        Me.Close()
    End Sub
    Protected Function VerifyInput() As Integer
        Dim intRes As Integer = 0
        ' Returns 0 when at least one row is selected. Otherwise it shows a message, refocuses the
        ' grid and returns -1.
        If Me.GridViewRevision.SelectedRowsCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_INFO, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Me.GridViewRevision.Focus()
            Return -1
        End If
        Return intRes
    End Function
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
