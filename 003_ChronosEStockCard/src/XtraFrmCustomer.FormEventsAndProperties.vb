' Drives the customer-entry form. On load it fills the currency, customer-group, payment-term and
' salesperson lookups before the customer data, wires key and hint handlers, restores a saved
' layout, localizes, and applies the skin and padding. On closing it hides any hint and saves the
' layout under the same key and scope, so that the next load can restore it. ShowMessage_Load
' checks the entry in a fixed order and returns -1 at the first failure, or 0 otherwise. It reads
' TableMode and FocusedRow, so callers set these before it runs.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmCustomer
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Backing field for TableMode. Left unset it is Nothing, which matches neither "Add" nor
    ''' "Copy", so validation treats the entry as an edit.
    ''' </summary>
    Private m_mode As String
    ''' <summary>
    ''' Backing field for FocusedRow. This file reads only its customer_code column.
    ''' </summary>
    Private OriginalDr As DataRow
    Private ds As DataSet
    ''' <summary>
    ''' Passed to the customer-group lookup fill during load.
    ''' </summary>
    Private dsCustGroup As DataSet
    ''' <summary>
    ''' Backing field for IsSaved. This file never assigns it, so the value comes from callers or
    ''' other parts of the class.
    ''' </summary>
    Private m_IsSaved As Boolean


