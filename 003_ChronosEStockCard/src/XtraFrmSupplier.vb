' Validates and prepares a supplier entry form that opens in new, edit, copy or edit-by-customer
' mode. TableMode and FocusedRow are set through their properties. InitFocusedRowToGrid then
' titles the form, copies the row's supplier code into the text box, fills a blank Supp_ID in that
' row from the database and locks the code field in the edit modes. EntryValidation later reads
' the same mode and row to decide when the code needs a duplicate check. It then checks the
' currency, the phone and fax pairs and the exchange rates, stopping at the first failure.
' SetKeypressControl walks nested group controls and wires their text editors to the Tab key
' handler.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports Chronos.EStockCard.Common

Partial Public Class XtraFrmSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns -1 at the first failed check, after showing a hint or message box and, for phone and
    ''' fax, focusing the field to correct. When every check passes, the function ends without a
    ''' Return, so VB yields the Integer default 0. The exchange-rate checks run last and only warn,
    ''' so they never produce -1.
    ''' </summary>
    Private Function EntryValidation() As Integer
        'Validation

        If _TableMode = Language.MODE_NEW Or _TableMode = Language.MODE_COPY Then

            'Validate Supplier Code Cannot be Empty
            If Me.txtSuppCode.Text.Trim = String.Empty Then
                ToolTipSupplier.ShowHint(
                    My.Resources.Msg_SET_SUPPLIER_CODE_CANNOT_EMPTY,
                    My.Resources.Msg_Title_ERR,
                    txtSuppCode,
                    ToolTipLocation.Default)
                Return -1
            End If

            'Validate Supplier Duplication Code
            If Common.IsSupplierCodeDuplicate(SQLDB, txtSuppCode.Text, configUserRight.CompanyCode) Then
                'Supplier Code is duplicated
                ToolTipSupplier.ShowHint(My.Resources.Msg_SET_SUPPLIER_DUPLICATE_CODE,
                           My.Resources.Msg_Title_ERR,
                           txtSuppCode,
                           ToolTipLocation.Default)
                Return -1
            End If

        Else

            'Validate Supplier Code Cannot be Empty
            If Me.txtSuppCode.Text.Trim = String.Empty Then
                ToolTipSupplier.ShowHint(
                    My.Resources.Msg_SET_SUPPLIER_CODE_CANNOT_EMPTY,
                    My.Resources.Msg_Title_ERR,
                    txtSuppCode,
                    ToolTipLocation.Default)
                Return -1
            End If


            ' In edit and edit-by-customer modes, a missing source row means the duplicate check
            ' is skipped.
            If FocusedRow IsNot Nothing Then
                ' Both sides are trimmed before comparing, so a row code "S001 " and a typed
                ' "S001" count as unchanged and skip the database lookup. Only a changed code such
                ' as "S002" is checked, which keeps an edited record from clashing with itself.
                If FocusedRow.Item("Supp_Code").ToString.Trim <> txtSuppCode.Text.Trim Then
                    'Supplier Code that Changed
                    'Need to Check Duplicate

                    'Validate Supplier Duplication Code
                    If Common.IsSupplierCodeDuplicate(SQLDB, txtSuppCode.Text, configUserRight.CompanyCode) Then
                        'Supplier Code is duplicated
                        ToolTipSupplier.ShowHint(My.Resources.Msg_SET_SUPPLIER_DUPLICATE_CODE,
                                   My.Resources.Msg_Title_ERR,
                                   txtSuppCode,
                                   ToolTipLocation.Default)
                        Return -1
                    End If

                End If
            End If
        End If

        'UI Validation
        If Common.GetString(LookUpCurrency.EditValue).Trim = String.Empty Then
            ToolTipSupplier.ShowHint(My.Resources.Msg_SET_SUPPLIER_CURRENCY_CANNOT_EMPTY,
                My.Resources.Msg_Title_ERR,
                LookUpCurrency,
                ToolTipLocation.Default)
            Return -1
        End If

        ' Phone prefix and number must be filled together. Prefix "012" with a blank number fails
        ' and focuses the number, and the next check handles the reverse case. And evaluates both
        ' sides, which only costs two text reads here.
        If txtPhoneStart.Text.Trim <> String.Empty And txtPhoneNo.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_PHONE_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPhoneNo.Focus()
            Return -1
        End If

        If txtPhoneStart.Text.Trim = String.Empty And txtPhoneNo.Text.Trim <> String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_PHONE_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPhoneStart.Focus()
            Return -1
        End If

        ' The same pairing rule applies to the fax prefix and number, with the shared
        ' incomplete-fax message.
        If txtfaxStart.Text.Trim <> String.Empty And txtFaxNo.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_FAX_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFaxNo.Focus()
            Return -1
        End If

        If txtfaxStart.Text.Trim = String.Empty And txtFaxNo.Text.Trim <> String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_FAX_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtfaxStart.Focus()
            Return -1
        End If

        'Currency On Fly Validation
        If Common.GetString(LookUpCurrency.EditValue).Trim.ToUpper <> configUserRight.CurrencyCode.ToUpper.Trim Then
            Dim cCurrency As New clsCurrency(SQLDB)
            ' First checks the window from today to tomorrow. If no rate covers it, the user is
            ' told and AddCurrencyOnFly is called for that currency without asking.
            If cCurrency.IsCurrencyDefined(Common.GetString(LookUpCurrency.EditValue), configUserRight.CurrencyCode, configUserRight.CompanyCode, Now.Today, DateAdd(DateInterval.Day, 1, Now.Today)) = False Then
                XtraMessageBox.Show(Me.LookAndFeel,
                       "Currency '" & Common.GetString(LookUpCurrency.EditValue) & "' for today is not defined. please fine tune the currency exchange rate for today. Default exchange rate is your company currency '" & configUserRight.CurrencyCode & "'",
                       My.Resources.Msg_Title_INFO,
                       MessageBoxButtons.OK,
                       MessageBoxIcon.Exclamation)
                XtraFrmCurrency.AddCurrencyOnFly(Common.GetString(LookUpCurrency.EditValue))
            Else
                ' When today is covered, a second check over the next 30 days only offers
                ' AddCurrencyOnFly, and answering No lets validation finish as passed.
                If cCurrency.IsCurrencyDefined(Common.GetString(LookUpCurrency.EditValue), configUserRight.CurrencyCode, configUserRight.CompanyCode, Now.Today, DateAdd(DateInterval.Day, 30, Now.Today)) = False Then
                    If XtraMessageBox.Show(Me.LookAndFeel,
                          "Currency '" & Common.GetString(LookUpCurrency.EditValue) & "' for next 30 days is not defined. please fine tune the currency exchange rate for next 30 days. Default exchange rate is your company currency '" & configUserRight.CurrencyCode & "'",
                          My.Resources.Msg_Title_INFO,
                          MessageBoxButtons.YesNo,
                          MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        XtraFrmCurrency.AddCurrencyOnFly(Common.GetString(LookUpCurrency.EditValue))
                    End If
                End If
            End If
            cCurrency = Nothing
        End If
    End Function

    Private _IsSaved As Boolean
    Public Property IsSaved() As Boolean
        Get
            Return _IsSaved
        End Get
        Set(ByVal value As Boolean)
            _IsSaved = value
        End Set
    End Property

    Private _FocusedRow As DataRow
    ''' <summary>
    ''' Source row for edit, copy and edit-by-customer modes. InitFocusedRowToGrid writes a
    ''' looked-up Supp_ID back into it, changing the caller's row, and EntryValidation compares its
    ''' Supp_Code with the typed code.
    ''' </summary>
    Public Property FocusedRow() As DataRow
        Get
            Return _FocusedRow
        End Get
        Set(ByVal value As DataRow)
            _FocusedRow = value
        End Set
    End Property

    Private _OriginalDs As DataSet
    Public Property OriginalDs() As DataSet
        Get
            Return _OriginalDs
        End Get
        Set(ByVal value As DataSet)
            _OriginalDs = value
        End Set
    End Property


    ''' <summary>
    ''' Holds one of the Language.MODE_* values. EntryValidation reads the field directly and
    ''' InitFocusedRowToGrid reads it through the property, so both see the same mode.
    ''' </summary>
    Private _TableMode As String
    Public Property TableMode() As String
        Get
            Return _TableMode
        End Get
        Set(ByVal value As String)
            _TableMode = value
        End Set
    End Property


    ''' <summary>
    ''' A Tab arriving as a key character is turned into a Right-arrow keystroke sent through
    ''' SendKeys. Other keys pass through untouched.
    ''' </summary>
    Private Sub KeyPressEnabledReplace(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = vbTab Then
            SendKeys.Send("{RIGHT}")
        End If
    End Sub

    ''' <summary>
    ''' Recurses only into GroupControl children, so editors inside other container types are not
    ''' wired. Each call adds a fresh handler, so wiring the same control twice would send two
    ''' Right-arrow keystrokes per Tab.
    ''' </summary>
    Private Sub SetKeypressControl(ByRef c As Control)
        For Each ctrl As Control In c.Controls
            If TypeOf ctrl Is GroupControl Then
                SetKeypressControl(ctrl)
            ElseIf TypeOf ctrl Is TextEdit Then
                AddHandler ctrl.KeyPress, New KeyPressEventHandler(AddressOf KeyPressEnabledReplace)
            ElseIf TypeOf ctrl Is TextBox Then
                AddHandler ctrl.KeyPress, New KeyPressEventHandler(AddressOf KeyPressEnabledReplace)
            End If

        Next
    End Sub

    ''' <summary>
    ''' A mode matching none of the branches leaves the title, the code field and the grid layout as
    ''' they were.
    ''' </summary>
    Private Sub InitFocusedRowToGrid()
        If TableMode = Language.MODE_NEW Then

            Me.Text = My.Resources.XtraFrmSupplier_New
            ApplySavedGridLayout()

        ElseIf TableMode = Language.MODE_EDIT Then
            If FocusedRow IsNot Nothing Then
                Me.txtSuppCode.Text = FocusedRow.Item("Supp_Code").ToString

                ' A DBNull or blank Supp_ID is looked up from the supplier table by code and
                ' company and stored back as text, so later steps find an ID in the row.
                If Convert.IsDBNull(FocusedRow.Item("Supp_ID")) OrElse FocusedRow.Item("Supp_ID").ToString.Trim = String.Empty Then
                    FocusedRow.Item("Supp_ID") = CStr(GetIDValue(SQLDB, Table.TBMsSupplier, FocusedRow.Item("Supp_Code").ToString, configUserRight.CompanyCode))
                End If
            End If
            ' Locks the code only when one was loaded. With no FocusedRow the field stays empty
            ' and editable.
            If Me.txtSuppCode.Text.Trim <> String.Empty Then
                Me.txtSuppCode.Enabled = False
            End If
            Me.Text = My.Resources.XtraFrmSupplier_Edit
            ApplySavedGridLayout()

        ElseIf TableMode = Language.MODE_COPY Then

            ' Copy mode leaves the code editable so a new code can be typed. The duplicate check
            ' covers it.
            Me.Text = My.Resources.XtraFrmSupplier_Copy
            ' Copy loads the source code and ID the same way as edit, but the title is set first
            ' and the code field is never disabled.
            If FocusedRow IsNot Nothing Then
                Me.txtSuppCode.Text = FocusedRow.Item("Supp_Code").ToString
                If Convert.IsDBNull(FocusedRow.Item("Supp_ID")) OrElse FocusedRow.Item("Supp_ID").ToString.Trim = String.Empty Then
                    FocusedRow.Item("Supp_ID") = CStr(GetIDValue(SQLDB, Table.TBMsSupplier, FocusedRow.Item("Supp_Code").ToString, configUserRight.CompanyCode))
                End If
            End If
            ApplySavedGridLayout()


        ElseIf TableMode = Language.MODE_EDIT_BYCUSTOMER Then

            Me.Text = My.Resources.XtraFrmSupplier_Edit

            If FocusedRow IsNot Nothing Then
                Me.txtSuppCode.Text = FocusedRow.Item("Supp_Code").ToString
                If Convert.IsDBNull(FocusedRow.Item("Supp_ID")) OrElse FocusedRow.Item("Supp_ID").ToString.Trim = String.Empty Then
                    FocusedRow.Item("Supp_ID") = CStr(GetIDValue(SQLDB, Table.TBMsSupplier, FocusedRow.Item("Supp_Code").ToString, configUserRight.CompanyCode))
                End If
            End If
            ApplySavedGridLayout()
            ' Edit-by-customer locks the code after the layout is applied, with the same
            ' empty-code exception as edit mode.
            If Me.txtSuppCode.Text.Trim <> String.Empty Then
                Me.txtSuppCode.Enabled = False
            End If
        End If
    End Sub
End Class
