' Sets up the goods return form when it loads and guards it when the user closes it. Loading
' applies skins and saved layouts, builds read-only custom text fields from stored label
' definitions, then initialises data and screen mode. The custom fields are added to the layout
' control's hidden items and kept in txtCustom, so ClearDynamicText can blank them later. On a
' user close, unsaved detail changes trigger a save, discard or cancel prompt before the main tab
' is closed.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

#End Region
    Public Property FromConvertToInfo As PurchaseModuleConvertToInfo

    ''' <summary>
    ''' Only user-initiated closes are handled. Yes tries to save and keeps the form open if saving
    ''' fails. No discards the changes and passes the attachment table to RemoveAttachment when it
    ''' has pending changes. Cancel keeps the form open.
    ''' </summary>
    Private Sub XtraFrmGoodsReturn_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason = CloseReason.UserClosing Then
            If m_dsGoodsReturnDetail IsNot Nothing AndAlso m_dsGoodsReturnDetail.HasChanges() Then
                Dim result As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If result = DialogResult.Yes Then
                    If Not IsSavedGoodsReturnOK() Then
                        e.Cancel = True
                    End If
                ElseIf result = DialogResult.No Then
                    If m_dtAttachment IsNot Nothing AndAlso m_dtAttachment.GetChanges() IsNot Nothing Then
                        RemoveAttachment(m_dtAttachment)
                    End If
                ElseIf result = DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If
            ' When opened from a report, the form closes without calling the main window's
            ' tab-close handler.
            If m_CallFromReport Then
                Return
            End If
            ' The tab-close handler runs only if the close was not cancelled above.
            If Not e.Cancel Then
                ModGlobal.g_App.MainForm.XtraTabControlMain_CloseButtonClick(Me, Nothing)
            End If
        End If
    End Sub

    Private Sub XtraFrmGoodsReturn_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        BarAndDockingController1.LookAndFeel.SkinName = Common.g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        Common.ApplyModuleRelatedFontColor(lblLine, True, False)
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        ' Three grids are skinned; only gv and gvNonInventory get a saved layout loaded.
        Common.ApplyDefaultSkinGridView(gv, gc, True, False)
        Common.ApplyDefaultSkinGridView(gvNonInventory, gcNonInventory, True, False)
        Common.ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, True)
        ModGlobal.g_App.LoadGridLayout(gv, "", ModGlobal.g_App.UserInfo.UserID, ModGlobal.g_App.LayoutConnectionString)
        ModGlobal.g_App.LoadGridLayout(gvNonInventory, "", ModGlobal.g_App.UserInfo.UserID, ModGlobal.g_App.LayoutConnectionString)
        ' Custom items are added to lycMain before its saved layout is loaded, so they already
        ' exist when that layout is applied.
        InitCustomLabel("")
        ModGlobal.g_App.LoadLayoutControl(lycMain, "", ModGlobal.g_App.UserInfo.UserID, ModGlobal.g_App.LayoutConnectionString)
        ' ClearScreen runs before data and default values are set. InitScreenMode runs last, using
        ' m_ScreenMode and m_InitScreenInfo.
        ClearScreen()
        InitData()
        InitDefaultValue()
        InitConvertFromData()
        InitScreenMode(m_ScreenMode, m_InitScreenInfo)
        AddHandler glkSerial.Enter, AddressOf glkSerial_Enter
        glkSupplier.Focus()
    End Sub

    ''' <summary>
    ''' Each label definition loaded for customTable yields one text field through AddDynamicText.
    ''' Load passes an empty table name.
    ''' </summary>
    Public Sub InitCustomLabel(ByVal customTable As String)
        Dim objCustomOp As New clsCustomInfoOp
        Dim objCustomData As New clsCustomInfoData
        objCustomOp.LoadCustomLabel(customTable, ModGlobal.g_App.ConnectionString)
        For Each objCustomData In objCustomOp.GetCustomInfoList()
            AddDynamicText(objCustomData.reserveCol, objCustomData.labelName)
        Next
    End Sub

    ''' <summary>
    ''' The editor is named and tagged with the reserved column name. The layout item is named with
    ''' the raw label but captioned with its localized text. The field is disabled and starts among
    ''' the hidden items.
    ''' </summary>
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
        Dim lciCustom As New DevExpress.XtraLayout.LayoutControlItem
        Dim txtDynamic As DevExpress.XtraEditors.TextEdit
        lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lciCustom})
        txtDynamic = New DevExpress.XtraEditors.TextEdit
        txtDynamic.Name = txtName
        txtDynamic.Font = Control.DefaultFont
        txtDynamic.Tag = txtName
        lciCustom.Control = txtDynamic
        lciCustom.Name = txtLabel
        lciCustom.Text = ModGlobal.g_App.Localizer.GetLocalizeText(txtLabel)
        lciCustom.Control.Enabled = False
        lciCustom.Control.BackColor = Color.White
        lciCustom.AppearanceItemCaption.Font = Control.DefaultFont
        lciCustom.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtCustom.Add(txtDynamic)
    End Sub

    ''' <summary>
    ''' Sets every tracked custom editor to an empty string; the editors themselves stay in the
    ''' layout.
    ''' </summary>
    Public Sub ClearDynamicText()
        Dim txtDynamic As New DevExpress.XtraEditors.TextEdit
        For Each txtDynamic In txtCustom
            txtDynamic.EditValue = String.Empty
        Next
    End Sub

End Class
