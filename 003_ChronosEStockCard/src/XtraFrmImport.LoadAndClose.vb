' Handles opening, cancelling and closing of an import wizard form. On load, the form resets the
' wizard to its file-type step, fills the delimiter and string-qualifier choices, and calls
' LoadTable and FillFileTypeSource. Cancel asks for confirmation and then closes the form. Closing
' raises FormClosing, which calls SaveGrid for the import grid whenever it holds rows.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils


Partial Public Class XtraFrmImport
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Form Closed"
    Private Sub XtraFrmImport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
    End Sub
#End Region

#Region "Private Form Closing"
    Private Sub XtraFrmImport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An empty grid skips SaveGrid entirely; otherwise the grid view, a fixed key, the current
        ' user's ID and the connection string are passed on.
        If GridViewImport.RowCount > 0 Then
            SaveGrid(GridViewImport, "3573640", CurrentUser.UserID, ConnectionString)
        End If
    End Sub
#End Region

#Region "Private Form Load"
    Private Sub XtraFrmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor covers all the setup below and is set back to the default as the last
        ' step.
        Me.Cursor = Cursors.WaitCursor
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkinGridView(GridViewImport, gcImport, False, False)

        m_CounterLstbox = 0
        With pnlFileType
            ' Fixed position (12, 105); BringToFront keeps this first step above the other step
            ' panels.
            .Location = New Point(12, 105)
            .Visible = True
            .BringToFront()
        End With

        pnlSetting.Visible = False
        pnlTable.Visible = False
        pnlColumn.Visible = False
        ' Only Next is visible on the first step, so Back and Finish cannot be used yet.
        cmdBack.Visible = False
        cmdFinish.Visible = False
        chkAll.Visible = False

        cmdNext.Visible = True

        txtExportPath.Text = ""
        txtImportPath.Text = ""
        chkErrorFile.Checked = False
        cbxColumn.Text = ""
        chkHeader.Checked = True
        chkHeader.Enabled = True

        LoadTable()

        cbxDelimiter.Items.Clear()
        ' Each entry begins with its delimiter character followed by a label, and index 0 makes
        ' Tab the default.
        cbxDelimiter.Items.Add(vbTab + " (Tab)")
        cbxDelimiter.Items.Add("; (Semicolon)")
        cbxDelimiter.Items.Add(", (Comma)")
        cbxDelimiter.Items.Add(": (Colon)")
        cbxDelimiter.Items.Add(" (Space)")
        cbxDelimiter.Items.Add("$ (DollarSign)")
        cbxDelimiter.SelectedIndex = 0

        cbxString.Items.Clear()
        ' Unlike cbxDelimiter, this list gets no selected index here.
        cbxString.Items.Add("Nothing")
        cbxString.Items.Add("' (SingleQuote)")
        cbxString.Items.Add("" & Chr(34) & " (DoubleQuotes)")

        lvColumn.View = View.Details
        lvColumn.FullRowSelect = True
        lvColumn.MultiSelect = False
        lvColumn.GridLines = True
        lvColumn.CheckBoxes = True

        FillFileTypeSource()
        lstboxFileType.Focus()
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Private CmdCancel ServerSelect Click"
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_TOOLS_IMPORT_EXIT, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then
            ' Close raises FormClosing, so the SaveGrid handling above also runs after a confirmed
            ' cancel.
            Me.Close()
        End If

    End Sub
#End Region

End Class
