' Handlers for the system-setting form's maintenance buttons: editing the additional-info fields
' for tblOUT, deleting the user's saved grid and screen layout folders, running the average-price
' and statement rebuilds, uploading layout files to the database and writing grid layouts back to
' disk. Layout files live in the GridView and ScreenLayout subfolders of gstrUserFolder, with
' names built from the grid or screen ID, user ID, edition and module, as the download handler
' shows. The upload handlers parse each name back into those parts, pass the file bytes to
' LoadFromBinary and insert the returned Long as LayoutData; the download handler reverses this
' through GetLayout. Every database step shares gcnStockCard, opened with OpenDB and closed with
' CloseDB, and filters on gintEditionID.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Read-only wrapper over objProEd, used by the product-edition lookup to fetch module
    ''' descriptions.
    ''' </summary>
    Private ReadOnly Property objPdtEdition As ClsProductEdition
        Get
            Return objProEd
        End Get
    End Property

    ''' <summary>
    ''' Opens the additional-info setup dialog for tblOUT, seeded with the field dataset from
    ''' LookupOUTField.
    ''' </summary>
    Private Sub cmdOUTAddInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOUTAddInfo.Click
        Dim frm As XtraFrmStorageAddInfoSetupScreen
        Dim dsResult As DataSet = LookupOUTField(gcnStockCard.DBConnection, gintEditionID, False, True)
        ' AcceptChanges sets every row to Unchanged, so the dataset handed to the dialog starts
        ' with no pending edits.
        dsResult.AcceptChanges()

        frm = New XtraFrmStorageAddInfoSetupScreen
        frm.TableName = "tblOUT"
        frm.dsSelectedField = dsResult
        ' A new Hashtable is given on each open, so no change list carries over from an earlier
        ' dialog.
        frm.LayoutControlChangesList = New Hashtable
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog()
        ' A form shown with ShowDialog is only hidden when it closes, so it is disposed here
        ' explicitly.
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, deletes the whole GridView folder, removing every saved grid
    ''' layout file for this user folder.
    ''' </summary>
    Private Sub cmdRemoveGridLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveGridLayout.Click
        Dim dlgResult As DialogResult
        dlgResult = XtraMessageBox.Show(LookAndFeel, "This tool will remove the grid layout you have set. Continue?", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dlgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The existence check keeps DeleteDirectory from failing when no layout has been saved
        ' yet.
        If My.Computer.FileSystem.DirectoryExists(gstrUserFolder & "\GridView") Then My.Computer.FileSystem.DeleteDirectory(gstrUserFolder & "\GridView", FileIO.DeleteDirectoryOption.DeleteAllContents)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A Nothing dataset from GetInventoryDsFromExcel does nothing beyond the cursor change;
    ''' otherwise a negative import result shows the error box and any other result shows the
    ''' success box.
    ''' </summary>
    Private Sub Import_Inventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        Dim dsInventory As DataSet = clsIN.GetInventoryDsFromExcel(LookAndFeel)
        If Not dsInventory Is Nothing Then
            Dim objIN As New clsIN
            Dim sMsg As String = String.Empty
            If objIN.ImportInventoryUsingExcelFile(gcnStockCard, dsInventory, sMsg) < 0 Then
                XtraMessageBox.Show(LookAndFeel, "Invalid file selected.", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(LookAndFeel, "Successfully import.", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            objIN = Nothing
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs RecalculateAveragePrice after confirmation and records an audit entry only when it
    ''' succeeds.
    ''' </summary>
    Private Sub cmdRecalculateAveragePrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecalculateAveragePrice.Click
        Dim dlgResult As DialogResult
        dlgResult = XtraMessageBox.Show(LookAndFeel, "This tool will recalculate the layer event history and average price. It will take very very long time to carry out this task. Continue?", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dlgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim boolResult As Boolean = RecalculateAveragePrice()
        ' A Boolean compared with 0 is true only for False, because False converts to 0 and True
        ' to -1, so a failed run exits before the audit trail is written.
        If boolResult = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.Default
        SaveAuditTrail(gcnStockCard, auditmodule.OperationSetting, "Recalculate all transactions average price.", -1, gobjLogin.UserID, "N/A")
    End Sub

    ''' <summary>
    ''' Same pattern as the grid layout reset, applied to the ScreenLayout folder.
    ''' </summary>
    Private Sub cmdRemoveScreenLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveScreenLayout.Click
        Dim dlgResult As DialogResult
        dlgResult = XtraMessageBox.Show(LookAndFeel, "This tool will remove the screen layout you have set. Continue?", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dlgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If My.Computer.FileSystem.DirectoryExists(gstrUserFolder & "\ScreenLayout") Then My.Computer.FileSystem.DeleteDirectory(gstrUserFolder & "\ScreenLayout", FileIO.DeleteDirectoryOption.DeleteAllContents)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lkProductEdition_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lkProductEdition.EditValueChanged
        ' Only a non-blank lookup value fetches a description, so clearing the lookup leaves the
        ' previous text in txtModuleDesc.
        If Common.GetString(lkProductEdition.EditValue).Trim <> String.Empty Then
            txtModuleDesc.Text = objPdtEdition.GetProductDescription(Common.GetString(lkProductEdition.EditValue))
        End If
    End Sub

    ''' <summary>
    ''' Confirms, runs RebuildCustomerStatement and writes an audit entry only when it returns True.
    ''' </summary>
    Private Sub cmdRebuildCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRebuildCustomer.Click
        Dim dlgResult As DialogResult
        dlgResult = XtraMessageBox.Show(LookAndFeel, "This tool will rebuild the customer statement. It will take very long time to carry out this task. Continue?", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dlgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim boolResult As Boolean = RebuildCustomerStatement()
        If boolResult = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.Default
        SaveAuditTrail(gcnStockCard, auditmodule.OperationSetting, "Rebuild customer statement.", -1, gobjLogin.UserID, "N/A")
    End Sub

    ''' <summary>
    ''' Supplier counterpart of the customer rebuild, with the same early exit on False and the same
    ''' audit step.
    ''' </summary>
    Private Sub cmdRebuildSupplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRebuildSupplier.Click
        Dim dlgResult As DialogResult
        dlgResult = XtraMessageBox.Show(LookAndFeel, "This tool will rebuild the supplier statement. It will take very long time to carry out this task. Continue?", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dlgResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim boolResult As Boolean = RebuildSupplierStatement()
        If boolResult = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        SaveAuditTrail(gcnStockCard, auditmodule.OperationSetting, "Rebuild supplier statement.", -1, gobjLogin.UserID, "N/A")
    End Sub

    ''' <summary>
    ''' Replaces this edition's rows in tblUserScreenLayout with the files in the ScreenLayout
    ''' folder; nothing happens when the folder is missing or empty.
    ''' </summary>
    Private Sub cmdSaveLayoutIntoServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveLayoutIntoServer.Click
        Dim bDetected As Boolean = False
        Dim bUploadSuccess As Boolean = False
        If My.Computer.FileSystem.DirectoryExists(gstrUserFolder & "\ScreenLayout") Then
            If My.Computer.FileSystem.GetFiles(gstrUserFolder & "\ScreenLayout").Count > 0 Then
                bDetected = True
                Me.Cursor = Cursors.WaitCursor

                Using sqlCmd As New SqlCommand
                    gcnStockCard.OpenDB()
                    sqlCmd.Connection = gcnStockCard.DBConnection
                    sqlCmd.CommandTimeout = gintCommandTimeOut
                    ' The subquery selects screen IDs from rows of the same edition, so the delete
                    ' removes every row for gintEditionID, whatever its UserID.
                    sqlCmd.CommandText = "DELETE FROM tblUserScreenLayout WHERE EditionID = " & gintEditionID & " AND ScreenID IN (SELECT ScreenID FROM tblUserScreenLayout WHERE EditionID = " & gintEditionID & ")"
                    sqlCmd.ExecuteNonQuery()

                    For Each filename As String In My.Computer.FileSystem.GetFiles(gstrUserFolder & "\ScreenLayout")
                        Dim strScreenID As String = String.Empty
                        Dim sFileName As String = String.Empty

                        sFileName = Path.GetFileNameWithoutExtension(filename)
                        ' The user ID is removed rather than replaced, so only names that already
                        ' contain a '|' produce two segments and reach the upload.
                        sFileName = sFileName.Replace(gobjLogin.UserID, "")
                        Dim FileSplits() As String = sFileName.Split("|"c)
                        ' Names that give a single segment are ignored.
                        If FileSplits.Length > 1 Then
                            strScreenID = FileSplits(0).Trim
                            ' Split with a char array splits on each of '_', 'd' and 'v'
                            ' separately; "3_dv1" becomes "3", "", "", "1", so the first element
                            ' holds the edition.
                            Dim EditionSplits() As String = FileSplits(1).Trim.Split("_dv".ToCharArray)
                            If EditionSplits.Length > 0 Then
                                ' A leading segment that is not an integer skips the edition check
                                ' and the file is still uploaded; an integer that differs from
                                ' gintEditionID skips the file.
                                If IsInteger(EditionSplits(0).Trim) Then
                                    If gintEditionID <> CInt(EditionSplits(0).Trim) Then
                                        GoTo SkipHere
                                    End If
                                End If
                            End If

                            Dim fStream As New MemoryStream(My.Computer.FileSystem.ReadAllBytes(filename))
                            Dim cBinary As Long = LoadFromBinary(fStream)
                            ' A zero from LoadFromBinary means no row is inserted for this file.
                            If cBinary <> 0 Then
                                ' The connection is reopened here if it is no longer open, because
                                ' the insert needs it.
                                If sqlCmd.Connection.State <> ConnectionState.Open Then sqlCmd.Connection.Open()
                                ' LayoutData takes the Long from LoadFromBinary as a literal, ID
                                ' uses the column default, and screen and user IDs go in as
                                ' parameters.
                                sqlCmd.CommandText = "INSERT INTO tblUserScreenLayout (ID, LayoutData, ScreenID, EditionID, UserID) VALUES(DEFAULT," & cBinary.ToString & ", @ScreenID," & gintEditionID & ", @UserID)"
                                ' The command object is reused for each file, so the previous
                                ' file's parameters must be cleared before adding new ones.
                                sqlCmd.Parameters.Clear()
                                sqlCmd.Parameters.AddWithValue("@ScreenID", strScreenID)
                                sqlCmd.Parameters.AddWithValue("@UserID", gobjLogin.UserID)
                                Dim intExec As Integer = sqlCmd.ExecuteNonQuery
                                ' Any insert that does not affect exactly one row stops the loop;
                                ' the delete and the inserts already run are not undone, since no
                                ' transaction is used.
                                If intExec <> 1 Then
                                    gcnStockCard.CloseDB()
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                                End If
                            End If

SkipHere:
                        End If
                    Next

                    bUploadSuccess = True

                    gcnStockCard.CloseDB()

                    Me.Cursor = Cursors.Default
                End Using
            End If

        End If
    End Sub

    ''' <summary>
    ''' Grid counterpart of the screen upload, writing tblUserGridLayout with GridID in place of
    ''' ScreenID.
    ''' </summary>
    Private Sub cmdSaveGridLayoutIntoServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveGridLayoutIntoServer.Click
        Dim bDetected As Boolean = False
        Dim bUploadSuccess As Boolean = False
        If My.Computer.FileSystem.DirectoryExists(gstrUserFolder & "\GridView") Then
            If My.Computer.FileSystem.GetFiles(gstrUserFolder & "\GridView").Count > 0 Then
                bDetected = True
                Me.Cursor = Cursors.WaitCursor

                Using sqlCmd As New SqlCommand
                    gcnStockCard.OpenDB()
                    sqlCmd.Connection = gcnStockCard.DBConnection
                    sqlCmd.CommandTimeout = gintCommandTimeOut
                    ' As in the screen upload, this removes every tblUserGridLayout row for the
                    ' edition, across all users.
                    sqlCmd.CommandText = "DELETE FROM tblUserGridLayout WHERE EditionID = " & gintEditionID & " AND GridID IN (SELECT GridID FROM tblUserGridLayout WHERE EditionID = " & gintEditionID & ")"
                    sqlCmd.ExecuteNonQuery()

                    For Each filename As String In My.Computer.FileSystem.GetFiles(gstrUserFolder & "\GridView")
                        Dim strScreenID As String = String.Empty
                        Dim sFileName As String = String.Empty

                        sFileName = Path.GetFileNameWithoutExtension(filename)
                        ' Unlike the screen upload, the user ID becomes the separator: with user
                        ' "ADMIN", "gvItemsADMIN3_dv1" becomes "gvItems|3_dv1", giving grid ID
                        ' "gvItems" and edition 3.
                        sFileName = sFileName.Replace(gobjLogin.UserID, "|")
                        Dim FileSplits() As String = sFileName.Split("|"c)
                        If FileSplits.Length > 1 Then
                            strScreenID = FileSplits(0).Trim
                            Dim EditionSplits() As String = FileSplits(1).Trim.Split("_dv".ToCharArray)
                            If EditionSplits.Length > 0 Then
                                If IsInteger(EditionSplits(0).Trim) Then
                                    If gintEditionID <> CInt(EditionSplits(0).Trim) Then
                                        GoTo SkipHere
                                    End If
                                End If
                            End If

                            Dim fStream As New MemoryStream(My.Computer.FileSystem.ReadAllBytes(filename))
                            Dim cBinary As Long = LoadFromBinary(fStream)
                            If cBinary <> 0 Then
                                If sqlCmd.Connection.State <> ConnectionState.Open Then sqlCmd.Connection.Open()
                                sqlCmd.CommandText = "INSERT INTO tblUserGridLayout (ID, LayoutData, GridID, EditionID, UserID) VALUES(DEFAULT," & cBinary.ToString & ", @GridID," & gintEditionID & ", @UserID)"
                                sqlCmd.Parameters.Clear()
                                sqlCmd.Parameters.AddWithValue("@GridID", strScreenID)
                                sqlCmd.Parameters.AddWithValue("@UserID", gobjLogin.UserID)
                                Dim intExec As Integer = sqlCmd.ExecuteNonQuery
                                ' A failed insert ends the upload early, leaving the rows written
                                ' so far in place.
                                If intExec <> 1 Then
                                    Me.Cursor = Cursors.Default
                                    gcnStockCard.CloseDB()
                                    Exit Sub
                                End If
                            End If

SkipHere:
                        End If
                    Next

                    bUploadSuccess = True

                    gcnStockCard.CloseDB()

                    Me.Cursor = Cursors.Default
                End Using
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows the success message, then writes each stored grid layout for the edition into the
    ''' GridView folder under the current user's file name.
    ''' </summary>
    Private Sub cmdLoadGridLayoutFromServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadGridLayoutFromServer.Click
        XtraMessageBox.Show(LookAndFeel, "Successfully load.", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Using sqlCmd As New SqlCommand
            gcnStockCard.OpenDB()
            sqlCmd.Connection = gcnStockCard.DBConnection
            sqlCmd.CommandTimeout = gintCommandTimeOut
            ' Rows of every user for this edition are returned; rows sharing a GridID map to one
            ' file name, so the row read last overwrites the earlier ones.
            sqlCmd.CommandText = "SELECT * FROM tblUserGridLayout WHERE EditionID = " & gintEditionID & " ORDER BY GridID"
            Dim dsSettings As New DataSet
            dsSettings.Tables.Add("GridLayout")
            dsSettings.Tables(0).Load(sqlCmd.ExecuteReader)
            sqlCmd.ExecuteReader.Close()

            Me.Cursor = Cursors.WaitCursor
            For Each dRow As DataRow In dsSettings.Tables(0).Rows
                If dRow.RowState <> DataRowState.Deleted Then
                    Dim strFileName As String = String.Empty
                    ' The language segment is added only when the language is not "en-us": GridID
                    ' "gvItems", user "ADMIN", edition 3 and module "1" give "gvItemsADMIN3_dv1",
                    ' which the grid upload parses back to edition 3.
                    If My.Settings.language <> "en-us" Then
                        strFileName = gobjLogin.UserID & gintEditionID.ToString & "_" & My.Settings.language & "_dv" & My.Settings.package_module
                    Else
                        strFileName = gobjLogin.UserID & gintEditionID.ToString & "_dv" & My.Settings.package_module
                    End If
                    ' GetLayout turns the stored LayoutData value back into bytes; a Nothing or
                    ' empty result writes no file.
                    Dim data As Byte() = GetLayout(CLng(dRow("LayoutData")))
                    If Not data Is Nothing AndAlso data.Length > 0 Then
                        ' The old file is deleted first because FileMode.OpenOrCreate does not
                        ' truncate, so a shorter layout would keep the old trailing bytes.
                        If System.IO.File.Exists(gstrUserFolder & "\GridView\" & dRow("GridID").ToString & strFileName) Then
                            System.IO.File.Delete(gstrUserFolder & "\GridView\" & dRow("GridID").ToString & strFileName)
                        End If
                        ' The folder is created on demand, as a reset may have deleted it.
                        If Not Directory.Exists(gstrUserFolder & "\GridView") Then
                            Directory.CreateDirectory(gstrUserFolder & "\GridView")
                        End If

                        Dim wStream As New System.IO.FileStream(gstrUserFolder & "\GridView\" & dRow("GridID").ToString & strFileName, FileMode.OpenOrCreate)
                        wStream.Write(data, 0, data.Length)
                        wStream.Close()
                    End If
                    data = Nothing
                End If
            Next
            ' The connection is closed only after every row has been written.
            gcnStockCard.CloseDB()
            Me.Cursor = Cursors.Default
        End Using
    End Sub

End Class
