' Handles the opening and closing of a setup form that edits a field dataset supplied by the
' caller. On load it skins the form, restores this user's saved layouts for the layout control and
' both grids, and localizes the form. It then accepts pending dataset changes, so only edits made
' afterwards count. When the form closes, the user can accept, discard or stay if that dataset has
' changes, and once the form has closed the current layouts are saved back for the user.
Imports DevExpress.XtraBars.Docking
Imports Chronos.Localization
Imports System
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports System.Resources
Imports Chronos.EStockCard.InventoryBinPrint
Imports Chronos.Shared
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraLayout
Imports System.Windows.Forms
Imports eStockCardCustomReport

Partial Public Class XtraFrmStorageAddInfoSetupScreen
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents layoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents sbCustomization As DevExpress.XtraEditors.SimpleButton
    Private WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Private WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Private WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Private WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents emptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents layoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem

#Region "Variables to call outside the form"

    ''' <summary>
    ''' The caller must set these before the form loads. dsSelectedField is read without a null
    ''' check on load and on closing, and TableName is the key under which both grid layouts are
    ''' stored.
    ''' </summary>
    Public Property TableName As String
    Public Property LayoutControlChangesList As Hashtable
    Public Property dsSelectedField As DataSet

#End Region

#Region "Buttons Clicks"

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The pending layout changes are cleared first. Close then raises FormClosing, which still
        ' asks the user if dsSelectedField holds edits.
        LayoutControlChangesList.Clear()
        Close()
    End Sub

#End Region

#Region "Form Events"

#Region "Form Closied"

    Private Sub frmStorageAddInfoSetupScreen_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' This runs only if FormClosing was not cancelled. Layouts are stored per user ID, and
        ' both grids use the same TableName key that Load reads them back with.
        clsUserLayoutManagment.SaveLayoutToDatabase(LayoutControl2, clsGBSTable.frmStorageAddInfoSetupScreen, dbSettings.CurrentUser.UserID, dbSettings.sSQLConnectionString)
        clsUserLayoutManagment.SaveLayoutGridToDatabase(GridViewSelectedField, TableName, dbSettings.CurrentUser.UserID, dbSettings.sSQLConnectionString)
        clsUserLayoutManagment.SaveLayoutGridToDatabase(GridViewAvailableField, TableName, dbSettings.CurrentUser.UserID, dbSettings.sSQLConnectionString)
    End Sub

    Private Sub frmStorageAddInfoSetupScreen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If dsSelectedField.HasChanges Then
            Dim dlgResult As DialogResult
            ' Button2 makes No the default button, so pressing Enter discards the changes.
            dlgResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If dlgResult = DialogResult.Yes Then
                ' Yes is routed through the Accept button's handler, as if that button had been
                ' clicked.
                cmdAccept_Click(Me, Nothing)
            ElseIf dlgResult = DialogResult.No Then
                ' No drops the layout change list, which is null-checked here, and every
                ' uncommitted row edit.
                If Not LayoutControlChangesList Is Nothing Then LayoutControlChangesList.Clear()
                dsSelectedField.RejectChanges()
            ElseIf dlgResult = DialogResult.Cancel Then
                ' Cancel keeps the form open, so FormClosed and its layout saves do not run.
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region "Form Open"

    Private Sub frmStorageAddInfoSetupScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)

        ApplyDefaultSkinGridView(GridViewSelectedField, GridCtrlSelected, False, False)
        ApplyDefaultSkinGridView(GridViewAvailableField, GridCtrlAll, False, False)

        clsUserLayoutManagment.ApplyLayoutGridFromDatabase(GridViewSelectedField, TableName, dbSettings.CurrentUser.UserID, dbSettings.sSQLConnectionString)
        clsUserLayoutManagment.ApplyLayoutGridFromDatabase(GridViewAvailableField, TableName, dbSettings.CurrentUser.UserID, dbSettings.sSQLConnectionString)

        ' The Boolean result chooses the localization mode below and decides whether the padding
        ' flag stays set.
        Dim customization As Boolean = clsUserLayoutManagment.ApplyLayoutFromDatabase(LayoutControl2, clsGBSTable.frmStorageAddInfoSetupScreen, dbSettings.CurrentUser.UserID, dbSettings.sSQLConnectionString)

        LabelUI()
        CommandUI()
        ' The customization dialog's save and restore paths are the layout database path with the
        ' form's key appended directly, with no separator added.
        LayoutControl2.OptionsCustomizationForm.DefaultRestoreDirectory = dbSettings.LayoutDatabase & clsGBSTable.frmStorageAddInfoSetupScreen
        LayoutControl2.OptionsCustomizationForm.DefaultSaveDirectory = dbSettings.LayoutDatabase & clsGBSTable.frmStorageAddInfoSetupScreen


        ' The padding upgrade runs after the saved layout has been applied. Trace: on a first load
        ' the flag is False, so the upgrade runs and the flag becomes True; if customization is
        ' False, the Else branch resets the flag, so the upgrade repeats on each load until a
        ' saved layout applies.
        If Not My.Settings.UpgStorageAddInfoSetupScreenPad Then
            clsUpgradePadding.UpgradePad(LayoutControl2, LCIList)
            My.Settings.UpgStorageAddInfoSetupScreenPad = True
        End If

        If customization Then
            Dim Custom_Local As New clsChronosLocalization(Me, True)
            Custom_Local.Localize()
        Else
            If My.Settings.UpgStorageAddInfoSetupScreenPad Then My.Settings.UpgStorageAddInfoSetupScreenPad = False
            Dim local As New clsChronosLocalization(Me, False)
            local.Localize()
        End If

        ' Everything loaded so far is marked unchanged, so HasChanges in FormClosing only sees
        ' edits made while the form is open.
        dsSelectedField.AcceptChanges()

    End Sub

#End Region

#End Region

End Class
