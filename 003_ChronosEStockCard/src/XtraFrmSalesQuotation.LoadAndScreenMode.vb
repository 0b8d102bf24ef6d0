' Sets up the sales quotation form and fills its header fields. On load it applies skins, attaches
' saved per-user column and layout settings, and builds one disabled text box per custom label
' through InitCustomLabel and AddDynamicText, storing each box in the shared txtCustom list.
' ClearDynamicText blanks those boxes. GetSelectedCustomerInfo fills them from a customer lookup,
' so custom labels must exist before a customer is picked. InitDefaultValue resets the current
' transaction keys, setting the revision number to -1, and InitScreenMode reloads a transaction
' only in View mode with usable keys.
Imports System
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm

    Private ds As DataSet
    ''' <summary>
    ''' The first table of this dataset supplies the column shape for the key row that
    ''' InitScreenMode builds before retrieving a transaction.
    ''' </summary>
    Private dsTemplate As DataSet
    ''' <summary>
    ''' Set by InitDefaultValue and InitScreenMode; together with CurrentRevTxnNo it identifies the
    ''' loaded transaction.
    ''' </summary>
    Private CurrentTxnNo As String
    ''' <summary>
    ''' Shown in txtRevision by InitDefaultValue.
    ''' </summary>
    Private CurrentRevision As String
    Private AdvancedSearchResult As clsResultAdvancedSearchSales

    ' for dynamic custom field

    Private Sub XtraFrmSalesQuotation_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        'fixed skin for all child under parent skin
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        ' Turned off so the controller keeps the skin name set above instead of following the
        ' application default look and feel.
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        ApplyModuleRelatedFontColor(lblLine, True, False)
        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)

        ' Both grids get the same default grid skin settings.
        ApplyDefaultSkinGridView(gv, gc, True, False)
        ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, False)

        ' apply user  column setting
        attachUserColumnSetting(gv, ScreenID.GetText(3207144), GlobalUser.UserID, GlobalCompanyCode)
        ' Builds the custom field boxes before any customer lookup, because
        ' GetSelectedCustomerInfo fills only boxes already in txtCustom.
        InitCustomLabel(ScreenID.GetText(3207174))

        ' Runs after InitCustomLabel, so the custom layout items already exist in lycMain when the
        ' saved layout settings are attached.
        attachUserColumnSetting(lycMain, ScreenID.GetText(3207230), GlobalUser.UserID, GlobalCompanyCode)
        ' The timer is enabled last, after skins, settings and custom fields are in place.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads the custom label list for the given table through clsCustomInfoOp and creates one box
    ''' per entry. Each call adds new boxes, so calling it twice puts duplicate boxes into txtCustom
    ''' and the layout.
    ''' </summary>
    Public Sub InitCustomLabel(ByVal customTable As String)
        Dim objData As New clsCustomInfoOp
        Dim objInfo As New clsCustomInfoData
        Dim objArrayList As New ArrayList

        objData.LoadCustomLabel(customTable, ConnStr)

        For Each objInfo In objData.GetCustomInfoList()
            ' reserveCol becomes the box name and tag, which the customer lookup later uses to
            ' build a column name; labelName becomes the caption.
            AddDynamicText(objInfo.reserveCol, objInfo.labelName)
        Next
    End Sub

    ''' <summary>
    ''' Wraps a new read-only text box in a layout item placed among lycMain's hidden items, so it
    ''' is not shown until the layout places it.
    ''' </summary>
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)


        Dim lyItem As New LayoutControlItem
        Me.lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lyItem})

        Dim txtBox As New DevExpress.XtraEditors.TextEdit
        txtBox.Name = txtName
        txtBox.Font = System.Windows.Forms.Control.DefaultFont
        ' Tag holds the reserved column name; GetSelectedCustomerInfo appends it to a fixed prefix
        ' to pick the matching customer column, so changing it breaks that lookup.
        txtBox.Tag = txtName

        ' add custom field into layout control
        lyItem.Control = txtBox
        lyItem.Name = txtLabel
        ' Name keeps the raw label while the caption shows its localized form.
        lyItem.Text = LocalizedText.GetLocalizeText(txtLabel)

        ' disable txtbox editing for master file
        lyItem.Control.Enabled = False
        ' A white background keeps the disabled box looking like a normal field.
        lyItem.Control.BackColor = Color.White
        lyItem.AppearanceItemCaption.Font = System.Windows.Forms.Control.DefaultFont
        lyItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        ' add custome field into the arraylist
        txtCustom.Add(txtBox)
    End Sub

    ''' <summary>
    ''' Blanks every custom box in txtCustom without removing any of them from the list or the
    ''' layout.
    ''' </summary>
    Public Sub ClearDynamicText()

        Dim objText As New DevExpress.XtraEditors.TextEdit

        For Each objText In txtCustom
            objText.EditValue = String.Empty
        Next objText

    End Sub

    ''' <summary>
    ''' Looks up one customer and copies its first row into the header: custom boxes, phone, fax,
    ''' attention, currency, payment term, sales person, a joined bill-to text and a joined ship-to
    ''' text. With no row, the header fields are cleared instead, and the custom boxes are left as
    ''' they were.
    ''' </summary>
    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)

        ' A code equal to this fixed text ends the call with nothing changed, not even the
        ' ship-same-as-bill check box.
        If CustomerCode.Trim.Equals(ScreenID.GetText(3207256)) Then Exit Sub

        Dim dsResult As DataSet = New DataSet
        dsResult = LookupCustomer(ConnStr, CStr(GlobalCompanyCode), CustomerCode)

        If Not dsResult Is Nothing AndAlso dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 Then

            Dim objText As New DevExpress.XtraEditors.TextEdit
            For Each objText In txtCustom
                ' Column name is the prefix plus the box's Tag; a Tag with no matching column
                ' makes the DataRow indexer throw.
                objText.EditValue = dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207284) + objText.Tag.ToString)
            Next objText

            ' Phone is written only when both checks pass; otherwise txtCustTelNo keeps its
            ' previous value. Fax below follows the same pattern.
            If Not Convert.IsDBNull(dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207310))) Then
                If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207330)).ToString.Trim <> String.Empty Then
                    txtCustTelNo.EditValue = dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207350)).ToString.Trim
                End If
            End If

            If Not Convert.IsDBNull(dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207370)).ToString) Then
                If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207386)).ToString.Trim <> String.Empty Then
                    txtFaxNo.EditValue = dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207402)).ToString.Trim
                End If
            End If

            ' Attention-to is set here on every lookup, then overwritten further down only when
            ' that later value is non-empty.
            cboAttentionTo.EditValue = dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207418)).ToString

            'Bill To

            Dim strBillTo As String = ""

            ' Each of the eight parts is appended when its checked value is non-empty, with the
            ' separator added only once text already exists. Example: with only parts A and C set,
            ' the result is A, separator, C; with none set it stays empty. A part of only spaces
            ' counts as empty for the separator test, so the next part follows it directly.
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207450)).ToString <> String.Empty Then
                strBillTo = strBillTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207468)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207486)).ToString <> String.Empty Then
                If strBillTo.Trim <> String.Empty Then
                    strBillTo = strBillTo + ScreenID.GetText(3207504)
                End If
                strBillTo = strBillTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207512)).ToString
            End If

            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207530)).ToString <> String.Empty Then
                If strBillTo.Trim <> String.Empty Then
                    strBillTo = strBillTo + ScreenID.GetText(3207548)
                End If
                strBillTo = strBillTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207556)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207574)).ToString <> String.Empty Then
                If strBillTo.Trim <> String.Empty Then
                    strBillTo = strBillTo + ScreenID.GetText(3207592)
                End If
                strBillTo = strBillTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207600)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207618)).ToString <> String.Empty Then
                If strBillTo.Trim <> String.Empty Then
                    strBillTo = strBillTo + ScreenID.GetText(3207638)
                End If
                strBillTo = strBillTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207646)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207666)).ToString <> String.Empty Then
                If strBillTo.Trim <> String.Empty Then
                    strBillTo = strBillTo + ScreenID.GetText(3207678)
                End If
                strBillTo = strBillTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207684)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207696)).ToString <> String.Empty Then
                If strBillTo.Trim <> String.Empty Then
                    strBillTo = strBillTo + ScreenID.GetText(3207710)
                End If
                strBillTo = strBillTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207718)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207732)).ToString <> String.Empty Then
                If strBillTo.Trim <> String.Empty Then
                    strBillTo = strBillTo + ScreenID.GetText(3207750)
                End If
                strBillTo = strBillTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207758)).ToString
            End If

            ' Currency, attention-to and payment term are overwritten only when the row holds a
            ' non-empty value, so a blank keeps the current entry.
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207776)).ToString <> String.Empty Then
                glkCurrency.EditValue = dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207814)).ToString ' Currency
            End If

            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207852)).ToString <> String.Empty Then
                cboAttentionTo.EditValue = dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207884)).ToString ' Attention to
            End If

            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207916)).ToString <> String.Empty Then
                glkPaymentTerm.EditValue = dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207944)).ToString() 'Payment term
            End If

            ' Sales person is assigned on every successful lookup, even when the value is empty.
            glkSalesInCharge.EditValue = GetString(dsResult.Tables(0).Rows(0)(ScreenID.GetText(3207972))) 'Sales Person

            Dim strShipTo As String = ""

            ' Ship-to is joined from ten parts by the same rule as bill-to.
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208000)).ToString() <> String.Empty Then
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208024)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208048)).ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo = strShipTo + ScreenID.GetText(3208072)
                End If
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208080)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208104)).ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo = strShipTo + ScreenID.GetText(3208128)
                End If
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208136)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208160)).ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo = strShipTo + ScreenID.GetText(3208184)
                End If
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208192)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208216)).ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo = strShipTo + ScreenID.GetText(3208240)
                End If
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208248)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208272)).ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo = strShipTo + ScreenID.GetText(3208288)
                End If
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208294)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208310)).ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo = strShipTo + ScreenID.GetText(3208328)
                End If
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208336)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208354)).ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo = strShipTo + ScreenID.GetText(3208376)
                End If
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208384)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208406)).ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo = strShipTo + ScreenID.GetText(3208442)
                End If
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208450)).ToString
            End If
            If dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208486)).ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo = strShipTo + ScreenID.GetText(3208510)
                End If
                strShipTo = strShipTo + dsResult.Tables(0).Rows(0)(ScreenID.GetText(3208518)).ToString
            End If

            ' Bill-to goes straight into the memo, while ship-to is passed to
            ' UpdateShippingAddress with ds instead of being set on a control here.
            MemoBilLTo.EditValue = strBillTo

            'Direct assign Ship To
            UpdateShippingAddress(ds, strShipTo)

        Else
            ' No customer row: the header fields are emptied, while the boxes in txtCustom are not
            ' touched.
            MemoBilLTo.EditValue = Nothing
            txtCustTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing
            glkCurrency.EditValue = Nothing
            glkPaymentTerm.EditValue = Nothing
            glkSalesInCharge.EditValue = Nothing
        End If

        ' Runs in both branches, so every completed lookup unchecks this box.
        ChkShipSameBill.Checked = False

    End Sub

    ''' <summary>
    ''' Only View mode with non-null info does anything; any other mode returns with no change.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)

        ' DESC:
        ' this method will be call first on initialize this screen
        If ScreenMode = Chronos.EStockCard.ScreenMode.View AndAlso Not InitScreenInfo Is Nothing Then  ' Screen.view
            ' The keys are stored before the check, so they remain set even when no transaction is
            ' loaded.
            Me.CurrentTxnNo = InitScreenInfo.TxnNo
            Me.CurrentRevTxnNo = InitScreenInfo.RevTxnNo

            ' Loading needs both a number that differs from this fixed text and a revision other
            ' than -1, the value InitDefaultValue uses for "nothing loaded".
            If Me.CurrentTxnNo.Trim <> ScreenID.GetText(3208542) AndAlso Me.CurrentRevTxnNo <> -1 Then

                ' Create Single DataRow for current transaction
                Dim dr As DataRow = dsTemplate.Tables(0).NewRow
                ' The row takes its columns from dsTemplate's first table; only the number and
                ' revision are filled before it is passed on.
                dr(ScreenID.GetText(3208550)) = Me.CurrentTxnNo
                dr(ScreenID.GetText(3208566)) = Me.CurrentRevTxnNo

                ' Retrieve Transaction 
                GetTxnMasterRow(dr)

                dr = Nothing

                ' Controls are switched to the state named by this fixed text only after the
                ' transaction has been retrieved.
                EnableControl(ScreenID.GetText(3208590))

            End If

        End If

    End Sub

    ''' <summary>
    ''' Numbers the non-deleted rows of the first table in order, starting at currentrow. Because
    ''' currentrow is ByRef, the caller can continue numbering from where this left off. Example:
    ''' currentrow 1 with rows A, deleted B and C gives A=1, C=2, and returns 3.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)

        ' A null dataset, no tables or no rows leaves currentrow unchanged.
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then

            Dim dr As DataRow
            For Each dr In ds.Tables(0).Rows
                ' Deleted rows are skipped because writing a value to a deleted DataRow throws.
                If dr.RowState <> DataRowState.Deleted Then
                    dr(ScreenID.GetText(3208602)) = currentrow
                    currentrow = currentrow + 1
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Resets the header for a new quotation.
    ''' </summary>
    Protected Sub InitDefaultValue()

        ' Guarded so an empty search list does not fail when index 0 is selected.
        If cmbSearchBy.Properties.Items.Count > 0 Then
            cmbSearchBy.SelectedIndex = 0
        End If

        ' The price scheme gets a fixed value and receives focus first.
        glkPriceScheme.EditValue = 6
        glkPriceScheme.Focus()

        glkTaxScheme.EditValue = DefaultTaxScheme

        Me.CurrentTxnNo = ScreenID.GetText(3208612)
        ' InitScreenMode treats -1 as a revision with nothing to load.
        Me.CurrentRevTxnNo = -1     ' Initialize as -1
        Me.CurrentRevision = ScreenID.GetText(3208620)

        txtRevision.Text = CurrentRevision
        txtTxnNo.Text = String.Empty
        txtStatus.Text = String.Empty
        ' Date only, with no time part.
        dtTxnDate.EditValue = Today.Date

    End Sub

    ''' <summary>
    ''' Empties the search inputs and the transaction list, and replaces mrsAdvSearchResult with a
    ''' new empty result.
    ''' </summary>
    Protected Sub ClearSearchPanel()

        txtSearchSoNo.Text = String.Empty
        ' Each lookup is set to Nothing and then to an empty string, so it ends holding an empty
        ' string.
        glkQuoteNo.EditValue = Nothing
        glkQuoteNo.EditValue = String.Empty
        glkSearchCustomer.EditValue = Nothing
        glkSearchCustomer.EditValue = String.Empty
        ' Unbinding the grid removes the previous search results from view.
        gcTxnList.DataSource = Nothing
        mrsAdvSearchResult = New clsResultAdvancedSearchSales

    End Sub

End Class
