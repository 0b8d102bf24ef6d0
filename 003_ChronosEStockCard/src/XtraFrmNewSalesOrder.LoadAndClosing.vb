' Loads and closes a sales order form. On load it applies skins, grid and layout settings, clears
' and initializes the screen, then sets the screen mode and focuses the customer lookup. On a user
' close with unsaved detail changes, it asks whether to save, discard or cancel. Unless the close
' is cancelled or the form came from a report, it then asks the main window to close its tab.
' SearchSODetail binds active sales order detail rows to the transaction list grid through
' m_dsSalesTxnList.
#Region "Imports"
Imports System.Data.SqlClient
#End Region

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared WithEvents so handlers can attach to this button with Handles clauses.
    ''' </summary>
    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton

#Region "Private Enum"

#End Region

#Region "Constants"

#End Region

#Region "Private Members"

#End Region

#Region "Public Property"

    ''' <summary>
    ''' Reads and writes the objConvertToInfo field directly, with no validation.
    ''' </summary>
    Public Property FromConvertToInfo As SalesModuleConvertToInfo
        Get
            Return objConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            objConvertToInfo = value
        End Set
    End Property

    Public Property SQLFilter As String

#End Region

#Region "Methods"

#Region "CE Built-in Function"

    Private Sub XtraFrmNewSalesOrder_FormClosed(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub

    ''' <summary>
    ''' Main Form Closing event
    ''' </summary>
    ''' <param name="sender">The object which raised the event.</param>
    ''' <param name="e">CancelEventArgs que contains the event data.</param>
    ''' <remarks></remarks>
    Private Sub XtraFrmNewSalesOrder_FormClosing(ByVal sender As Object, _
                                             ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only user-initiated closes get the save prompt and the tab cleanup; other close reasons
        ' skip this whole block.
        If e.CloseReason = CloseReason.UserClosing Then
            ' A null detail dataset, or one with no pending changes, closes with no prompt.
            If m_dsSalesOrderDetail IsNot Nothing AndAlso m_dsSalesOrderDetail.HasChanges Then
                ' Button2 is the default, so pressing Enter picks No and discards the changes.
                Dim myDialogResult As DialogResult = XtraMessageBox.Show(LookAndFeel, _
                                                                         My.Resources.Msg_COM_DISCARD, _
                                                                         My.Resources.Msg_Title_QUES, _
                                                                         MessageBoxButtons.YesNoCancel, _
                                                                         MessageBoxIcon.Question, _
                                                                         MessageBoxDefaultButton.Button2)
                If myDialogResult = Windows.Forms.DialogResult.Yes Then 'Save
                    ' The form stays open with its edits if the save does not report success.
                    If IsSavedSalesOrder() = False Then e.Cancel = True
                ElseIf myDialogResult = Windows.Forms.DialogResult.No Then
                    ' On discard, attachments are removed only when the attachment dataset exists
                    ' and GetChanges returns pending rows.
                    If m_dsAttachmentChanges IsNot Nothing AndAlso m_dsAttachmentChanges.GetChanges IsNot Nothing Then
                        RemoveAttachment(m_dsAttachmentChanges)
                    End If
                ElseIf myDialogResult = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If

            ' A form opened from a report returns without touching the main window's tabs.
            If m_CallFromReport Then
                Exit Sub
            ElseIf e.Cancel Then

            Else
                ' Runs only when the close went ahead, passing this form as sender and no event
                ' args.
                mdlPublic.g_form_main.XtraTabControlMain_CloseButtonClick(Me, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Main Form Load
    ''' </summary>
    ''' <param name="sender">The object which raised the event.</param>
    ''' <param name="e">EventArgs que contains the event data.</param>
    ''' <remarks></remarks>
    Private Sub XtraFrmNewSalesOrder_Load(ByVal sender As Object, _
                                      ByVal e As System.EventArgs)
        Dim s_ControlName As String
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        'Controls Backcolor/Forecolor
        ApplyModuleRelatedFontColor(lblLine, True)

        Call ApplyDefaultSkin(Me)
        Call setActiveBackColor(Me)

        ApplyDefaultSkinGridView(gv, gc)
        ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True)

        ' Restores the item line grid settings saved for the current user and business.
        Call mGetGridSetting(gv, strFTN_TXN_ITEM_LINE, g_User.UserID, g_BusinessId)

        'Build Custom Label 
        s_ControlName = strFTN_TXN_ORD_HDR
        ' Custom labels and the saved layout both use the order header key, so labels exist before
        ' the layout is restored.
        InitCustomLabel(s_ControlName)
        Call mGetLayoutSetting(lycMain, strFTN_TXN_ORD_HDR, g_User.UserID, g_BusinessId)

        ' Screen setup runs after skins and layout are restored. InitScreenMode comes last and
        ' receives the mode and info fields.
        ClearScreen()
        InitData()
        InitDefaultValue()
        InitConvertFromData()

        InitScreenMode(m_ScreenMode, m_InitScreenInfo)

        glkCustomer.Focus()

    End Sub

    Private Sub SearchSODetail()
        'Get sales order detail
        Dim sc As New clsNewSalesOrder.SearchSalesOrderCriteria
        ' Only the status criterion is set, so the query asks for status "A" rows.
        sc.strStatus = "A"
        Dim clsSO As New clsNewSalesOrder(g_strCon)
        Dim ds As DataSet = clsSO.GetSalesOrderDetail(g_BusinessId, sc)

        ' If the query returns nothing or lacks the detail table, the current list and grid
        ' binding stay as they were.
        If ds IsNot Nothing AndAlso ds.Tables.Contains(strFTN_TXN_DET) Then
            m_dsSalesTxnList.Tables.Clear()
            ' The table is copied because a DataTable can belong to only one DataSet, and the
            ' original still belongs to ds.
            Dim SO As DataTable = ds.Tables(strFTN_TXN_DET).Copy()

            m_dsSalesTxnList.Tables.Add(SO)

            Dim myMgrTable As DataViewManager
            Dim SODv As DataView

            myMgrTable = New DataViewManager(m_dsSalesTxnList)
            SODv = myMgrTable.CreateDataView(m_dsSalesTxnList.Tables(strFTN_TXN_DET))

            ' Clearing DataSource drops the old binding before the new view is assigned.
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = SODv
            ' Grid settings load after binding, so they apply to the columns of the new source.
            Call mGetGridSetting(GridViewTxnList, strFTN_TXN_LIST, g_User.UserID, g_BusinessId)

            ' Set after the settings load, so this caption replaces any saved caption for the
            ' transaction number column.
            GridViewTxnList.Columns(strTXN_FLD_TXN_NO).Caption = g_dicItemMasterFields(strTXN_MST_FLD_TXN_NO)

        End If

        clsSO = Nothing

    End Sub

#End Region

#End Region

End Class
