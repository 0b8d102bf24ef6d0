' Sets up and tears down the system-setting form: on load it applies the skin, binds the currency,
' tax-scheme and product-edition lookups, loads the stored settings, localizes the form and then
' adjusts the edition and postfix editors. On close it asks the user whether to discard unsaved
' edits. The load steps run in a fixed order because later steps depend on lookups and settings
' that earlier steps fill.
Option Strict Off
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Windows.Forms

Partial Public Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub XtraFrmSystemSetting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub XtraFrmSystemSetting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only when the user closes the form; any other close reason skips it.
        If e.CloseReason = CloseReason.UserClosing Then
            If IsDataChanged Then
                Dim r As DialogResult
                ' The second button, No, is the default. Yes calls CloseForm and lets the close go
                ' on. No also closes, but without calling CloseForm. Cancel keeps the form open.
                r = XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_DISCARD, My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If r = Windows.Forms.DialogResult.Yes Then
                    CloseForm()
                ElseIf r = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            Else
                e.Cancel = False
            End If
        End If
    End Sub

    Private Sub LookupCurrencyOnBlank()
        dsCurrency = Common.LookupCurrency(MultipleDBSetting)
        ' The lookup is bound only when the first table has at least one row, so an empty result
        ' leaves the editor unbound.
        If dsCurrency.Tables.Count > 0 AndAlso dsCurrency.Tables(0).Rows.Count > 0 Then
            CurrencyLookupEdit.Properties.DataSource = dsCurrency.Tables(0)
            CurrencyLookupEdit.Properties.DisplayMember = ""
            CurrencyLookupEdit.Properties.ValueMember = ""
            ' PopulateColumns builds the popup columns from the bound table's schema.
            CurrencyLookupEdit.Properties.PopulateColumns()
            MyModule.InternalLookupFormat(CurrencyLookupEdit)
        End If
    End Sub

    Private Sub XtraFrmSystemSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        ' Currency and tax lookups are bound before LoadDBSetting, so stored values can match
        ' items that already exist in those lists.
        Call LookupCurrencyOnBlank()
        ''-- Tax Scheme Selected
        ResourceCommon.PopulateTaxSchemeLookup(MultipleDBSetting, CurrentCompID, glkTaxScheme, New System.Data.DataSet)
        ''--

        myUDFSetting = Common.LookupSystemPickingLabelSetting(MultipleDBSetting, CurrentCompID, "")
        myUDF1Setting = Common.LookupSystemPickingLabelSetting(MultipleDBSetting, CurrentCompID, "")
        myUDF2Setting = Common.LookupSystemPickingLabelSetting(MultipleDBSetting, CurrentCompID, "")

        ' Localization and GenericSetting run after the settings load, so captions and edition
        ' state apply to the loaded form.
        Call LoadDBSetting()
        Dim clsLocal As New clsChronosLocalization(Me, False)
        clsLocal.Localize()

        GenericSetting()
        RemoveLookUpUnderline()
    End Sub

    Private Sub RemoveLookUpUnderline()
        ' Sets all fifteen postfix combo boxes to the Standard text edit style.
        cmbCashSalesPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbDoPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbGoodReturnPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbGrnPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbInvoicePostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbPackingPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbPickingPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbPoPayPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbPOPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbPurchaseBillPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbQuotePostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbSalesPaymentPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbSalesReturnPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbShipPostfix.Properties.TextEditStyle = TextEditStyles.Standard
        cmbSOPostfix.Properties.TextEditStyle = TextEditStyles.Standard
    End Sub

    Private Sub GenericSetting()

        If My.MySettings.Default.package_module.Trim <> String.Empty Then
            txtModuleDesc.Text = gc.GetProductDescription(My.MySettings.Default.package_module)
        End If

        ' The edition table must be bound before EditValue is set below, because the value is
        ' resolved against value_member.
        CreateTableStyle()

        If My.MySettings.Default.package_module.Trim <> String.Empty Then
            lkProductEdition.EditValue = My.MySettings.Default.package_module

        End If

        ' Enabling the editor and showing the warning label are kept mutually exclusive.
        If Not CanChangeProductEdition Then
            lkProductEdition.Enabled = False
            lblCannotChangeMsg.Visible = True

        Else
            lkProductEdition.Enabled = True
            lblCannotChangeMsg.Visible = False
        End If

    End Sub

    Public Sub CreateTableStyle()

        ' Clearing first keeps a repeated call from adding a second table or duplicate rows.
        myLookupTable.Tables.Clear()

        myLookupTable.Tables.Add("Table1")
        myLookupTable.Tables(0).Columns.Add("display_member")
        myLookupTable.Tables(0).Columns.Add("value_member")

        Dim row As DataRow = Nothing

        row = myLookupTable.Tables(0).NewRow
        row(0) = "Desktop"
        row(1) = "Desktop"
        myLookupTable.Tables(0).Rows.Add(row)

        row = myLookupTable.Tables(0).NewRow
        row(0) = "Multifunction PDA"
        ' The display text can differ from the stored value. For example, "Multifunction PDA" is
        ' shown, but "MultifunctionPDA" is stored and compared with the package_module setting.
        row(1) = "MultifunctionPDA"
        myLookupTable.Tables(0).Rows.Add(row)

        row = myLookupTable.Tables(0).NewRow
        row(0) = "PDA"
        row(1) = "PDA"
        myLookupTable.Tables(0).Rows.Add(row)

        lkProductEdition.Properties.DataSource = myLookupTable.Tables(0)
        lkProductEdition.Properties.DisplayMember = "display_member"
        lkProductEdition.Properties.ValueMember = "value_member"

        ' Hides the first grid column and captions value_member as Edition.
        lkProductEdition.Properties.View.Columns(0).Visible = False
        lkProductEdition.Properties.View.Columns("value_member").Caption = "Edition"

    End Sub

End Class
