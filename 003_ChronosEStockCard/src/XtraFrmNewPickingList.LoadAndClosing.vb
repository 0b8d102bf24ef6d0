' Handles the picking-list form's load and close. On load, it applies skins and the stored layout
' and grid settings, resets and fills the screen, and sets the screen mode. On a user close with
' unsaved picking details, it asks whether to save, discard or stay. Unless the form was opened
' from a report, a close that goes ahead also closes its tab on the main form. InitGridView hides
' the columns of gv that are listed as excluded in the customize table.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Utility.FX.Conversion
Imports DevExpress.XtraPivotGrid
Imports Chronos.Utility
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Property"
    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
    Public Property SQLFilter() As String
#End Region

#Region "Method - Screen Event"
    Private Sub XtraFrmNewPickingList_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
    End Sub

    ''' <summary>
    ''' Only UserClosing is handled, so closes for any other reason go ahead with no prompt and no
    ''' main-form tab close.
    ''' </summary>
    Private Sub XtraFrmNewPickingList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        If e.CloseReason = CloseReason.UserClosing Then
            If m_dsSalesPickingDetail IsNot Nothing Then
                If m_dsSalesPickingDetail.HasChanges() = True Then
                    ' Button2, which is No (discard), is the default button, so pressing Enter
                    ' does not save.
                    Dim DialogResult As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                    If DialogResult = Windows.Forms.DialogResult.Yes Then
                        ' If the save fails, the close is cancelled so the unsaved edits stay on
                        ' screen.
                        If IsSavedSalesPicking() = False Then
                            e.Cancel = True
                        End If
                    ElseIf DialogResult = Windows.Forms.DialogResult.No Then
                        ' GetChanges returns Nothing when nothing is pending, so RemoveAttachment
                        ' runs only when new attachment rows exist.
                        If tmpDatasetOfNewAttachment IsNot Nothing AndAlso tmpDatasetOfNewAttachment.GetChanges() IsNot Nothing Then
                            Call RemoveAttachment(tmpDatasetOfNewAttachment)
                        End If
                    ElseIf DialogResult = Windows.Forms.DialogResult.Cancel Then
                        e.Cancel = True
                    End If
                End If
            End If

            If m_CallFromReport = True Then
                'If User Click from Report to Create New Picking List, Don't close Other Form
                ' Returns before the main-form tab close below, so that call is skipped on this
                ' path.
                Exit Sub
            End If

            ' e.Cancel is set by a failed save or by choosing Cancel, and in either case the tab
            ' stays open.
            If e.Cancel = False Then
                ModuleUnique.GetInstance.MainForm.XtraTabControlMain_CloseButtonClick(Me, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The look-and-feel and the stored layout and grid settings are applied first. The screen is
    ''' then cleared and refilled, and InitScreenMode runs last with m_ScreenMode and
    ''' m_InitScreenInfo.
    ''' </summary>
    Private Sub XtraFrmNewPickingList_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        Call ApplyModuleRelatedFontColor(lblLine, True, False)
        Call ApplyDefaultSkin(Me)
        Call setActiveBackColor(Me)

        Call ApplyDefaultSkinGridView(gv, gc, True, False)
        Call ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, True)

        'Load Information from DB
        Call ModuleUnique.GetInstance.InitFormDisplayInfoEx(lycMain, FormDisplayID.NEW_PICKING_MODULE, Global.ModuleUnique.GetInstance.GetCurrentLoggedInUser.UserID, ModuleUnique.GetInstance.GetCurrentLoggedInUseCtx)

        Call InitCustomLabel(Example_S8020_NewPickingList)

        'Init the GridView (hide fields)
        Call ModuleUnique.GetInstance.InitGridViewEx(gv, gvName_DEFAULT, ModuleUnique.GetInstance.GetCurrentLoggedInUser.UserID, ModuleUnique.GetInstance.GetCurrentLoggedInUseCtx)

        Call ClearScreen()

        Call InitData()

        Call InitDefaultValue()

        Call InitConvertFromData()

        Call InitScreenMode(m_ScreenMode, m_InitScreenInfo)

        glkCustomer.Focus()

    End Sub

    Private Sub InitGridView(ByRef view As GridView)

        Dim drColumns As DataSet = Common.LookupCustomizeFieldByName(ModuleUnique.GetInstance.DBConnection, CustomizeTable.OUT_R_EXCLUDELIST)
        For Each dr As DataRow In drColumns.Tables(0).Rows
            ' Only excluded-field rows whose DOCTYPE matches the default grid view row ID are
            ' applied.
            If dr(CustomizeColumn.DOCTYPE).ToString = CustomizeRowID.COM_DefaultGridView Then
                ' Field names with no matching column are skipped, so a lookup that finds nothing
                ' is never dereferenced.
                If gv.Columns(dr(CustomizeColumn.FIELDNAME).ToString) IsNot Nothing Then
                    gv.Columns(dr(CustomizeColumn.FIELDNAME).ToString).Visible = False
                    ' The column is also removed from the customization form, so the user cannot
                    ' show it again from there.
                    gv.Columns(dr(CustomizeColumn.FIELDNAME).ToString).OptionsColumn.ShowInCustomizationForm = False
                End If
            End If
        Next
    End Sub

#End Region

End Class
