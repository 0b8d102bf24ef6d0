' Handles the load and close life cycle of a purchase bill form, along with custom text fields and
' row numbering. On load it applies skins and clears the screen, then runs data setup, defaults
' and convert-from handling. It fetches detail only when a non-blank SQL filter is set, then
' applies the screen mode and the saved layouts. On a user close with unsaved dataset changes it
' asks whether to save, discard or cancel. Discarding removes attachments for a changed receipt
' table, and a close that goes through tells the main tab control unless the form was opened from
' a report.
#Region " Imports "

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports eStockCardCustomReport

#End Region

Partial Public Class XtraFrmPurchaseBill
	Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

#End Region

#Region "   Variables        "

	''' <summary>
	''' Receipt table whose pending changes decide whether attachments are removed when the user
	''' discards on close.
	''' </summary>
	Private m_dtPurchaseBillReceipt As DataTable
#End Region

#Region "   Variables        "
#End Region

	''' <summary>
	''' InitConvertFromData reads AlreadyConvert and FromType from this during load, so assign it
	''' through FromConvertToInfo before the form loads.
	''' </summary>
	Private m_InitData As PurchaseModuleConvertToInfo
	''' <summary>
	''' When this is Nothing or only whitespace, load skips GetPurchaseBillDetail.
	''' </summary>
	Private m_SQLFilter As String

	Private Sub XtraFrmPurchaseBill_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
		Dim DialogResult As System.Windows.Forms.DialogResult

		If e.CloseReason = CloseReason.UserClosing Then

			' Prompt only when the detail dataset exists and has unsaved changes; otherwise the
			' close goes ahead without asking.
			If Not (m_dsPurchaseBillDetail Is Nothing) AndAlso m_dsPurchaseBillDetail.HasChanges Then
				'Show message to save data
				DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

				If DialogResult = Windows.Forms.DialogResult.Yes Then
					' If the save fails, the close is cancelled so the edits stay on screen.
					If Not IsSavedPurchaseBillOK() Then
						e.Cancel = True
					End If
				ElseIf DialogResult = Windows.Forms.DialogResult.No Then
					'Clear Attachment Dir if exists
					If Not (m_dtPurchaseBillReceipt Is Nothing) Then
						' GetChanges returns Nothing when no rows changed, so attachments are
						' removed only for pending receipt edits.
						If Not m_dtPurchaseBillReceipt.GetChanges Is Nothing Then
							RemoveAttachment(m_dtPurchaseBillReceipt)
						End If
					End If
				ElseIf DialogResult = Windows.Forms.DialogResult.Cancel Then
					e.Cancel = True
				End If
			End If

			' The tab control is told only for a form not opened from a report, and only if no
			' branch above cancelled the close.
			If m_CallFromReport Then
			Else
				If e.Cancel = False Then
					objGlobal.XtraTabControlMain_CloseButtonClick(Me, Nothing)
				End If
			End If
		End If
	End Sub

	Private Sub XtraFrmPurchaseBill_Load(ByVal sender As Object, ByVal e As System.EventArgs)
		'------------------------------------------------------
		'Default skin
		'------------------------------------------------------
		BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
		BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

		'------------------------------------------------------
		'Default Font Color
		'------------------------------------------------------
		ApplyModuleRelatedFontColor(lblLine, True, False)

		ApplyDefaultSkin(Me)
		setActiveBackColor(Me)
		ApplyDefaultSkinGridView(gv, gc, True, False)
		ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, False)
		Call ClearScreen()

		'Check screen mode. If screen mode equals Add, create new dataset
		Call InitData()

		Call InitDefaultValue()

		'If the transaction is converted from another transaction such as Purchase
		'Requisition, Purchase Order...
		Call InitConvertFromData()

		' A filter of "   " trims to empty and is skipped just like Nothing.
		If Not m_SQLFilter Is Nothing AndAlso (Not m_SQLFilter.Trim() = String.Empty) Then
			Call GetPurchaseBillDetail(Me)
		End If

		'Initialize Screen Mode and its properties
		Call InitScreenMode(m_ScreenMode, m_InitScreenInfo)
		glkSupplier.Focus()

		'----------------------------------------------------------------
		'Init Layout
		'----------------------------------------------------------------
		SetGridLayout(gv, ObjectName.PurchaseModule & ObjectName.frmTransaction & ObjectName.gvPurchaseRequisitionDetail, objGlobal.g_dtMe.UserID, objGlobal.g_intApplicationType)
		' The custom items are added to lycMain before its saved layout is applied on the next
		' line, so they already exist when that layout is loaded.
		InitCustomLabel(CustomTable.PurchaseBillItemTable)
		SetGridLayout(lycMain, ObjectName.PurchaseModule & ObjectName.frmTransaction & ObjectName.lycHeader & Me.Name, objGlobal.g_dtMe.UserID, objGlobal.g_intApplicationType)
	End Sub

	Public Sub InitCustomLabel(ByVal customTable As String)
		Dim oCustomOp As clsCustomInfoOp
		Dim oCustomData As clsCustomInfoData
		Dim arCustom As ArrayList

		oCustomOp = New clsCustomInfoOp
		oCustomData = New clsCustomInfoData
		arCustom = New ArrayList

		' Each loaded definition becomes one text box named by reserveCol and captioned with the
		' localized labelName.
		Call oCustomOp.LoadCustomLabel(customTable, g_DbConnection)

		For Each oCustomData In oCustomOp.GetCustomInfoList()
			AddDynamicText(oCustomData.reserveCol, oCustomData.labelName)
		Next

	End Sub

	Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
		Dim li As New DevExpress.XtraLayout.LayoutControlItem

		' The item starts among the hidden items, and its editor is disabled, so it is
		' display-only until the layout shows it.
		lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {li})
		Dim txt As New DevExpress.XtraEditors.TextEdit

		txt.Name = txtName
		txt.Font = Control.DefaultFont
		txt.Tag = txtName
		li.Control = txt
		li.Name = txtLabel
		li.Text = objGlobal.GetLocalizeText(txtLabel)
		li.Control.Enabled = False
		li.Control.BackColor = Color.White
		li.AppearanceItemCaption.Font = Control.DefaultFont
		li.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

		' The editor is kept in txtCustom so ClearDynamicText can blank it later.
		txtCustom.Add(txt)

	End Sub

	Public Sub ClearDynamicText()
		Dim txt As New DevExpress.XtraEditors.TextEdit

		' Blanks every editor added through AddDynamicText.
		For Each txt In txtCustom
			txt.EditValue = String.Empty
		Next
	End Sub

	''' <summary>
	''' Numbers the rows of the first table in order and skips deleted rows. Because currentrow is
	''' ByRef, the caller gets back the next free number. For example, starting at 1 with rows
	''' added, deleted, unchanged gives 1, skip, 2, and currentrow ends at 3.
	''' </summary>
	Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)

		Dim dr As DataRow

		'If the table schema had existed,fill the data into its datatable.
		If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then


			For Each dr In ds.Tables(0).Rows

				If dr.RowState <> DataRowState.Deleted Then
					dr(MasterTable.XLTBDetail.RowNumber) = currentrow
					currentrow += 1
				End If

			Next

		End If
	End Sub

#Region "   Convert From     "

	''' <summary>
	''' The FromType check runs only when AlreadyConvert is False; its single Case Else branch does
	''' nothing.
	''' </summary>
	Public Sub InitConvertFromData()
		''Check if is converted or not (Converted from another transaction)
		If m_InitData.AlreadyConvert = False Then                                       'Not converted 
			Select Case m_InitData.FromType                             'Transaction that link to me
				Case Else
					'the others
			End Select
		End If
	End Sub
#End Region

	Public Property FromConvertToInfo() As PurchaseModuleConvertToInfo
		Get
			Return m_InitData
		End Get

		Set(ByVal Value As PurchaseModuleConvertToInfo)
			m_InitData = Value
		End Set
	End Property

	Public Property SQLFilter() As String
		Get
			Return m_SQLFilter
		End Get

		Set(ByVal Value As String)
			m_SQLFilter = Value
		End Set
	End Property

End Class
