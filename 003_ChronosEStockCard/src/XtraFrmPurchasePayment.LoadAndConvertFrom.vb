' Runs the purchase payment form's load, close and supplier-defaulting logic. On load it applies
' skins and saved layouts and adds read-only custom text fields from the custom-label table. It
' then clears the screen, initializes data and defaults, checks any conversion info and sets the
' screen mode. Choosing a supplier fills contact, address, currency, payment type and the custom
' fields from a supplier lookup. On close it asks about unsaved changes and, unless the form was
' opened from a report, closes its tab on the main form.
Imports System.Data.SqlClient
Imports Chronos.EStockCard.Controls.Ext
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports Chronos.EStockCard.WorkFlow.Purchase
Imports System.Object
Imports Chronos.Setting.Common
Imports Chronos.Provider
Imports Chronos.EStockCard.Reports
Imports System.Data.OleDb

Partial Public Class XtraFrmPurchasePayment
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Attribute"
    ''' <summary>
    ''' Holds the conversion info; InitDefaultValue guarantees it is non-null before
    ''' InitConvertFromData reads it.
    ''' </summary>
    Private WithEvents m_FromConvertToInfo As PurchaseModuleConvertToInfo
#End Region

#Region "Property"

    ''' <summary>
    ''' Callers may assign this before the form loads, but InitDefaultValue replaces any instance
    ''' whose AlreadyConvert is set.
    ''' </summary>
    Public Property FromConvertToInfo() As PurchaseModuleConvertToInfo
        Get
            Return m_FromConvertToInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            m_FromConvertToInfo = value
        End Set
    End Property

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Only user-initiated closes are checked, and only when the detail dataset has pending
    ''' changes; without changes the form closes with no prompt.
    ''' </summary>
    Private Sub XtraFrmSalesReturn_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then

            If m_dsPurchasePaymentDetail IsNot Nothing Then
                If m_dsPurchasePaymentDetail.HasChanges Then
                    ' The default button is Button2 (No), so pressing Enter discards rather than
                    ' saves.
                    Dim dlgResult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    If dlgResult = System.Windows.Forms.DialogResult.Yes Then
                        ' Yes saves first; if the save fails, the close is cancelled and the user
                        ' keeps the edits.
                        If IsSavedPurchasePaymentOK() = False Then
                            e.Cancel = True
                        End If
                    ElseIf dlgResult = System.Windows.Forms.DialogResult.No Then
                        ' No discards the edits, but pending attachment rows are removed
                        ' explicitly through RemoveAttachment.
                        If m_dsAttachment IsNot Nothing Then
                            If m_dsAttachment.GetChanges IsNot Nothing Then
                                RemoveAttachment(m_dsAttachment)
                            End If
                        End If
                    ElseIf dlgResult = Windows.Forms.DialogResult.Cancel Then
                        e.Cancel = True
                    End If
                End If
            End If

            ' When the form was opened from a report, the main form's tab is left alone; otherwise
            ' the tab is closed only if the close went ahead.
            If m_CallFromReport Then
            Else
                If Not e.Cancel Then
                    frmMain.XtraTabControlMain_CloseButtonClick(Me, Nothing)
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Order matters: grid and form layouts and custom labels are set before ClearScreen and
    ''' InitData, and InitDefaultValue must precede InitConvertFromData.
    ''' </summary>
    Private Sub XtraFrmPurchasePayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        Me.BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        ApplyModuleRelatedFontColor(lblLine, True, False)

        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkinGridView(gv, gc, True, False)
        Common.ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, True)

        ' Restores the detail grid layout saved for this user and shop.
        LoadGridLayout(gv, STR_PurchasePayment_Detail, g_CurrentUser.UserID, strShopID)

        'Initial Label for Custom Field
        InitCustomLabel(STR_PurchasePayment_Detail)

        'Load Screen Layout
        LoadFormLayout(lycMain, STR_PurchasePayment_Header, g_CurrentUser.UserID, strShopID)

        ClearScreen()

        InitData()

        InitDefaultValue()

        ' Relies on InitDefaultValue having created m_FromConvertToInfo when none was supplied.
        InitConvertFromData()

        InitScreenMode(m_ScreenMode, m_InitScreenInfo)

        glkSupplier.Focus()
    End Sub
    ''' <summary>
    ''' Adds one dynamic text field for each entry that LoadCustomLabel returns for the given table.
    ''' </summary>
    Public Sub InitCustomLabel(ByVal customTable As String)

        Dim clsCustomInfoOp As clsCustomInfoOp = New clsCustomInfoOp
        Dim clsCustomInfoData As clsCustomInfoData = New clsCustomInfoData
        Dim clsCustomInfoList As ArrayList = New ArrayList

        'Call function to load fields
        clsCustomInfoOp.LoadCustomLabel(customTable, gs_DBsetting)

        For Each clsCustomInfoData In clsCustomInfoOp.GetCustomInfoList
            ' reserveCol becomes the editor's name and Tag; GetSelectedSuppllierInfo later joins
            ' the Tag to STR_Supplier to choose a supplier column.
            AddDynamicText(clsCustomInfoData.reserveCol, clsCustomInfoData.labelName)
        Next

    End Sub
    ''' <summary>
    ''' Creates a disabled text editor inside a layout item that starts in lycMain's hidden items,
    ''' so it shows only if a layout places it.
    ''' </summary>
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)

        Dim aLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {aLayoutControlItem})

        Dim aTextEdit As TextEdit = New TextEdit
        aTextEdit.Name = txtName
        aTextEdit.Font = System.Windows.Forms.Control.DefaultFont
        aTextEdit.Tag = txtName
        aLayoutControlItem.Control = aTextEdit
        aLayoutControlItem.Name = txtLabel
        ' The item's Name keeps the raw label, while the caption shows the localized text.
        aLayoutControlItem.Text = gcl.GetLocalizeText(txtLabel)
        aLayoutControlItem.Control.Enabled = False
        aLayoutControlItem.Control.BackColor = System.Drawing.Color.White

        aLayoutControlItem.AppearanceItemCaption.Font = System.Windows.Forms.Control.DefaultFont
        aLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        ' Registering the editor in txtCustom lets ClearDynamicText and the supplier lookup reach
        ' it.
        txtCustom.Add(aTextEdit)

    End Sub
    ''' <summary>
    ''' Empties every registered custom field; the editors themselves stay in the layout and in
    ''' txtCustom.
    ''' </summary>
    Public Sub ClearDynamicText()

        Dim aTextEdit As TextEdit = New TextEdit
        For Each aTextEdit In txtCustom
            aTextEdit.EditValue = String.Empty
        Next

    End Sub
    ''' <summary>
    ''' Numbers the non-deleted rows of the first table in order, continuing from currentrow and
    ''' passing the next free number back through the ByRef argument.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then

            For Each dr As DataRow In ds.Tables(0).Rows
                ' Deleted rows are skipped, because DataRow refuses writes to a deleted row.
                If dr.RowState <> DataRowState.Deleted Then
                    ' Example: starting at 1 with rows Added, Deleted, Modified gives 1 and 2, and
                    ' currentrow ends at 3.
                    dr(STR_RowNum) = currentrow
                    currentrow += 1
                End If
            Next
        End If
    End Sub
    Public Sub InitConvertFromData()

        ' Conversion data is read only when this info has not yet been converted.
        If Not m_FromConvertToInfo.AlreadyConvert Then

            Dim strFromType As String = m_FromConvertToInfo.FromType

        End If

    End Sub
    ''' <summary>
    ''' Defaults header fields from the supplier lookup; a blank code returns at once and leaves all
    ''' fields untouched.
    ''' </summary>
    Protected Sub GetSelectedSuppllierInfo(ByVal SupplierCode As String)

        Dim strMessage As String

        If SupplierCode.Trim.Equals(String.Empty) Then Exit Sub

        Dim dsSupplier As New DataSet

        dsSupplier = LookupSupplier(gs_DBsetting, strShopID, SupplierCode)
        If dsSupplier IsNot Nothing AndAlso dsSupplier.Tables.Count > 0 AndAlso dsSupplier.Tables(0).Rows.Count > 0 Then

            Dim txtCustomDetail As New TextEdit
            For Each txtCustomDetail In txtCustom
                ' Each custom editor reads the supplier column named STR_Supplier plus its Tag, so
                ' every tagged column must exist in the lookup result.
                txtCustomDetail.EditValue = dsSupplier.Tables(0).Rows(0)(STR_Supplier + txtCustomDetail.Tag.ToString)
            Next

            If Not Convert.IsDBNull(dsSupplier.Tables(0).Rows(0)(STR_SupplierTelNo)) Then
                If Not dsSupplier.Tables(0).Rows(0)(STR_SupplierTelNo).ToString.Trim = String.Empty Then
                    txtSuppTelNo.EditValue = dsSupplier.Tables(0).Rows(0)(STR_SupplierTelNo).ToString.Trim
                End If
            End If

            If Not Convert.IsDBNull(dsSupplier.Tables(0).Rows(0)(STR_SupplierFaxNo).ToString) Then
                If Not dsSupplier.Tables(0).Rows(0)(STR_SupplierFaxNo).ToString.Trim = String.Empty Then
                    txtFaxNo.EditValue = dsSupplier.Tables(0).Rows(0)(STR_SupplierFaxNo).ToString.Trim
                End If
            End If

            cboAttentionTo.EditValue = dsSupplier.Tables(0).Rows(0)(STR_ContactPerson).ToString


            strMessage = ""
            ' Builds the postal address by joining the non-empty parts with CRLF. For example,
            ' Address1 "A", Address2 empty and Address3 "B" give "A", a line break, then "B".
            If dsSupplier.Tables(0).Rows(0)(STR_Address1).ToString <> String.Empty Then
                strMessage &= dsSupplier.Tables(0).Rows(0)(STR_Address1).ToString
            End If
            If dsSupplier.Tables(0).Rows(0)(STR_Address2).ToString <> String.Empty Then
                ' The separator is added only after text already exists, so there is never a
                ' leading blank line.
                If strMessage.Trim <> String.Empty Then strMessage &= vbCrLf
                strMessage &= dsSupplier.Tables(0).Rows(0)(STR_Address2).ToString
            End If
            If dsSupplier.Tables(0).Rows(0)(STR_Address3).ToString <> String.Empty Then
                If strMessage.Trim <> String.Empty Then strMessage &= vbCrLf
                strMessage &= dsSupplier.Tables(0).Rows(0)(STR_Address3).ToString
            End If
            If dsSupplier.Tables(0).Rows(0)(STR_Address4).ToString <> String.Empty Then
                If strMessage.Trim <> String.Empty Then strMessage &= vbCrLf
                strMessage &= dsSupplier.Tables(0).Rows(0)(STR_Address4).ToString
            End If

            If dsSupplier.Tables(0).Rows(0)(STR_POSTCODE).ToString <> String.Empty Then
                If strMessage.Trim <> String.Empty Then strMessage &= vbCrLf
                strMessage &= dsSupplier.Tables(0).Rows(0)(STR_POSTCODE).ToString
            End If

            If dsSupplier.Tables(0).Rows(0)(STR_CITY).ToString <> String.Empty Then
                If strMessage.Trim <> String.Empty Then strMessage &= vbCrLf
                strMessage &= dsSupplier.Tables(0).Rows(0)(STR_CITY).ToString
            End If

            If dsSupplier.Tables(0).Rows(0)(STR_STATE).ToString <> String.Empty Then
                If strMessage.Trim <> String.Empty Then strMessage &= vbCrLf
                strMessage &= dsSupplier.Tables(0).Rows(0)(STR_STATE).ToString
            End If
            If dsSupplier.Tables(0).Rows(0)(STR_COUNTRY).ToString <> String.Empty Then
                If strMessage.Trim <> String.Empty Then strMessage &= vbCrLf
                strMessage &= dsSupplier.Tables(0).Rows(0)(STR_COUNTRY).ToString
            End If


            'Defaulting
            If dsSupplier.Tables(0).Rows(0)(STR_ContactPerson).ToString <> String.Empty Then
                cboAttentionTo.EditValue = dsSupplier.Tables(0).Rows(0)(STR_ContactPerson).ToString
            End If

            'Defaulting
            If dsSupplier.Tables(0).Rows(0)(STR_Currency).ToString <> String.Empty Then
                ' Currency and payment type are overwritten only when the supplier has a value, so
                ' an earlier choice stays when the supplier field is empty.
                glkCurrency.EditValue = dsSupplier.Tables(0).Rows(0)(STR_Currency).ToString
            End If

            'Defaulting
            If dsSupplier.Tables(0).Rows(0)(STR_PAYMENT_TYPE).ToString <> String.Empty Then
                glkPaymentType.EditValue = dsSupplier.Tables(0).Rows(0)(STR_PAYMENT_TYPE).ToString
            End If

            Dim strShipToAddress As String

            ' Builds the ship-to address the same way, with building name and area appended after
            ' country.
            strShipToAddress = ""
            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_ADDRESS1).ToString <> String.Empty Then
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_ADDRESS1).ToString
            End If

            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_ADDRESS2).ToString <> String.Empty Then
                If strShipToAddress.Trim <> String.Empty Then strShipToAddress &= vbCrLf
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_ADDRESS2).ToString
            End If

            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_ADDRESS3).ToString <> String.Empty Then
                If strShipToAddress.Trim <> String.Empty Then strShipToAddress &= vbCrLf
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_ADDRESS3).ToString
            End If

            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_ADDRESS4).ToString <> String.Empty Then
                If strShipToAddress.Trim <> String.Empty Then strShipToAddress &= vbCrLf
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_ADDRESS4).ToString
            End If

            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_POSTCODE).ToString <> String.Empty Then
                If strShipToAddress.Trim <> String.Empty Then strShipToAddress &= vbCrLf
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_POSTCODE).ToString
            End If
            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_City).ToString <> String.Empty Then
                If strShipToAddress.Trim <> String.Empty Then strShipToAddress &= vbCrLf
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_City).ToString
            End If
            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_State).ToString <> String.Empty Then
                If strShipToAddress.Trim <> String.Empty Then strShipToAddress &= vbCrLf
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_State).ToString
            End If
            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_Country).ToString <> String.Empty Then
                If strShipToAddress.Trim <> String.Empty Then strShipToAddress &= vbCrLf
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_Country).ToString
            End If
            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_BuildingName).ToString <> String.Empty Then
                If strShipToAddress.Trim <> String.Empty Then strShipToAddress &= vbCrLf
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_BuildingName).ToString
            End If
            If dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_AREA).ToString <> String.Empty Then
                If strShipToAddress.Trim <> String.Empty Then strShipToAddress &= vbCrLf
                strShipToAddress &= dsSupplier.Tables(0).Rows(0)(STR_SHIPTO_AREA).ToString
            End If

            MemoAddress.EditValue = strMessage

            ' The ship-to text is passed to SalesComm.UpdateShippingAddress together with
            ' m_ShippingAddress instead of being shown on this form.
            SalesComm.UpdateShippingAddress(m_ShippingAddress, strShipToAddress)

        Else

            ' No supplier row found: contact, address and payment type are cleared, but currency
            ' and the custom fields keep their earlier values.
            MemoAddress.EditValue = Nothing
            txtSuppTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing
            glkPaymentType.EditValue = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Puts the header into new-entry state: active status, row id -1, the first revision, blank
    ''' number and status, and today's date with no time part.
    ''' </summary>
    Protected Sub InitNewTransactionValue()

        m_TxnStatus = STR_ACTIVE_S
        m_RowID = -1
        m_strNewRevision = STR_Revision_Index0
        txtRevision.Text = m_strNewRevision
        txtTxnNo.Text = String.Empty
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today

    End Sub
    ''' <summary>
    ''' Called on load after ClearScreen and InitData; chooses the first search option, resets the
    ''' transaction header and prepares the conversion info.
    ''' </summary>
    Protected Sub InitDefaultValue()

        'Search By.
        If cmbSearchBy.Properties.Items.Count > 0 Then
            cmbSearchBy.SelectedIndex = 0
        End If

        InitNewTransactionValue()

        If m_FromConvertToInfo Is Nothing Then
            m_FromConvertToInfo = New PurchaseModuleConvertToInfo
        Else
            ' A fresh instance replaces one already converted, so InitConvertFromData sees an
            ' unconverted object when this form is reused.
            If m_FromConvertToInfo.AlreadyConvert Then
                m_FromConvertToInfo = Nothing
                m_FromConvertToInfo = New PurchaseModuleConvertToInfo
            End If
        End If

    End Sub
#End Region

End Class
