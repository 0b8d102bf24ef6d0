' Handles the cash sales order form's load and close behaviour and its extra custom-field editors.
' On load, it applies skin and user settings and builds disabled text editors from the custom
' label definitions. It then runs clearing, initialisation, detail loading, conversion data and
' screen mode setup in a fixed sequence. On a user close with unsaved detail changes, it asks
' whether to save, discard or cancel. Every custom editor is kept in txtCustom so they can all be
' blanked together.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Partial Public Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton

#Region "Set Properties"

    ''' <summary>
    ''' Read through its backing field _FromConvertToInfo by InitConvertFromData during load, so it
    ''' has to be assigned before the form loads.
    ''' </summary>
    Public Property FromConvertToInfo As SalesModuleConvertToInfo

#End Region

    Private Sub XtraFrmSalesOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub

    Private Sub XtraFrmSalesOrder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only a user-initiated close prompts and closes the main tab; other close reasons skip
        ' all of this.
        If e.CloseReason = CloseReason.UserClosing Then
            If Not m_dsCashSalesOrderDetail Is Nothing Then
                If m_dsCashSalesOrderDetail.HasChanges = True Then
                    Dim DResult As System.Windows.Forms.DialogResult
                    'Check here if can update 
                    DResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                    If DResult = Windows.Forms.DialogResult.Yes Then
                        ' Yes tries to save, and a failed save keeps the form open.
                        If Not IsSavedCashSalesOrder(False) Then
                            e.Cancel = True
                        End If
                    End If
                    If DResult = Windows.Forms.DialogResult.No Then
                        ' No discards the changes, and attachments are removed only when the
                        ' header data holds pending changes.
                        If m_htCashSalesHeaderAdd IsNot Nothing AndAlso m_htCashSalesHeaderAdd.GetChanges IsNot Nothing Then
                            RemoveAttachment(m_htCashSalesHeaderAdd)
                        End If
                    End If
                    If DResult = Windows.Forms.DialogResult.Cancel Then
                        e.Cancel = True
                    End If
                End If
            End If
            ' A form opened from a report leaves the main tab alone; otherwise the tab is closed
            ' only if no branch above cancelled the close.
            If m_CallFromReport Then
            Else
                If e.Cancel = False Then
                    gMainFormHandle.XtraTabControlMain_CloseButtonClick(Me, Nothing)
                End If
            End If
        End If

    End Sub

    Private Sub XtraFrmCashSalesOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Apply Skin setting
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        Common.ApplyModuleRelatedFontColor(lblline, True, False)
        'Apply Skin setting
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkinGridView(gv, gc, True, False)
        Common.ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, True)
        setCurrentUser(gv, "6952", g_CurrentUser.UserID, INT_CurrUserRole)
        InitCustomLabel("SL_Delivery_Header")
        setCurrentUser(lycMain, "6952", g_CurrentUser.UserID, INT_CurrUserRole)

        ClearScreen()
        InitData()
        InitDefaultValue()

        ' Get Details
        GetCashSalesDetails(Me)
        ' Runs after details are loaded and before the screen mode is applied.
        InitConvertFromData()

        InitScreenMode(m_ScreenMode, m_InitScreenInfo)

        glkCustomer.Focus()
    End Sub
    ''' <summary>
    ''' Loads the label definitions for the given table within the sales module table and adds one
    ''' hidden custom field for each definition returned.
    ''' </summary>
    Public Sub InitCustomLabel(ByVal customTable As String)
        Dim ListOfLabel As ArrayList
        Dim Op As New clsCustomInfoOp
        Dim data As New clsCustomInfoData

        ListOfLabel = New ArrayList
        Op.LoadCustomLabel(customTable, g_SalesModuleTable)
        For Each data In Op.GetCustomInfoList
            AddDynamicText(data.reserveCol, data.labelName)
        Next
    End Sub

    ''' <summary>
    ''' Wraps a disabled editor, named and tagged with the reserve column, in a hidden layout item
    ''' captioned with the localized label, and registers it in txtCustom for ClearDynamicText.
    ''' </summary>
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
        Dim lb As New LayoutControlItem
        Me.lycMain.HiddenItems.AddRange(New BaseLayoutItem() {lb})

        Dim txt As New DevExpress.XtraEditors.TextEdit
        txt.Name = txtName
        txt.Font = System.Windows.Forms.Control.DefaultFont
        txt.Tag = txtName

        lb.Control = txt
        lb.Name = txtLabel
        lb.Text = g_clsLocalize.GetLocalizeText(txtLabel)
        lb.Control.Enabled = False
        lb.Control.BackColor = Color.White
        lb.AppearanceItemCaption.Font = System.Windows.Forms.Control.DefaultFont
        lb.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtCustom.Add(txt)

    End Sub
    ''' <summary>
    ''' Blanks every editor registered through AddDynamicText.
    ''' </summary>
    Public Sub ClearDynamicText()
        Dim txt As New DevExpress.XtraEditors.TextEdit
        For Each txt In txtCustom
            txt.EditValue = String.Empty
        Next
    End Sub

    ''' <summary>
    ''' Writes a running number into column "no" of the first table, skipping deleted rows.
    ''' currentrow is ByRef so numbering continues across calls; for example, starting at 1 with
    ''' rows live, deleted, live, the live rows get 1 and 2, and currentrow ends at 3.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In ds.Tables(0).Rows
                If dr.RowState <> DataRowState.Deleted Then
                    dr("no") = currentrow
                    currentrow += 1
                End If
            Next
        End If
    End Sub

    Public Sub InitConvertFromData()
        ' Acts only when the conversion is not yet marked done, and needs FromConvertToInfo to be
        ' set.
        If Not _FromConvertToInfo.AlreadyConvert Then
            Dim strFromType As String = _FromConvertToInfo.FromType
        End If
    End Sub
End Class
