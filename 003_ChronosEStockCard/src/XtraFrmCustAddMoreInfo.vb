' Shows a modal form that edits the "moreinfo" column of the first row of the first table in a
' customer DataSet. AddMoreInfo hands the form a copy of the caller's DataSet and a status. The
' Load handler fills the memo and chooses read-only mode from the status, and the OK handler
' writes the memo back into the copy. The copy is returned after the dialog closes, edited or not.
' The layout is loaded on open and saved on close.
Partial Public Class XtraFrmCustAddMoreInfo
    Private DS_NewCustomer As System.Data.DataSet
    Public Shared Function AddMoreInfo(ByRef dsCust As System.Data.DataSet, ByVal Status As String) As DataSet
        Dim frm As New XtraFrmCustAddMoreInfo
        frm.Text = "ข้อมูลเพิ่มเติมของลูกค้า"
        frm.mStatus = Status
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Normal
        ' The form works on a copy, so the caller sees an edit only through the returned DataSet.
        frm.DS_NewCustomer = dsCust.Copy
        frm.ShowDialog()
        frm.Dispose()
        Return frm.DS_NewCustomer
    End Function
    Private mStatus As String = String.Empty
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If MemoEdit1.Text.Trim <> String.Empty Then
            If Not DS_NewCustomer Is Nothing AndAlso DS_NewCustomer.Tables.Count > 0 AndAlso DS_NewCustomer.Tables(0).Rows.Count > 0 Then
                Try
                    ' Rows without an Original version, such as newly added ones, throw
                    ' VersionNotFoundException here, so the flag update is skipped.
                    If Not DS_NewCustomer.Tables(0).Rows(0)("custaddr", DataRowVersion.Original).ToString.Equals(MemoEdit1.Text) Then
                        DS_NewCustomer.Tables(0).Rows(0)("ischangeaddress") = False
                    End If
                Catch ex As System.Data.VersionNotFoundException

                End Try
                DS_NewCustomer.Tables(0).Rows(0)("moreinfo") = MemoEdit1.Text
                ' AcceptChanges turns the edited values into the Original ones for later version
                ' reads.
                DS_NewCustomer.Tables(0).AcceptChanges()
            End If
        End If
        Me.Close()
    End Sub

    Private Sub frmCreateCust_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SaveLay(LycCustAddMoreInfo, Me.Name, gUsrConfig.UserID, gnPathReg)
    End Sub

    Private Sub XtraFrmCustAddMoreInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common.ApplyDefaultSkin(Me)
        If DS_NewCustomer IsNot Nothing AndAlso DS_NewCustomer.Tables.Count > 0 AndAlso DS_NewCustomer.Tables(0).Rows.Count > 0 Then
            MemoEdit1.Text = DS_NewCustomer.Tables(0).Rows(0)("moreinfo").ToString
        End If
        LoadLay(LycCustAddMoreInfo, Me.Name, gUsrConfig.UserID, gnPathReg)
        ' Only MODIFY and VIEW lock the memo; any other status, including an empty one, leaves it
        ' editable.
        If mStatus = "OPEN" Then
            MemoEdit1.Properties.ReadOnly = False
        ElseIf mStatus = "MODIFY" OrElse mStatus = "VIEW" Then
            MemoEdit1.Properties.ReadOnly = True
        Else
            MemoEdit1.Properties.ReadOnly = False
        End If
    End Sub
End Class
