' Tracks edits on the system settings form, saves them, and handles the form's helper buttons. The
' editors' Validated and CheckStateChanged handlers compare each control with the value held by
' fMain.TheInstance or My.Settings, and set the shared isSettingChanged flag when they differ.
' SaveSystemSetting checks input with valInput. If the product edition changed, it rebuilds the
' main window's menus, trees and skin, then writes the settings file and My.Settings and clears
' the flag. Other handlers keep the date format and separator in step, switch the currency symbol
' source, reset hit ranking, change the database collation and open the in_header additional-info
' setup dialog.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Data
Imports System.IO
Imports System.Text.RegularExpressions
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmSystemSetting
    Inherits XtraForm

    '--------------------------------------------------------------------------------------------
    'save event
    '--------------------------------------------------------------------------------------------

    Private Sub SaveSystemSetting()
        ' The whole save depends on valInput returning 0. Any other value leaves the package
        ' setting, the settings file, My.Settings and isSettingChanged untouched.
        If valInput() = 0 Then
            'check if the package is changed, if yes, need to conclude the setup
            If Not My.Settings.package_module.Trim.Equals(lkProductEdition.EditValue.ToString.ToUpper()) Then
                ' The new edition code goes into My.Settings before SavePackageSetting and the
                ' fMain rebuild calls run, so anything they read from package_module already sees
                ' the new edition.
                My.Settings.package_module = Common.GetString(lkProductEdition.EditValue).ToUpper()
                PackageSetting.SavePackageSetting()
                fMain.TheInstance.ReloadSkinOnMain()
                fMain.TheInstance.RebuildAllTree()
                fMain.TheInstance.SetupProductEdition()
                fMain.TheInstance.SetupMenuAccessLevelByUserManagerPrivileges()

                'setup main menu bar
                If fMain.TheInstance.UserCtrlOperationMenu IsNot Nothing Then
                    fMain.TheInstance.SetupMenuPrivilegesForOperationMainScreen(fMain.TheInstance.UserCtrlOperationMenu)
                End If

                If fMain.TheInstance.UserCtrlPurchaseMenu IsNot Nothing Then
                    fMain.TheInstance.SetupMenuPrivilegesForPurchaseMainScreen(fMain.TheInstance.UserCtrlPurchaseMenu)
                End If

                If fMain.TheInstance.UserCtrlSalesMenu IsNot Nothing Then
                    fMain.TheInstance.SetupMenuPrivilegesForSalesMainScreen(fMain.TheInstance.UserCtrlSalesMenu)
                End If

                ' Tab visibility and the form's skin are applied last, after trees and menu
                ' privileges reflect the new edition.
                fMain.TheInstance.ControlWhichTabPagesToShow()
                Common.ApplyDefaultSkin(Me)
            End If
            'Save the setting file with trapping
            Dim ret As Integer = saveSettingFile()
            If ret >= 0 Then

                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK_RESTART, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' My.Settings.Save is reached only on the success branch, after the user has seen
                ' the message. On failure, values already assigned to My.Settings (package_module
                ' above, the default operation tasks) are not persisted by this method.
                My.Settings.Save()
                disableAllButtons()
                ' Once the flag is cleared, the handlers below must set it again before a later
                ' edit counts as a change.
                isSettingChanged = False
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Like the three handlers after it, this runs when focus leaves the box and compares the box
    ''' with the value fMain holds. These handlers only ever set the flag to True: once set, putting
    ''' the box back does not clear it.
    ''' </summary>
    Private Sub chkAutoPrintTagOUT_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoPrintTagOUT.Validated
        If chkAutoPrintTagOUT.Checked <> fMain.TheInstance.auto_print_tagOUT Then
            isSettingChanged = True
        End If
    End Sub

    Private Sub chkEnableAutoUpdateItem_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableAutoUpdateItem.Validated
        If chkEnableAutoUpdateItem.Checked <> fMain.TheInstance.enableAutoUpdateItem Then
            isSettingChanged = True
        End If
    End Sub

    Private Sub chkEnableUOMConversion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableUOMConversion.Validated
        If chkEnableUOMConversion.Checked <> fMain.TheInstance.enableUOMConversion Then
            isSettingChanged = True
        End If
    End Sub


    Private Sub chkenablePrinttagIN_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkenablePrinttagIN.Validated
        If chkenablePrinttagIN.Checked <> fMain.TheInstance.enablePrinttagIN Then
            isSettingChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Only the display texts "English" and "Chinese" are recognised. A blank or any other text
    ''' leaves the flag alone. The stored code is uppercased before comparing, so a stored "en_us"
    ''' with English selected counts as unchanged.
    ''' </summary>
    Private Sub cmbLanguage_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLanguage.Validated
        If cmbLanguage.Text.Trim <> String.Empty Then
            Select Case cmbLanguage.Text

                Case "English"
                    'set language setting to EN
                    If My.Settings.language.ToUpper <> "EN_US" Then
                        isSettingChanged = True
                    End If

                Case "Chinese"
                    'set language setting to TW
                    If My.Settings.language.ToUpper <> "ZH_TW" Then
                        isSettingChanged = True
                    End If


            End Select
        End If

    End Sub

    ''' <summary>
    ''' Runs on every value change, not only on validation, so the currency label follows the
    ''' selection as the user browses.
    ''' </summary>
    Private Sub CurrencyLookupEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurrencyLookupEdit.EditValueChanged
        Call setCurrencyLabel()
    End Sub

    Private Sub CurrencyLookupEdit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurrencyLookupEdit.Validated
        ' The comparison runs only when the display text matches a lookup entry. It is an exact
        ' string match of the edit value against the company base currency.
        If CurrencyLookupEdit.IsDisplayTextValid Then
            If Not CurrencyLookupEdit.EditValue.ToString.Equals(fMain.TheInstance.CompanyBaseCurrency) Then
                isSettingChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works out the currently saved decimal part of the currency format and compares it with the
    ''' selected decimal text. The saved format comes from My.Settings.curr_format, or from the
    ''' company format when that setting is blank.
    ''' </summary>
    Private Sub cmbNumDecimal_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNumDecimal.Validated
        Dim real As String = String.Empty
        Dim format As String = String.Empty
        Dim numDecimal As String = String.Empty

        If My.Settings.curr_format.Trim <> String.Empty Then
            real = My.Settings.curr_format
        Else
            real = fMain.TheInstance.CompanyCurrencyFormat
        End If

        Dim arrSplit() As String = real.Split(".".ToCharArray)

        numDecimal = String.Empty

        ' Example: "#,##0.000" splits into "#,##0" and "000", so numDecimal is "000". A format
        ' with no dot, such as "#,##0", yields the fallback "00".
        If arrSplit.Length > 0 Then
            format = arrSplit(0).Trim

            If arrSplit.Length > 1 Then

                numDecimal = arrSplit(1).Trim
            Else
                numDecimal = "00"
            End If
        Else
            format = arrSplit(0).Trim
            numDecimal = "00"
        End If


        ' The combo text must equal the digit string exactly: "00" against a saved "000" raises
        ' the flag.
        If cmbNumDecimal.Text.Equals(numDecimal) = False Then
            isSettingChanged = True
        End If
    End Sub


    ''' <summary>
    ''' The flag is raised when the new check state differs from fMain's block_user_retrieve_onhand
    ''' in either direction.
    ''' </summary>
    Private Sub chkBlockUserRetrieveIfNotFollowRule_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBlockUserRetrieveIfNotFollowRule.CheckStateChanged

        If fMain.TheInstance.block_user_retrieve_onhand = True Then

            If chkBlockUserRetrieveIfNotFollowRule.CheckState = CheckState.Unchecked Then
                isSettingChanged = True

            End If

        Else
            If chkBlockUserRetrieveIfNotFollowRule.CheckState = CheckState.Checked Then
                isSettingChanged = True
            End If
        End If

        ' Blocking implies prompting: checking this box forces the prompt box checked. That
        ' assignment raises the prompt box's CheckStateChanged handler, which then does its own
        ' flag comparison.
        If chkBlockUserRetrieveIfNotFollowRule.CheckState = CheckState.Checked Then
            chkPromptUserIfNotRetrieveFollowRule.CheckState = CheckState.Checked
        End If

    End Sub

    ''' <summary>
    ''' Enforces the same rule from the prompt side: unchecking prompt while block is checked sets
    ''' it back to Checked. That nested change re-enters this handler before the first call
    ''' continues. Example: PromptUserFIFO is True, block is checked, and the user unchecks prompt.
    ''' Both the nested call and the rest of the outer call then read Checked, so no change is
    ''' flagged.
    ''' </summary>
    Private Sub chkPromptUserIfNotRetrieveFollowRule_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPromptUserIfNotRetrieveFollowRule.CheckStateChanged
        If chkPromptUserIfNotRetrieveFollowRule.CheckState = CheckState.Unchecked Then
            If chkBlockUserRetrieveIfNotFollowRule.CheckState = CheckState.Checked Then
                chkPromptUserIfNotRetrieveFollowRule.CheckState = CheckState.Checked
            End If
        End If

        If fMain.TheInstance.PromptUserFIFO = True Then

            If chkPromptUserIfNotRetrieveFollowRule.CheckState = CheckState.Unchecked Then
                isSettingChanged = True
            End If

        Else
            If chkPromptUserIfNotRetrieveFollowRule.CheckState = CheckState.Checked Then
                isSettingChanged = True
            End If
        End If
    End Sub


    'Default operation task for transaction IN & OUT Screen
    Private Sub btnChangeINOperationTask_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnChangeINOperationTask.ButtonClick
        ' AssignDefaultOperationTask gives back a task description for "IN". A result that is
        ' Nothing or blank is treated as clearing the default. The description is shown on the
        ' button, but it is converted to a task code and only the code is stored in
        ' My.Settings.Default_IN_OPE.
        Dim operationTaskDesc As String = ClsAssignDefaultOperationTask.AssignDefaultOperationTask("IN")
        If operationTaskDesc IsNot Nothing AndAlso operationTaskDesc.Trim() <> String.Empty Then
            btnChangeINOperationTask.Text = operationTaskDesc

            'change to code
            Dim operationTaskCode As String = String.Empty
            operationTaskCode = Common.GetTxnTaskCodeFromDesc(fMain.TheInstance.DBstg, fMain.TheInstance.objLangCap, operationTaskDesc, True)
            ' If no code is found for the description, the button shows the new text while
            ' Default_IN_OPE keeps its old code and the flag is not touched.
            If operationTaskCode IsNot Nothing AndAlso operationTaskCode.Trim <> String.Empty Then
                If Not operationTaskCode.Trim.Equals(My.Settings.Default_IN_OPE.Trim) Then isSettingChanged = True
                My.Settings.Default_IN_OPE = operationTaskCode
            End If
        Else
            ' Clearing empties both the text and the stored code. The flag is raised only if a
            ' code was stored before.
            btnChangeINOperationTask.Text = String.Empty
            If My.Settings.Default_IN_OPE.Trim <> String.Empty Then isSettingChanged = True
            My.Settings.Default_IN_OPE = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the IN handler, using "OUT" and Default_OUT_OPE.
    ''' </summary>
    Private Sub BtnChangeOUTOperationTask_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles BtnChangeOUTOperationTask.ButtonClick
        Dim operationTaskDesc As String = ClsAssignDefaultOperationTask.AssignDefaultOperationTask("OUT")
        If operationTaskDesc IsNot Nothing AndAlso operationTaskDesc.Trim() <> String.Empty Then
            BtnChangeOUTOperationTask.Text = operationTaskDesc

            'change to code
            Dim operationTaskCode As String = String.Empty
            operationTaskCode = Common.GetTxnTaskCodeFromDesc(fMain.TheInstance.DBstg, fMain.TheInstance.objLangCap, operationTaskDesc, True)
            If operationTaskCode IsNot Nothing AndAlso operationTaskCode.Trim <> String.Empty Then
                If Not operationTaskCode.Trim.Equals(My.Settings.Default_OUT_OPE.Trim) Then isSettingChanged = True
                My.Settings.Default_OUT_OPE = operationTaskCode
            End If
        Else
            BtnChangeOUTOperationTask.Text = String.Empty
            If My.Settings.Default_OUT_OPE.Trim <> String.Empty Then isSettingChanged = True
            My.Settings.Default_OUT_OPE = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Re-derives the code from the displayed text with a database lookup on each validation, and
    ''' compares it with the stored code. It is skipped when either side is blank, so clearing the
    ''' default is tracked only by the button-click handler.
    ''' </summary>
    Private Sub btnChangeINOperationTask_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeINOperationTask.Validated
        If btnChangeINOperationTask.Text.Trim <> String.Empty AndAlso My.Settings.Default_IN_OPE.Trim <> String.Empty Then
            If Common.GetString(Common.GetTxnTaskCodeFromDesc(fMain.TheInstance.DBstg, fMain.TheInstance.objLangCap, btnChangeINOperationTask.Text.Trim, True)).Trim.Equals(My.Settings.Default_IN_OPE.Trim) = False Then
                isSettingChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check as the IN validation, against Default_OUT_OPE.
    ''' </summary>
    Private Sub BtnChangeOUTOperationTask_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnChangeOUTOperationTask.Validated
        If BtnChangeOUTOperationTask.Text.Trim <> String.Empty AndAlso My.Settings.Default_OUT_OPE.Trim <> String.Empty Then
            If Common.GetString(Common.GetTxnTaskCodeFromDesc(fMain.TheInstance.DBstg, fMain.TheInstance.objLangCap, BtnChangeOUTOperationTask.Text.Trim, True)).Trim.Equals(My.Settings.Default_OUT_OPE.Trim) = False Then
                isSettingChanged = True
            End If
        End If
    End Sub

    'reset hit rank
    Private Sub cmdResetHitRank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResetHitRank.Click
        ' The reset needs OK on a confirmation whose default button is Cancel, so pressing Enter
        ' does not reset.
        If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_SYSTEM_RESET_CONF, My.Resources.Msg_Title_CFM, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            ' Return codes -1 to -4 each map to their own failure message. Any other value is
            ' treated as success.
            Select Case Common.ResetHitRankingTable(fMain.TheInstance.DBstg, fMain.TheInstance.objLangCap)
                Case -1
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_SYSTEM_RESET_LOC_RANK_FAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -2
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_SYSTEM_RESET_ITEM_RANK_FAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -3
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_SYSTEM_RESET_ITEM_LOC_RANK_FAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -4
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_SYSTEM_RESET_FAILED_AT_SYS_SET, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_SYSTEM_RESET_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The label shows the client's Today in gcSQLDateFormat, while
                    ' resetHitRankDate takes the server date, so the two can differ when the
                    ' clocks disagree.
                    lblResetDate.Text = My.Resources.Msg_SET_SYSTEM_RESET_MSG1 & Format(Today, fMain.TheInstance.gcSQLDateFormat)
                    fMain.TheInstance.resetHitRankDate = Common.GetServerDate(fMain.TheInstance.DBstg)

            End Select
        End If
    End Sub

    'Currency Format
    Private Sub chkCurrSymbol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCurrSymbol.CheckedChanged
        ' When checked, the currency choice is locked and the symbol box is filled from fMain's
        ' currency format info. Unchecking unlocks both editors and refreshes the label.
        If chkCurrSymbol.Checked = True Then
            CurrencyLookupEdit.Properties.ReadOnly = True
            txtCurrSymbol.Enabled = False
            txtCurrSymbol.Text = fMain.TheInstance.sCurrencyFormatInfo.NumberFormat.CurrencySymbol
        Else
            CurrencyLookupEdit.Properties.ReadOnly = False
            CurrencyLookupEdit.Enabled = True
            txtCurrSymbol.Enabled = True
            Call setCurrencyLabel()
        End If
    End Sub

    ' [ BT 1764 THAI BAHT SYMBOL - wrong date] - Begin
    Private Sub cmbDateSeparator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDateSeparator.SelectedIndexChanged
        ' Acts only when the sample lacks the chosen separator, so a separator set by the format
        ' handler below, whose sample already contains it, causes no rework. Example: format
        ' "dd/MM/yyyy" with "." chosen becomes "dd.MM.yyyy". In the sample, only the first of the
        ' other two separators found is replaced.
        If Not lblDateSample.Text.Contains(cmbDateSeparator.Text) Then
            Select Case cmbDateSeparator.Text

                Case "."
                    cmbDateFormat.Text = cmbDateFormat.Text.Replace("/", cmbDateSeparator.Text)
                    cmbDateFormat.Text = cmbDateFormat.Text.Replace("-", cmbDateSeparator.Text)
                    If lblDateSample.Text.Contains("/") Then
                        lblDateSample.Text = lblDateSample.Text.Replace("/", cmbDateSeparator.Text)
                    ElseIf lblDateSample.Text.Contains("-") Then
                        lblDateSample.Text = lblDateSample.Text.Replace("-", cmbDateSeparator.Text)
                    End If

                Case "/"
                    cmbDateFormat.Text = cmbDateFormat.Text.Replace(".", cmbDateSeparator.Text)
                    cmbDateFormat.Text = cmbDateFormat.Text.Replace("-", cmbDateSeparator.Text)
                    If lblDateSample.Text.Contains(".") Then
                        lblDateSample.Text = lblDateSample.Text.Replace(".", cmbDateSeparator.Text)
                    ElseIf lblDateSample.Text.Contains("-") Then
                        lblDateSample.Text = lblDateSample.Text.Replace("-", cmbDateSeparator.Text)
                    End If

                Case "-"
                    cmbDateFormat.Text = cmbDateFormat.Text.Replace(".", cmbDateSeparator.Text)
                    cmbDateFormat.Text = cmbDateFormat.Text.Replace("/", cmbDateSeparator.Text)
                    If lblDateSample.Text.Contains(".") Then
                        lblDateSample.Text = lblDateSample.Text.Replace(".", cmbDateSeparator.Text)
                    ElseIf lblDateSample.Text.Contains("/") Then
                        lblDateSample.Text = lblDateSample.Text.Replace("/", cmbDateSeparator.Text)
                    End If

            End Select
        End If
    End Sub

    Private Sub cmbDateFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDateFormat.SelectedIndexChanged
        ' The sample is rebuilt from today's date using the format text. In .NET custom formats
        ' "/" is replaced by the current culture's date separator, so the sample can show a
        ' different character than the format text. The separator combo is then synced from the
        ' first of ".", "/", "-" found in the format.
        lblDateSample.Text = Now.Date.ToString(cmbDateFormat.Text)
        If cmbDateFormat.Text.Contains(".") Then
            cmbDateSeparator.Text = "."
        ElseIf cmbDateFormat.Text.Contains("/") Then
            cmbDateSeparator.Text = "/"
        ElseIf cmbDateFormat.Text.Contains("-") Then
            cmbDateSeparator.Text = "-"
        End If
    End Sub
    ' [ BT 1764 THAI BAHT SYMBOL - wrong date] - End

    Private Sub glkCollation_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkCollation.Enter
        ' The collation list is reloaded from the database each time the lookup gets focus.
        Call Common.LookupDatabaseCollation(fMain.TheInstance.DBstg, glkCollation)
    End Sub


    Private Sub cmdChangeCollation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeCollation.Click
        ' Two guards run before any SQL: the collation must be non-blank and must match the
        ' letters, digits and underscore pattern. The name is concatenated into ALTER DATABASE
        ' text, since a collation name cannot be passed as a SQL parameter.
        If Common.GetString(glkCollation.EditValue).Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, "[Change Collation] can't be blank. Kindly select the appropriate collation.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'collation names hold only letters, digits and underscores
        If Not Regex.IsMatch(Common.GetString(glkCollation.EditValue).Trim, "^[A-Za-z0-9_]+$") Then
            XtraMessageBox.Show(Me.LookAndFeel, "[Change Collation] is not a valid collation name. Kindly select the appropriate collation.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'First Confirmation
        If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_IF_CHANGE_COLLATE, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            ' Declared outside the Try so the Finally block can close its connection.
            Dim pRecMgtSetting As DBsetting = Nothing

            Try

                Dim mSqlCommand As New SqlCommand

                'First: Change the collation for "IC#####" database
                fMain.TheInstance.DBstg.OpenDB()
                mSqlCommand.Connection = fMain.TheInstance.DBstg.DBConnection
                ' Builds text such as "Alter Database [name] Collate Latin1_General_CI_AS;". The
                ' database name is bracketed and the collation is appended unquoted.
                mSqlCommand.CommandText = "Alter Database [" & fMain.TheInstance.DBstg.DatabaseName & "] Collate " & Common.GetString(glkCollation.EditValue).ToString & ";"
                mSqlCommand.ExecuteNonQuery()

                'Second: Change the collation for "ICRecMgt####" database
                pRecMgtSetting = fMain.TheInstance.DBstg.Copy
                pRecMgtSetting.DatabaseName = My.Resources.Databasename_MASTER_FILE
                If pRecMgtSetting.LoginDB IsNot Nothing Then
                    mSqlCommand.Connection = pRecMgtSetting.DBConnection
                    mSqlCommand.CommandText = "Alter Database [" & pRecMgtSetting.DatabaseName & "] Collate " & Common.GetString(glkCollation.EditValue).ToString & ";"
                    mSqlCommand.ExecuteNonQuery()
                End If

                XtraMessageBox.Show(Me.LookAndFeel, "[Change of collation successfully. The eStock Card system must restart for new configuration to take effect]", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As SqlException

                XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally

                ' Both connections are closed whether or not either ALTER failed. The copy is
                ' closed only if it obtained a connection.
                fMain.TheInstance.DBstg.CloseDB()
                If pRecMgtSetting IsNot Nothing AndAlso pRecMgtSetting.DBConnection IsNot Nothing Then
                    pRecMgtSetting.CloseDB()
                End If
                pRecMgtSetting = Nothing

            End Try
        End If

    End Sub

    Private Sub cmdINAddInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdINAddInfo.Click
        'retrieve the saved field data here
        Dim dsSelectedField As DataSet = Common.LookupINField(fMain.TheInstance.DBstg.DBConnection, fMain.TheInstance.objLangCap, False, False, True)

        ' AcceptChanges marks every row Unchanged, so any Added, Modified or Deleted row states
        ' the dialog sees come from edits made there.
        dsSelectedField.AcceptChanges() 'reset the Rowstate format

        ' The dialog gets the in_header table name, the saved fields and an empty change list. It
        ' is shown modally and disposed right away, so nothing is read back from it here.
        Dim XtraFormAddInfoSrcr As New Chronos.EStockCard.XtraFrmStorageAddInfoSetupScreen
        XtraFormAddInfoSrcr.TableName = "in_header"
        XtraFormAddInfoSrcr.dsSelectedField = dsSelectedField
        XtraFormAddInfoSrcr.LayoutControlChangesList = New Hashtable
        XtraFormAddInfoSrcr.StartPosition = FormStartPosition.CenterScreen
        XtraFormAddInfoSrcr.ShowDialog()
        XtraFormAddInfoSrcr.Dispose()
        XtraFormAddInfoSrcr = Nothing
    End Sub

End Class