#Region "Handle form and control events"

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Has an event-handler signature but is not attached in this file. It returns a minimized or
    ''' maximized form to normal size.
    ''' </summary>
    Private Sub RestoreWindowState(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub XtraFrmCustomer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Hides the hint first so that no validation tooltip is left showing once the form is
        ' gone.
        ToolTipCustomer.HideHint()

        ' The "CustomerCustomInfo" key with the user and company IDs matches the one used on load,
        ' so a user's layout changes persist per company.
        saveCustomizedLayout(LayoutControlCustomerCustomInfo, "CustomerCustomInfo", App.objUser.UserID, App.CompanyID)
    End Sub


    Private Sub XtraFrmCustomer_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' For "ZH-CHS" the tooltip text set in the designer is kept. Every other language gets the
        ' resource strings.
        If My.Settings.language <> "ZH-CHS" Then
            sbCustomization.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            sbCustomization.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        ResourceCommon.PopulateCurrencyLookup(App.DB, LookUpCurrency)
        ResourceCommon.PopulateCustomerGroupLookup(App.DB, App.CompanyID, LookUpCustGroup, dsCustGroup)
        ResourceCommon.PopulatePaymentTermLookup(App.DB, LookUpPaymentTerm)
        ' A fresh DataSet is passed, so the form keeps no reference to the salesperson data.
        ResourceCommon.PopulateSalesInChargeLookup(App.DB, App.CompanyID, glkSalesPerson, New DataSet)
        ' The lookups are filled first, so the customer's values can be selected in them.
        InitializeData()

        ' Removing the handler before adding it means a repeated load attaches it only once.
        ' Removing a handler that was never attached has no effect.
        RemoveHandler glkSalesPerson.ProcessNewValue, AddressOf AddSalesInChargeOnFly
        AddHandler glkSalesPerson.ProcessNewValue, AddressOf AddSalesInChargeOnFly

        Dim al As ArrayList = New ArrayList
        al.Add(My.Resources.Msg_Title_ERR)
        al.Add(My.Resources.Msg_Title_INFO)
        HookEventToControl(Me, al)

        HookEventToTabControl()

        ' Walks only the direct children of the main tab page. subLoadGroup then descends into
        ' GroupControls.
        For Each childControl As Control In XtraTabPageMain.Controls
            subLoadGroup(childControl)
        Next

        Dim blnLayoutLoaded As Boolean = loadCustomizedLayout(LayoutControlCustomerCustomInfo, "CustomerCustomInfo", App.objUser.UserID, App.CompanyID)

        ' Worked case: with no saved layout, UpgCustomerPad is forced to False, so the step after
        ' skinning pads the default layout and sets the flag back to True. With a saved layout and
        ' the flag already True, padding is skipped.
        If blnLayoutLoaded Then
            Dim objLocalization As New clsChronosLocalization(Me, True)
            objLocalization.Localize()
        Else
            If My.Settings.UpgCustomerPad = True Then
                My.Settings.UpgCustomerPad = False
            End If

            Dim objLocalization As New clsChronosLocalization(Me, False) '' To do localization after loading layout, since some controls are hidden.
            objLocalization.Localize()
        End If

        ' Reformats the two reserve date fields for the current language after localization has
        ' run.
        EditDateByLangID(reserve_col11.DateTime, reserve_col11)
        EditDateByLangID(reserve_col12.DateTime, reserve_col12)


        ''set the phone and fax control only for numeric keypress
        AddHandler txtPhoneno.KeyPress, AddressOf PhoneFaxNumber_KeyPress
        AddHandler txtfaxno.KeyPress, AddressOf PhoneFaxNumber_KeyPress

        ' Starts input on the customer code, which is the first field validated.
        txtcustCode.Select()
        txtcustCode.Focus()

        ' The layout customization button is usable only for users who pass checkAccessRight.
        If checkAccessRight(App.objUser) Then
            sbCustomization.Enabled = True
        Else
            sbCustomization.Enabled = False
        End If

        Common.ApplyDefaultSkin(Me)

        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkinGridView(GridViewItemSell, GridCtrlSellItem, False, False)

        If My.Settings.UpgCustomerPad = False Then
            clsUpgradePadding.UpgradePad(LayoutControlCustomerCustomInfo, App.DefaultControlPadding)
            My.Settings.UpgCustomerPad = True
        End If


    End Sub

    ''' <summary>
    ''' Checks run in this order: code, currency presence, phone pair, fax pair, then the exchange
    ''' rate. The exchange-rate step never returns -1. It only warns or offers the currency form,
    ''' and then falls through to return 0.
    ''' </summary>
    Private Function ShowMessage_Load() As Integer
        ' "Add" and "Copy" count as new records, so any code already in the company is
        ' rejected. Any other mode is treated as an edit.
        If m_mode = "Add" Or m_mode = "Copy" Then
            If txtcustCode.Text.Trim = String.Empty Then
                ToolTipCustomer.ShowHint(My.Resources.Msg_CUSTOMER_CODE_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtcustCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                Return -1
            Else
                If Common.IsCustomerCodeDuplicate(App.DB, txtcustCode.Text, App.CompanyID) Then
                    ToolTipCustomer.ShowHint(My.Resources.Msg_CUSTOMER_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtcustCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                    Return -1
                End If
            End If
        Else
            If txtcustCode.Text.Trim = String.Empty Then
                ToolTipCustomer.ShowHint(My.Resources.Msg_CUSTOMER_CODE_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtcustCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                Return -1
            Else
                ' In edit mode, the duplicate lookup runs only when the trimmed code differs from
                ' the loaded row's customer_code. Keeping the record's own code therefore never counts
                ' as a duplicate. With no FocusedRow, no duplicate lookup is made.
                If Not OriginalDr Is Nothing Then
                    If OriginalDr.Item("customer_code").ToString.Trim <> txtcustCode.Text.Trim Then
                        If Common.IsCustomerCodeDuplicate(App.DB, txtcustCode.Text, App.CompanyID) Then
                            ToolTipCustomer.ShowHint(My.Resources.Msg_CUSTOMER_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtcustCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                            Return -1
                        End If
                    End If
                End If
            End If
        End If


        If Common.GetString(LookUpCurrency.EditValue).Trim = String.Empty Then
            ToolTipCustomer.ShowHint(My.Resources.Msg_CUSTOMER_CURRENCY_WANING, My.Resources.Msg_Title_ERR, LookUpCurrency, DevExpress.Utils.ToolTipLocation.RightBottom)
            Return -1
        ElseIf txtPhoneStart.Text.Trim <> String.Empty And txtPhoneno.Text.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_PHONE_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPhoneno.Focus()
            Return -1
        ElseIf txtPhoneStart.Text.Trim = String.Empty And txtPhoneno.Text.Trim <> String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_PHONE_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPhoneStart.Focus()
            Return -1
        ElseIf txtfaxStart.Text.Trim <> String.Empty And txtfaxno.Text.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_FAX_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtfaxno.Focus()
            Return -1
        ElseIf txtfaxStart.Text.Trim = String.Empty And txtfaxno.Text.Trim <> String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_FAX_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtfaxStart.Focus()
            Return -1
        ElseIf Common.GetString(LookUpCurrency.EditValue).Trim.ToUpper <> App.baseCurrency.ToUpper.Trim Then
            Dim objCurrency As New clsCurrency(App.DB)
            ' Tests for a rate covering today through tomorrow. When it is missing, the user is
            ' told and the currency entry opens without asking.
            If objCurrency.IsCurrencyDefined(Common.GetString(LookUpCurrency.EditValue), App.baseCurrency, App.CompanyID, DateAndTime.Today, DateAdd(DateInterval.Day, 1, DateAndTime.Today)) = False Then

                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_CURRENCY_CODE_NOT_ACTIVE.Replace("%s1", Common.GetString(LookUpCurrency.EditValue)).Replace("%s2", App.baseCurrency), My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                XtraFrmCurrency.AddCurrencyOnFly(Common.GetString(LookUpCurrency.EditValue))
            ElseIf objCurrency.IsCurrencyDefined(Common.GetString(LookUpCurrency.EditValue), App.baseCurrency, App.CompanyID, DateAndTime.Today, DateAdd(DateInterval.Day, 30, DateAndTime.Today)) = False Then
                If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_CURRENCY_CODE_NOT_UPDATED.Replace("%s1", Common.GetString(LookUpCurrency.EditValue)).Replace("%s2", App.baseCurrency), My.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    XtraFrmCurrency.AddCurrencyOnFly(Common.GetString(LookUpCurrency.EditValue))
                End If
            End If
            objCurrency = Nothing
        End If

        Return 0
    End Function

#End Region

#Region "Handle GL controls return data"

    ''' <summary>
    ''' This file never assigns IsSaved. It exposes the flag for the form's callers.
    ''' </summary>
    Public Property IsSaved() As Boolean
        Get
            Return m_IsSaved
        End Get
        Set(ByVal value As Boolean)
            m_IsSaved = value
        End Set
    End Property

    ''' <summary>
    ''' The row being edited. Its customer_code is the baseline for the duplicate check in edit modes.
    ''' </summary>
    Public Property FocusedRow() As DataRow
        Set(ByVal value As DataRow)
            OriginalDr = value
        End Set
        Get
            Return OriginalDr
        End Get
    End Property


    ''' <summary>
    ''' Only stored and returned here. Nothing in this file reads the DataSet.
    ''' </summary>
    Public Property OriginalDs() As DataSet
        Set(ByVal value As DataSet)
            ds = value
        End Set
        Get
            Return ds
        End Get

    End Property
#End Region

#Region "Find txtbox and Key press event"

    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' A key press that produces character 127 is replaced with a Backspace keystroke sent to
        ' the focused control.
        If CStr(e.KeyChar) = ChrW(127) Then
            SendKeys.Send(ControlChars.Back)
        End If
    End Sub


    ''' <summary>
    ''' Examines only the children of ctrlParent, never ctrlParent itself. It recurses into
    ''' GroupControls only, so text editors inside other containers get no handler.
    ''' </summary>
    Private Sub subLoadGroup(ByRef ctrlParent As Control)
        Dim ctrlChild As Control

        For Each ctrlChild In ctrlParent.Controls
            If TypeOf ctrlChild Is DevExpress.XtraEditors.GroupControl Then
                subLoadGroup(ctrlChild)
            Else
                If TypeOf ctrlChild Is TextEdit Then
                    ' Each call adds the handler again, so running this twice on the same controls
                    ' would attach TextBox_KeyPress twice.
                    AddHandler ctrlChild.KeyPress, AddressOf TextBox_KeyPress
                ElseIf TypeOf ctrlChild Is TextBox Then
                    AddHandler ctrlChild.KeyPress, AddressOf TextBox_KeyPress
                End If
            End If
        Next

    End Sub
#End Region

    ''' <summary>
    ''' "Add" and "Copy" (exact text) make ShowMessage_Load treat the entry as new. Any
    ''' other value is treated as an edit.
    ''' </summary>
    Public Property TableMode() As String
        Get
            Return m_mode
        End Get
        Set(ByVal value As String)
            m_mode = value
        End Set
    End Property

End Class
