' Opens modal editors for racks and fixed items on the location map of the selected tab, handing
' each editor the shared dsLocation dataset plus the grid view or canvas objects it needs. Racks
' go through XtraFrmLocationRackEditing, and fixed items go through XtraFrmLocationProperties,
' whose TableMode is picked from the grid selection. Each dialog is disposed once it closes.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports Chronos.CPM.Controls
Imports Chronos.CPM.ToolBox

Imports Chronos.CPM


Partial Public Class XtraFrmLocationMaintenance
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdRacking_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmEdit As XtraFrmLocationRackEditing

        Dim racking As PTextBox = Nothing
        Dim arrow As PLine = Nothing

        ' A rack is preset only when the selected canvas item is a PTextBox; otherwise racking
        ' stays Nothing and the loop below finds no arrow.
        If TypeOf LocationMap.GetSelectedCanvas.Selected Is PTextBox Then
            racking = TryCast(LocationMap.GetSelectedCanvas.Selected, PTextBox)
        End If

        ' The rack's arrow is the first line whose Name equals the rack's text, so a rack labelled
        ' A1 pairs with a line named A1.
        For Each l As PLine In LocationMap.GetSelectedCanvas.Lines
            If racking IsNot Nothing AndAlso l.Name = racking.Text Then
                arrow = l
                Exit For
            End If
        Next

        frmEdit = New XtraFrmLocationRackEditing
        frmEdit.StartPosition = FormStartPosition.CenterScreen

        frmEdit.dsLocation = dsLocation
        frmEdit.TableMode = DataState.NEW_MODE
        frmEdit.Racking = racking
        frmEdit.LocationName = LocationMap.XtraTabCtrlLocation.SelectedTabPage.Text
        frmEdit.RackingArrow = arrow
        frmEdit.ShowDialog()
        ' The view is reloaded after the modal dialog returns, whatever its outcome.
        RefreshData()
        frmEdit.Dispose()
    End Sub

    Private Sub cmdFixedItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFixedItem.Click

        Dim frmEdit As XtraFrmLocationProperties

        ' The edition lock stops the command only when ShowEditionLockMsg returns True; on False
        ' the editor still opens.
        If eProduct.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoFixedItemSet) Then
            If eProduct.ShowEditionLockMsg(LookAndFeel) Then
                Return
            End If
        End If

        ' With no rack text boxes on the canvas, an error message is shown instead of the editor.
        If LocationMap.GetSelectedCanvas.TextBoxes.Count > 0 Then
            frmEdit = New XtraFrmLocationProperties
            frmEdit.StartPosition = FormStartPosition.CenterScreen
            frmEdit.WindowState = FormWindowState.Normal
            frmEdit.dsLocation = dsLocation

            ' No selected grid row means a new fixed item; any selection means editing. Both
            ' branches pass the same grid view and rack collection.
            If GridViewLocation.GetSelectedRows.Length = 0 Then
                frmEdit.TableMode = DataState.NEW_MODE
                frmEdit.LocationGridView = GridViewLocation
                frmEdit.RackingCollection = LocationMap.GetSelectedCanvas.TextBoxes
            Else
                frmEdit.TableMode = DataState.EDIT_MODE
                frmEdit.LocationGridView = GridViewLocation
                frmEdit.RackingCollection = LocationMap.GetSelectedCanvas.TextBoxes
            End If

            frmEdit.ShowDialog()
            GoToSpecificEditingRow(GridViewLocation.FocusedRowHandle)
            frmEdit.Dispose()

        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOCATION_MUST_HAVE_LOC_BEFORE_ASSGIN_FIX, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
    End Sub

    Private Sub cmdRemoveFixedItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemoveFixedItem.Click
        Dim frmEdit As XtraFrmLocationProperties

        ' Deletion needs a selected grid row and at least one fixed item row; otherwise nothing
        ' happens.
        If GridViewLocation.GetSelectedRows.Length = 0 OrElse dsLocation.Tables(TB_FIXED_ITEM).Rows.Count <= 0 Then
            Exit Sub
        End If

        frmEdit = New XtraFrmLocationProperties
        frmEdit.StartPosition = FormStartPosition.CenterScreen
        frmEdit.WindowState = FormWindowState.Normal
        frmEdit.dsLocation = dsLocation
        frmEdit.TableMode = DataState.DELETE_MODE
        frmEdit.LocationGridView = GridViewLocation
        frmEdit.RackingCollection = LocationMap.GetSelectedCanvas.TextBoxes
        ' Unlike the add and edit path, no refresh or refocus follows this dialog.
        frmEdit.ShowDialog()
        frmEdit.Dispose()
    End Sub

End Class
