' Lists the current user's saved layout files from the layout folder in a grid and lets the user
' delete them one at a time. On load, the DataSet is built first, then filled from the folder,
' then bound to the grid, so the grid sees a complete table. Each row keeps a display name and the
' full file path. Deleting removes the file from disk first and only then removes its grid row.
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmLayoutManagerRemoveLayout

    ''' <summary>
    ''' One table with LayoutName, LayoutFile and cmdDel; cmdDel is never given values and only
    ''' hosts the delete button column.
    ''' </summary>
    Private ds As DataSet = Nothing

#Region " Form Event Handler "

    Private Sub XtraFrmLayoutManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Common.ApplyDefaultSkin(Me)
        Common.ApplyDefaultSkinGridView(gvLayoutList, gcLayoutList, False, False)

        initializeDataSource()
        fillLayoudoutDataSource()
        bindDataSourceToGridControl()

    End Sub

#End Region

#Region " Methods "

    Private Sub initializeDataSource()
        ds = Nothing
        ds = New DataSet
        ds.Tables.Add()
        ds.Tables(0).Columns.Add("LayoutName")
        ds.Tables(0).Columns.Add("LayoutFile")
        ds.Tables(0).Columns.Add("cmdDel")
    End Sub

    Private Sub bindDataSourceToGridControl()
        Dim dvm As DataViewManager = New DataViewManager(ds)
        Dim dv1 As DataView = dvm.CreateDataView(ds.Tables(0))
        gcLayoutList.DataSource = dv1

        gcLayoutName.OptionsColumn.AllowEdit = False

        gvLayoutList.Columns("cmdDel").ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        gvLayoutList.Columns("cmdDel").Width = 25
        gvLayoutList.BestFitColumns()

    End Sub

    ''' <summary>
    ''' The folder is created if it is missing. Each file name, without its extension, has every
    ''' strLayoutName removed and is trimmed, and it is kept only if what remains is the UserID or
    ''' ends with a space and the UserID. For example, with strLayoutName "GridLayout" and UserID
    ''' "U01", "GridLayout Summary U01.xml" gives "Summary U01" and is listed as "Summary".
    ''' </summary>
    Private Sub fillLayoudoutDataSource()

        Dim _defaultOutputPath As String = String.Empty

        Try

            If My.Computer.FileSystem.DirectoryExists(strAppPath & strLayoutFolder) = False Then My.Computer.FileSystem.CreateDirectory(strAppPath & strLayoutFolder)

            Dim layoutArrayList As ArrayList = New ArrayList
            Dim fs As String
            For Each fs In Directory.GetFiles(strAppPath & strLayoutFolder)
                layoutArrayList.Add(fs)
            Next

            ' An empty folder gives one row set by Common.AddDBNullValueIntoDataRow; a folder
            ' whose files all belong to other users gives no rows.
            If layoutArrayList.Count > 0 Then

                For Each layoutItem As String In layoutArrayList
                    Dim filename As String = Path.GetFileNameWithoutExtension(layoutItem)
                    Dim newFileName As String = filename.Replace(strLayoutName.ToString(), "").Trim()

                    If newFileName = myUserInfo.UserID OrElse newFileName.EndsWith(" " & myUserInfo.UserID) Then
                        Dim dr As DataRow = ds.Tables(0).NewRow
                        dr("LayoutName") = newFileName.Replace(myUserInfo.UserID, "").Trim()
                        dr("LayoutFile") = layoutItem
                        ds.Tables(0).Rows.Add(dr)
                    End If

                Next

            Else

                Dim dr As DataRow = ds.Tables(0).NewRow
                Common.AddDBNullValueIntoDataRow(dr)
                ds.Tables(0).Rows.Add(dr)

            End If

        Catch ex As UnauthorizedAccessException
            XtraMessageBox.Show(My.Resources.Msg_COM_ACCESS_DENIED, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Catch ex2 As IOException
            XtraMessageBox.Show(My.Resources.Msg_GENERAL_IO_EXCEPTION & ex2.Message, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

#End Region

#Region " Button Event Handler "

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepCmdDelete.Click
        ' The default button is No, so pressing Enter keeps the file.
        Dim intResult As Integer = XtraMessageBox.Show(LookAndFeel, Msg_DEL_CONF, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If intResult <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Try
            ' If no valid row is focused, nothing is deleted.
            If Not gvLayoutList.IsValidRowHandle(gvLayoutList.FocusedRowHandle) Then

            Else
                Dim strFileLayout As String = gvLayoutList.GetRowCellValue(gvLayoutList.FocusedRowHandle, "LayoutFile").ToString()

                ' The grid row is removed only after the file exists and is permanently deleted,
                ' so a missing file leaves its row in place.
                If My.Computer.FileSystem.FileExists(strFileLayout) Then
                    My.Computer.FileSystem.DeleteFile(strFileLayout, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    gvLayoutList.DeleteRow(gvLayoutList.FocusedRowHandle)

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

#End Region

End Class
