' Prepares the general code and description editor before it appears. The load handler applies the
' skin and colour and builds the controls. It then sets the caption, code and description from the
' focused row according to the action mode, and renames the labels and sets the group caption
' according to the lookup kind. The saved layout is restored under the lookup kind, user and
' database, and the same key is used to save it on closing. Leaving the code box runs a
' duplicate-code check that depends on the same mode and row.
Imports System.Windows.Forms

Imports System.ComponentModel
Imports DevExpress.Utils


Partial Public Class XtraFrmGeneralEditor
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Action mode compared as a literal in setFormControls and ValidateNewRecord; the default
    ''' "nothing" matches no branch, so the caption and boxes keep their designer values.
    ''' </summary>
    Private strItemAction As String = "nothing"
    ''' <summary>
    ''' Lookup kind that picks the label names and group caption and keys the saved layout; an empty
    ''' value matches no lookup branch.
    ''' </summary>
    Private strLookupKind As String = String.Empty
    ''' <summary>
    ''' Row being modified or reused; its "Code" and "Desc" fill the boxes, and its code is compared
    ''' with the typed code during validation.
    ''' </summary>
    Private drFocused As DataRow
    Private atv As Boolean = False
    Private atw As DataSet = New DataSet()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Init Form"

    ''' <summary>
    ''' Runs from LoadForm after InitControls and before the saved layout is restored and localized.
    ''' </summary>
    Private Sub setFormControls()

        If strItemAction = "item_new" Then
            Me.Text = My.Resources.String_FrmGeneralEditor_New_Entry_Text
        ElseIf strItemAction = "item_modify" Then
            Me.Text = My.Resources.String_FrmGeneralEditor_Modify_Entry_Text
            If Not drFocused Is Nothing Then
                Me.txtCode.Text = drFocused("Code").ToString
                Me.txtDesc.Text = drFocused("Desc").ToString
            End If
            ' The code box is locked only when the row supplied a non-blank code; with no row or a
            ' blank code it stays editable so a code can still be typed.
            If txtCode.Text.Trim <> String.Empty Then
                txtCode.Enabled = False
            End If
            LoadReserveColumns()
        ElseIf strItemAction = "item_new_auto" Then
            Me.Text = My.Resources.String_FrmGeneralEditor_New_Entry_Text
            If Not drFocused Is Nothing Then
                Me.txtCode.Text = drFocused("Code").ToString
                Me.txtDesc.Text = drFocused("Desc").ToString
            End If
            ' In auto-new mode a prefilled code is left enabled, so the proposed code can still be
            ' changed.
            If txtCode.Text.Trim <> String.Empty Then
                txtCode.Enabled = True
            End If
            LoadReserveColumns()
        ElseIf strItemAction = "item_deleted_reuse" Then
            Me.Text = My.Resources.String_FrmGeneralEditor_Reuse_Entry_Text
            If Not drFocused Is Nothing Then
                txtCode.Text = drFocused("Code").ToString
                txtDesc.Text = drFocused("Desc").ToString
            End If
            If txtCode.Text.Trim <> String.Empty Then
                txtCode.Enabled = False
            End If
            LoadReserveColumns()
        End If

        If strLookupKind = "Packing" Then
            ' The labels' Name properties are replaced here, not their displayed text.
            lblCode.Name = "PACKING_CODE"
            lbldesc.Name = "PACKING_DSC"

            grpBox.Text = My.Resources.String_FrmGeneralEditor_Packing_Code_Desc_Text

        ElseIf strLookupKind = "TxnTask" Then
            lblCode.Name = "TXNTASK_CODE"
            lbldesc.Name = "TXNTASK_DESC"

            grpBox.Text = My.Resources.String_FrmGeneralEditor_Txn_Task_Desc_Text

        ElseIf strLookupKind = "Unit" Then
            lblCode.Name = "UOM"
            lbldesc.Name = "UOM_DESC"

            grpBox.Text = My.Resources.String_FrmGeneralEditor_UOM_Code_Desc_Text

        ElseIf strLookupKind = "ItemCategory" Then
            lblCode.Name = "ITEM_CATEGORY"
            lbldesc.Name = "ITEM_CATEGORY_DESC"

            grpBox.Text = My.Resources.String_FrmGeneralEditor_ItemCategory_Code_Desc_Text

        ElseIf strLookupKind = "ItemGroup" Then
            lblCode.Name = "ITEM_GROUP"
            lbldesc.Name = "ITEM_GROUP_DESC"

            grpBox.Text = My.Resources.String_FrmGeneralEditor_ItemGrp_Code_Desc_Text

        ElseIf strLookupKind = "ItemSelectionType" Then
            lblCode.Name = "SEL_TYPE"
            lbldesc.Name = "SEL_DESC"

            ' These two group captions are literal text, unlike the other kinds, which read theirs
            ' from resources.
            grpBox.Text = "Item Selection Code & Description"

        ElseIf strLookupKind = "ItemClassification" Then
            lblCode.Name = "ITEM_CLASSIFICATION"
            lbldesc.Name = "DESCRIPTION"

            grpBox.Text = "Item Classification Code/Desc"

        End If
    End Sub

#End Region

#Region "General Use Function"
    Private Sub XtraFrmGeneralEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolTipGeneral.HideHint()

        ' Saves under the same lookup kind, user and database key that LoadForm restores, so each
        ' lookup kind keeps its own layout per user and database.
        SaveUILayout(Me.LayoutControlGeneralEditor, strLookupKind, gCurrUser.UserID, gDBName)
    End Sub
#End Region

#Region "Form Event"

    Private Sub LoadForm(ByVal c As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Tooltips come from resources only when the language setting is not "English"; otherwise
        ' the designer values stay.
        If My.Settings.language <> "English" Then
            sbCustomization.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            sbCustomization.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)

        InitControls()
        setFormControls()

        Dim isChronosLayout As Boolean = RestoreUILayout(Me.LayoutControlGeneralEditor, strLookupKind, gCurrUser.UserID, gDBName)

        ' A restored layout is localized with True; otherwise the padding flag is cleared first
        ' and localization runs with False.
        If isChronosLayout Then
            Dim oChronosLocalization As New clsChronosLocalization(Me, True)
            oChronosLocalization.Localize()
        Else
            ' Clearing the flag makes the padding upgrade at the end of this method run whenever
            ' no saved layout was restored.
            If My.Settings.UpgGeneralEditorPad = True Then My.Settings.UpgGeneralEditorPad = False

            'Localize form
            Dim oChronosLocalization1 As New clsChronosLocalization(Me, False)
            oChronosLocalization1.Localize()
        End If

        'Localize the DateTimePicker & Adjust the size of Calendar to fit the screen
        ChronosLocalizeDateTimePicker_Position(Me.reserve_col11.DateTime, Me.reserve_col11)
        ChronosLocalizeDateTimePicker_Position(Me.reserve_col12.DateTime, Me.reserve_col12)

        ' Only administrators can open the layout customization.
        If IsAdministrator(gCurrUser) Then
            Me.sbCustomization.Enabled = True
        Else
            Me.sbCustomization.Enabled = False
        End If

        Me.LayoutControlGeneralEditor.OptionsCustomizationForm.DefaultRestoreDirectory = gAppPath & "Layout"
        Me.LayoutControlGeneralEditor.OptionsCustomizationForm.DefaultSaveDirectory = gAppPath & "Layout"
        Me.LayoutControlGeneralEditor.OptionsCustomizationForm.ShowPropertyGrid = True

        ' The padding upgrade runs while the flag is False and then sets it True, so later loads
        ' skip it until the flag is cleared again.
        If My.Settings.UpgGeneralEditorPad = False Then
            clsUpgradePadding.UpgradePad(LayoutControlGeneralEditor, SplitterItem1)
            My.Settings.UpgGeneralEditorPad = True
        End If

    End Sub

    Private Sub Shown_Form(ByVal c As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.LayoutControlGeneralEditor.Focus()


    End Sub
    Private Sub ValidateNewRecord(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Validated

        ' New entries are always checked in "item_new", but in "item_new_auto" only when a code
        ' was typed. A -1 result from CheckIfDuplicateCode counts as a duplicate: a hint appears
        ' and focus goes back to the code box.
        If strItemAction = "item_new" Or (strItemAction = "item_new_auto" AndAlso txtCode.Text.Trim <> String.Empty) Then
            If CheckIfDuplicateCode() = -1 Then
                Me.ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtCode, ToolTipLocation.RightBottom)
                Me.txtCode.Focus()
            End If
        ElseIf strItemAction = "item_modify" Or (strItemAction = "item_deleted_reuse" AndAlso txtCode.Text.Trim <> String.Empty) Then
            If Not drFocused Is Nothing Then
                ' Modify and reuse check only a changed code, so keeping the row's own code never
                ' reports itself: row "A1" typed "A1" skips the check, typed "A2" runs it.
                If drFocused("Code").ToString <> txtCode.Text.Trim Then
                    If CheckIfDuplicateCode() = -1 Then
                        Me.ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtCode, ToolTipLocation.RightBottom)
                        Me.txtCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub

#End Region

End Class
