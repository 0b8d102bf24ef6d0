' Sets up and tears down a purchase order form. Each time the form is activated it applies the
' skin and saved layouts, adds a disabled text field for every custom label record, then clears
' the screen, loads the data and sets the screen mode. On closing it checks for unsaved changes in
' the order dataset and then closes the main window tab. The txtCustom list links the added fields
' to ClearDynamicText, and m_dsPurchaseOrderDetail and m_dtAttachment link the loaded data to the
' close check.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Parameters"
    Public Property FromConvertToInfo() As PurchaseModuleConvertToInfo
    Public Property SQLFilter() As String
#End Region

#Region "Initialize"
    Private Sub XtraFrmPurchaseOrder_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'apply theme
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        Common.ApplyModuleRelatedFontColor(lblLine, True, False)
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkinGridView(gv, gc, True, False)
        Common.ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, True)

        'customize layout
        CustomizeLayout(gv, "", g_CurrentUser.UserID, g_gdicCtrlMapping)

        ' The custom fields are added to lycMain here so that they already exist when
        ' CustomizeLayoutControl applies the saved layout just below.
        Me.InitCustomLabel("")

        CustomizeLayoutControl(lycMain, "", g_CurrentUser.UserID, g_gdicCtrlMapping)

        'get data
        ClearScreen()
        ' The order matters: the screen is cleared, the data and default values are loaded, the
        ' detail is read, and only then does InitScreenMode run on the loaded state.
        InitData()
        InitDefaultValue()
        GetPurchaseDetail(Me)

        InitConvertFromData()

        InitScreenMode(m_ScreenMode, m_InitScreenInfo)
        glkSupplier.Focus()
    End Sub

    Public Sub InitCustomLabel(ByVal customTable As String)
        Dim oCustomInfoOP As New clsCustomInfoOp
        Dim oCustomInfoData As New clsCustomInfoData
        Dim lstCustom As New ArrayList

        oCustomInfoOP.LoadCustomLabel(customTable, g_conn_String)

        For Each oCustomInfoData In oCustomInfoOP.GetCustomInfoList
            Me.AddDynamicText(oCustomInfoData.reserveCol, oCustomInfoData.labelName)
        Next
    End Sub

    ''' <summary>
    ''' Builds a disabled TextEdit whose Name and Tag are the reserve column name, with a localized
    ''' caption. Its layout item goes into HiddenItems, so it is not shown until the layout places
    ''' it. The field is kept in txtCustom.
    ''' </summary>
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
        Dim oLayoutControlItem As New DevExpress.XtraLayout.LayoutControlItem
        Dim oUDF_TextEdit As DevExpress.XtraEditors.TextEdit
        Me.lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {oLayoutControlItem})

        oUDF_TextEdit = New DevExpress.XtraEditors.TextEdit
        oUDF_TextEdit.Name = txtName
        oUDF_TextEdit.Font = System.Windows.Forms.Control.DefaultFont
        oUDF_TextEdit.Tag = txtName
        oLayoutControlItem.Control = oUDF_TextEdit
        oLayoutControlItem.Name = txtLabel
        oLayoutControlItem.Text = g_clsResultSetting.Instance.GetLocalizeText(txtLabel)

        oLayoutControlItem.Control.Enabled = False
        oLayoutControlItem.Control.BackColor = Color.White
        oLayoutControlItem.AppearanceItemCaption.Font = System.Windows.Forms.Control.DefaultFont
        oLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        txtCustom.Add(oUDF_TextEdit)
    End Sub

    ''' <summary>
    ''' Resets every field in txtCustom to an empty string. If the list is empty, nothing happens.
    ''' </summary>
    Public Sub ClearDynamicText()
        Dim txtControl As New DevExpress.XtraEditors.TextEdit


        For Each txtControl In txtCustom
            txtControl.EditValue = String.Empty
        Next

    End Sub
#End Region

#Region "Functions"
    Public Sub InitConvertFromData()

       
    End Sub

#Region "Display Purchase Detail"


    Private Sub XtraFrmPurchaseOrder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' The prompt appears only when the user closes the form and the order dataset has pending
        ' changes. Yes saves the order and keeps the form open if the save fails. No removes the
        ' attachments, but only when the attachment table has changes. Cancel keeps the form open.
        If e.CloseReason = CloseReason.UserClosing Then
            ' check on data changed 
            If Not m_dsPurchaseOrderDetail Is Nothing AndAlso m_dsPurchaseOrderDetail.HasChanges Then

                Dim res As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If res = DialogResult.Yes Then
                    If Not IsSavedPurchaseOrderOK() Then
                        e.Cancel = True

                    End If
                ElseIf res = DialogResult.No Then
                    If Not m_dtAttachment Is Nothing Then
                        If m_dtAttachment.GetChanges Is Nothing Then
                        Else
                            RemoveAttachment(m_dtAttachment)
                        End If
                    End If
                ElseIf res = DialogResult.Cancel Then
                    e.Cancel = True
                End If

            End If
            ' When the form was opened from a report, the method returns before closing the tab.
            If m_CallFromReport Then
                Return
            End If
            ' When there are no changes, the tab is closed without asking.
            If Not e.Cancel Then
                f_XtraMDIMain.XtraTabControlMain_CloseButtonClick(Me, Nothing)
            End If
        End If

    End Sub

#End Region

#End Region
End Class
