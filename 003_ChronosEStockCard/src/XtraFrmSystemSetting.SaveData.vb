' Saves the system-setting screen to Table_System and to the in-memory application settings. A
' first query checks whether a row exists for compID. If one does, the code builds an UPDATE from
' the check boxes, combos and lookups; if not, it builds an INSERT from the same controls. One
' SqlCommand is reused, so the parameters added along the way travel with whichever statement
' runs. A second UPDATE is then always built for the document-number prefixes, suffixes and
' running numbers, and run on a fresh command. My.Settings, g_DecimalPlace, AllowPartPick and
' PickBasedOrderNo are changed in memory along the way.
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Chronos.EStockCard.Common

Partial Public Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' The connection is opened and closed separately for the probe, the settings statement and the
    ''' number statement, with no transaction around them. A failure in the third step therefore
    ''' leaves the second one applied. Only the third step is inside a Try, so an exception from the
    ''' probe or the settings statement reaches the caller.
    ''' </summary>
    Private Function saveData_New() As Integer
        ' This command serves the probe and then the UPDATE or INSERT. The @compID parameter added
        ' below stays in its collection, and later parameters are added to the same collection.
        Dim sqlcmd As New SqlCommand
        Dim sqlReader As SqlDataReader
        ' Receives the row count returned by the prefix/number UPDATE at the end.
        Dim exitValue As Integer
        'Save Data Into Database
        Dim strCmd As New System.Text.StringBuilder
        ' OpenDB and CloseDB on MainModule.ConnectionStr manage one shared connection, which
        ' DBConnection then exposes to the command.
        MainModule.ConnectionStr.OpenDB()
        sqlcmd.Connection = MainModule.ConnectionStr.DBConnection
        sqlcmd.CommandText = " SELECT * FROM Table_System WHERE compID=@compID"
        sqlcmd.Parameters.AddWithValue("@compID", compID)
        sqlReader = sqlcmd.ExecuteReader()
        ' Read is called only so the reader advances; HasRows alone decides between the update and
        ' insert paths.
        sqlReader.Read()
        If sqlReader.HasRows Then
            ' The reader must be closed before the connection closes and before the same command
            ' is reused for the next statement.
            sqlReader.Close()
            MainModule.ConnectionStr.CloseDB()
            ' Flags are written as quoted text literals rather than parameters. The first flag
            ' starts the SET list, and every later column is appended with a leading comma.
            If chkEnableUOMConversion.Checked Then
                strCmd.Append(" Update Table_System Set enableConv='True'")
            Else
                strCmd.Append(" Update Table_System Set enableConv='False'")
            End If

            If chkenablePrinttagIN.Checked Then
                strCmd.Append(" ,enablePrintTagIn='TRUE'")
            Else
                strCmd.Append(" ,enablePrintTagIn='FALSE'")
            End If

            If chkAutoPrintTagOUT.Checked Then
                strCmd.Append(" ,enablePrintTagOut='TRUE'")
            Else
                strCmd.Append(" ,enablePrintTagOut='FALSE'")

            End If

            If chkEnableAutoUpdateItem.Checked Then
                strCmd.Append(" ,enableAutoItem='TRUE'")
            Else
                strCmd.Append(" ,enableAutoItem='FALSE'")
            End If

            ' CheckState 1 is Checked; Unchecked (0) and Indeterminate (2) both store FALSE.
            If chkPromptUserIfNotRetrieveFollowRule.CheckState = 1 Then
                strCmd.Append(" ,enableShowPrompt='TRUE'")
            Else
                strCmd.Append(" ,enableShowPrompt='FALSE'")
            End If

            If chkBlockUserRetrieveIfNotFollowRule.CheckState = 1 Then
                strCmd.Append(" ,enableAllowProceed='TRUE'")
            Else
                strCmd.Append(" ,enableAllowProceed='FALSE'")
            End If

            ' Only "Chinese" (3) and "English" (2) change the language setting; any other text
            ' leaves it as it was.
            Select Case cmbLanguage.Text
                Case "Chinese"
                    My.Settings.language = 3
                Case "English"
                    My.Settings.language = 2
            End Select
            ' These values go into My.Settings in memory only; nothing in this method calls
            ' My.Settings.Save.
            My.Settings.Date_Format = cmbDateFormat.Text
            My.Settings.Date_Separator = cmbDateSeparator.Text

            ' The decimal count needs both non-empty text and a selected item. Typed text with no
            ' selection changes neither curr_format nor g_DecimalPlace.
            If cmbNumDecimal.Text <> "" Then
                If cmbNumDecimal.SelectedItem Is Nothing = False Then
                    ' Appends a point and one zero per decimal place. For example, curr_format
                    ' "#,##0" with 2 selected becomes "#,##0.00".
                    My.Settings.curr_format = My.Settings.curr_format & "." & StrDup(CInt(cmbNumDecimal.SelectedItem), "0")
                    g_DecimalPlace = CInt(Me.cmbNumDecimal.SelectedItem)
                End If
            End If

            ' The currency column is added only when a currency is chosen; otherwise tb_curr_rate
            ' keeps its stored value.
            If CurrencyLookupEdit.EditValue.ToString.Trim <> "" Then
                strCmd.Append(" ,tb_curr_rate=@tbCurrRate")
                sqlcmd.Parameters.AddWithValue("@tbCurrRate", CurrencyLookupEdit.EditValue.ToString)
            End If


            ' A blank symbol box leaves curr_symbol out of the UPDATE, so its stored value stays.
            If txtCurrSymbol.Text.ToString.Trim <> "" Then
                If chkCurrSymbol.Checked = False Then
                    ' Single quotes are doubled so the typed symbol stays inside the SQL text
                    ' literal.
                    strCmd.Append(" ,curr_symbol='" & txtCurrSymbol.Text.Replace("'", "''") & "'")
                Else
                    strCmd.Append(" ,curr_symbol='') ")
                End If
            End If

            ' Common.GetString turns the selected item into text. With no selection, an empty
            ' string is stored instead of a parameter.
            If Common.GetString(Me.cmbNumDecimal.SelectedItem).Trim <> "" Then
                strCmd.Append(" ,num_decimal=@numDecimal")
                sqlcmd.Parameters.AddWithValue("@numDecimal", Common.GetString(Me.cmbNumDecimal.SelectedItem).Trim)
            Else
                strCmd.Append(" ,num_decimal='' ")
            End If

            If Common.GetString(Me.cmbCurrDecimal.SelectedItem).Trim <> "" Then
                strCmd.Append(" ,num_currdecimal=@numCurrDecimal")
                sqlcmd.Parameters.AddWithValue("@numCurrDecimal", Common.GetString(Me.cmbCurrDecimal.SelectedItem).Trim)
            Else
                strCmd.Append(" ,num_currdecimal='' ")
            End If

            ' A Nothing edit value and a blank one both store an empty tax scheme code.
            If Me.glkTaxScheme.EditValue IsNot Nothing Then
                If Common.GetString(Me.glkTaxScheme.EditValue).Trim <> "" Then
                    strCmd.Append(" ,taxSchemeCode=@taxSchemeCode ")
                    sqlcmd.Parameters.AddWithValue("@taxSchemeCode", Common.GetString(Me.glkTaxScheme.EditValue).Trim)
                Else
                    strCmd.Append(" ,taxSchemeCode='' ")
                End If
            Else
                strCmd.Append(" ,taxSchemeCode='' ")
            End If

            If chkUseSeperateSeq.Checked Then
                strCmd.Append(" ,use_sep_seq='TRUE' ")
            Else
                strCmd.Append(" ,use_sep_seq='FALSE' ")
            End If

            ' The AllowPartPick and PickBasedOrderNo members change along with the database. The
            ' running session uses the new values without reloading them.
            If chkAllowPartPick.Checked Then
                strCmd.Append(" ,allowPartPick='TRUE' ")
                AllowPartPick = True
            Else
                strCmd.Append(" ,allowPartPick='FALSE' ")
                AllowPartPick = False
            End If

            If chkPickBasedOrderNo.Checked Then
                strCmd.Append(" ,pickBasedOrderNo='TRUE' ")
                PickBasedOrderNo = True
            Else
                strCmd.Append(" ,pickBasedOrderNo='FALSE' ")
                PickBasedOrderNo = False
            End If

            ' compID goes into compCat or custCat according to the chosen radio button. If neither
            ' is checked, both columns are left untouched.
            If Me.rdUseGeneral.Checked = True Then
                strCmd.Append(" ,compCat='" & compID & "' ")
            ElseIf Me.rdUseCustomCat.Checked Then
                strCmd.Append(" ,custCat='" & compID & "' ")
            End If

            ' The command text is replaced here, but the parameter collection still holds @compID
            ' and every optional parameter added above.
            ConnectionStr.OpenDB()
            sqlcmd.Connection = MainModule.ConnectionStr.DBConnection
            sqlcmd.CommandText = strCmd.ToString
            sqlcmd.ExecuteNonQuery()
            ConnectionStr.CloseDB()
        Else 'no rows, need to insert
            ' No row exists for compID, so a new row is inserted instead.
            sqlReader.Close()
            MainModule.ConnectionStr.CloseDB()
            ' The first three values are literals: sys_id 'SETUP ', an empty compID and useSeq
            ' 'AUTO'. The remaining values are appended below in code order.
            strCmd.Append(" INSERT INTO Table_System(sys_id,compID, useSeq, enableConv, enablePrintTagIn, enablePrintTagOut, language, Date_Format, Date_Separator, curr_format, tb_curr_rate, curr_symbol, num_decimal, num_currDecimal, taxSchemeCode, compCode, enableAutoItem, enableShowPrompt, enableAllowProceed")
            strCmd.Append(" ,use_sep_seq , pickBasedOrderNo , allowPartPick  ) VALUES ('SETUP ','','AUTO','")
            If chkEnableUOMConversion.Checked Then
                strCmd.Append("True'")
            Else
                strCmd.Append("False'")

            End If

            If chkenablePrinttagIN.Checked Then
                strCmd.Append(" ,'TRUE'")
            Else
                strCmd.Append(" ,'FALSE'")
            End If

            If chkAutoPrintTagOUT.Checked Then
                strCmd.Append(" ,'TRUE'")
            Else
                strCmd.Append(" ,'FALSE'")
            End If

            If chkEnableAutoUpdateItem.Checked Then
                strCmd.Append(" ,'TRUE'")
            Else
                strCmd.Append(" ,'FALSE'")
            End If

            ' The language, date and decimal settings repeat the update path's handling, so
            ' My.Settings ends the same on either path.
            Select Case cmbLanguage.Text
                Case "Chinese"
                    My.Settings.language = 3
                Case "English"
                    My.Settings.language = 2
            End Select
            My.Settings.Date_Format = cmbDateFormat.Text
            My.Settings.Date_Separator = cmbDateSeparator.Text

            If cmbNumDecimal.Text <> "" Then
                If cmbNumDecimal.SelectedItem Is Nothing = False Then
                    My.Settings.curr_format = My.Settings.curr_format & "." & StrDup(CInt(cmbNumDecimal.SelectedItem), "0")
                    g_DecimalPlace = CInt(Me.cmbNumDecimal.SelectedItem)
                End If
            End If

            ' Both radio choices append the same empty literal. With neither checked, no value is
            ' appended.
            If Me.rdUseGeneral.Checked = True Then
                strCmd.Append(",''")
            ElseIf Me.rdUseCustomCat.Checked Then
                strCmd.Append(",''")
            End If

            ' The currency, symbol, decimal and tax values are appended only when present. The
            ' number of values therefore depends on what the user filled in.
            If CurrencyLookupEdit.EditValue.ToString.Trim <> "" Then
                strCmd.Append(" ,@tbCurrRate")
                sqlcmd.Parameters.AddWithValue("@tbCurrRate", CurrencyLookupEdit.EditValue.ToString())
            End If

            If txtCurrSymbol.Text.ToString.Trim <> "" Then
                ' Quotes are doubled here as in the update path. An empty symbol appends no value
                ' at all.
                strCmd.Append(" ,'" & txtCurrSymbol.Text.Replace("'", "''") & "'")
            End If

            ' CheckState 1 (Checked) stores TRUE; any other state stores FALSE.
            If chkPromptUserIfNotRetrieveFollowRule.CheckState = 1 Then
                strCmd.Append(" ,'TRUE'")
            Else
                strCmd.Append(" ,'FALSE'")
            End If

            If chkBlockUserRetrieveIfNotFollowRule.CheckState = 1 Then
                strCmd.Append(" ,'TRUE'")
            Else
                strCmd.Append(" ,'FALSE'")
            End If

            If Common.GetString(Me.cmbNumDecimal.SelectedItem).Trim <> "" Then
                strCmd.Append(" ,@numDecimal")
                sqlcmd.Parameters.AddWithValue("@numDecimal", Common.GetString(Me.cmbNumDecimal.SelectedItem).Trim)
            Else
                strCmd.Append(" ,'' ")
            End If

            If Common.GetString(Me.cmbCurrDecimal.SelectedItem).Trim <> "" Then
                strCmd.Append(" ,@numCurrDecimal")
                sqlcmd.Parameters.AddWithValue("@numCurrDecimal", Common.GetString(Me.cmbCurrDecimal.SelectedItem).Trim)
            Else
                strCmd.Append(" ,'' ")
            End If

            If Me.glkTaxScheme.EditValue IsNot Nothing Then
                If Common.GetString(Me.glkTaxScheme.EditValue).Trim <> "" Then
                    strCmd.Append(" ,@taxSchemeCode ")
                    sqlcmd.Parameters.AddWithValue("@taxSchemeCode", Common.GetString(Me.glkTaxScheme.EditValue).Trim)
                Else
                    strCmd.Append(" ,'' ")
                End If
            Else
                strCmd.Append(" ,'' ")
            End If


            If chkUseSeperateSeq.Checked Then

                strCmd.Append(" ,'TRUE' ")

            Else
                strCmd.Append(" ,'FALSE' ")

            End If

            strCmd.Append(" ,'" & compID)

            If chkAllowPartPick.Checked Then
                strCmd.Append(" ,'TRUE' ")
            Else
                strCmd.Append(" ,'FALSE' ")
            End If

            ' Reopens the connection closed after the probe and runs the INSERT with the
            ' accumulated parameters.
            ConnectionStr.OpenDB()
            sqlcmd.Connection = MainModule.ConnectionStr.DBConnection
            sqlcmd.CommandText = strCmd.ToString
            sqlcmd.ExecuteNonQuery()
            ConnectionStr.CloseDB()
        End If

        'Save System Header
        Dim strHeader As New StringBuilder
        ' This statement is built and run whether the settings row was updated or inserted, and it
        ' always sets useSeq to compID.
        strHeader.Append("Update Table_System Set useSeq ='" & compID & "',")
        ' D1 is added before each document group's columns to separate it from the previous group.
        Dim D1 As String = " ,"
        ' Each document type follows one pattern. Its prefix (fx) and suffix (sx) are written only
        ' when either box is non-blank, after passing through FixQuote. Otherwise only its c
        ' column is set to compID, or a default prefix is written as described below.
        If Me.txtQuotePrefix.Text.Trim <> "" Or Me.cmbQuotePostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("Qfx='" & FixQuote(Me.txtQuotePrefix.Text.Trim) & "',Qsx='" & FixQuote(Me.cmbQuotePostfix.Text.Trim) & "',Qc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("Qc='" & compID & "'")
        End If

        If Me.txtSOPrefix.Text.Trim <> "" Or Me.cmbSOPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("Sfx='" & FixQuote(Me.txtSOPrefix.Text.Trim) & "',Ssx='" & FixQuote(Me.cmbSOPostfix.Text.Trim) & "',Sc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("Sc='" & compID & "'")
        End If

        If Me.txtPickingPrefix.Text.Trim <> "" Or Me.cmbPickingPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("PKfx='" & FixQuote(Me.txtPickingPrefix.Text.Trim) & "',PKsx='" & FixQuote(Me.cmbPickingPostfix.Text.Trim) & "',PKc='" & compID & "')")
        Else
            strHeader.Append(D1)
            strHeader.Append("PKc='" & compID & "'")
        End If


        If Me.txtPackingPrefix.Text.Trim <> "" Or Me.cmbPackingPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("PACKfx='" & FixQuote(Me.txtPackingPrefix.Text.Trim) & "',PACKsx='" & FixQuote(Me.cmbPackingPostfix.Text.Trim) & "',PACKc='" & compID & "')")
        Else
            strHeader.Append(D1)
            strHeader.Append("PACKc='" & compID & "'")
        End If

        If Me.txtShipPrefix.Text.Trim <> "" Or Me.cmbShipPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("DOfx='" & FixQuote(Me.txtShipPrefix.Text.Trim) & "',DOsx='" & FixQuote(Me.cmbShipPostfix.Text.Trim) & "',DOc='" & compID & "',")
        Else
            strHeader.Append(D1)
            ' With both boxes blank, DO falls back to prefix 'DO_' and an empty suffix.
            ' SalesPayment, INV, SRET, POPAY, BILL and GRET below do the same with their own
            ' defaults.
            strHeader.Append("DOfx='DO_',DOsx='',DOc='" & compID & "',")
        End If

        If Me.txtSalesPaymentPrefix.Text.Trim <> "" Or Me.cmbSalesPaymentPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("SalesPaymentfx='" & FixQuote(Me.txtSalesPaymentPrefix.Text.Trim) & "',SalesPaymentsx='" & FixQuote(Me.cmbSalesPaymentPostfix.Text.Trim) & "',SalesPaymentc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("SalesPaymentfx='SP_',SalesPaymentsx='',SalesPaymentc='" & compID & "',")
        End If

        If Me.txtDoPrefix.Text.Trim <> "" Or Me.cmbDoPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("DelfX='" & FixQuote(Me.txtDoPrefix.Text.Trim) & "',DelsX='" & FixQuote(Me.cmbDoPostfix.Text.Trim) & "',Delc='" & compID & "',")
        Else
            strHeader.Append(D1)
            ' Delivery, PO and GRN have no default prefix; leaving both boxes blank only sets
            ' their c column.
            strHeader.Append("Delc='" & compID & "',")
        End If

        If Me.txtInvoicePrefix.Text.Trim <> "" Or Me.cmbInvoicePostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("INVfX='" & FixQuote(Me.txtInvoicePrefix.Text.Trim) & "',INVsX='" & FixQuote(Me.cmbInvoicePostfix.Text.Trim) & "',INVc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("INVfX='INV_',INVsX='',INVc='" & compID & "',")
        End If

        If Me.txtSalesReturnPrefix.Text.Trim <> "" Or Me.cmbSalesReturnPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("SRETfx='" & FixQuote(Me.txtSalesReturnPrefix.Text.Trim) & "',SRETsx='" & FixQuote(Me.cmbSalesReturnPostfix.Text.Trim) & "',SRETc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("SRETfx='SRET_',SRETsx='',SRETc='" & compID & "',")
        End If

        If Me.txtPoPrefix.Text.Trim <> "" Or Me.cmbPOPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("POfx='" & FixQuote(Me.txtPoPrefix.Text.Trim) & "',POsx='" & FixQuote(Me.cmbPOPostfix.Text.Trim) & "',POc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("POc='" & compID & "',")
        End If

        If Me.txtGRNPrefix.Text.Trim <> "" Or Me.cmbGrnPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("GRNfx='" & FixQuote(Me.txtGRNPrefix.Text.Trim) & "',GRNsx='" & FixQuote(Me.cmbGrnPostfix.Text.Trim) & "',GRNc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("GRNc='" & compID & "',")
        End If

        If Me.txtPoPayPrefix.Text.Trim <> "" Or Me.cmbPoPayPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("POPAYfX='" & FixQuote(Me.txtPoPayPrefix.Text.Trim) & "',POPAYsX='" & FixQuote(Me.cmbPoPayPostfix.Text.Trim) & "',POPAYc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("POPAYfX='PAY_',POPAYsX='',POPAYc='" & compID & "',")
        End If

        If Me.txtPurchaseBillPrefix.Text.Trim <> "" Or Me.cmbPurchaseBillPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("BILLfx='" & FixQuote(Me.txtPurchaseBillPrefix.Text.Trim) & "',BILLsx='" & FixQuote(Me.cmbPurchaseBillPostfix.Text.Trim) & "',BILLc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("BILLfx='BILL_',BILLsx='',BILLc='" & compID & "',")
        End If

        If Me.txtGoodsReturnPrefix.Text.Trim <> "" Or Me.cmbGoodReturnPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("GRETfX='" & FixQuote(Me.txtGoodsReturnPrefix.Text.Trim) & "',GRETsX='" & FixQuote(Me.cmbGoodReturnPostfix.Text.Trim) & "',GRETc='" & compID & "'")
        Else
            strHeader.Append(D1)
            strHeader.Append("GRETfX='GRET_',GRETsX='',GRETc='" & compID & "'")
        End If


        If Me.txtCashSalesPrefix.Text.Trim <> "" Or Me.cmbCashSalesPostfix.Text.Trim <> "" Then
            strHeader.Append(D1)
            strHeader.Append("CashSalesfx='" & FixQuote(Me.txtCashSalesPrefix.Text.Trim) & "',CashSalessx='" & FixQuote(Me.cmbCashSalesPostfix.Text.Trim) & "',CashSalesc='" & compID & "',")
        Else
            strHeader.Append(D1)
            strHeader.Append("CashSales='" & compID & "',")
        End If

        ' Each running number is trimmed and has its quotes doubled. If IsPrefix is "P", the
        ' matching indicator column receives compID; for any other value it receives an empty
        ' string. IIf evaluates both branches, and both are plain string expressions.
        strHeader.Append("CashSalesNo='" & Me.txtCashSalesNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "CashSalesPrefixFoundInReportIndicator='" & compID, "CashSalesPrefixFoundInReportIndicator=''"))
        strHeader.Append(", DONo='" & Me.txtDoNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "DOPrefixFoundInReportIndicator='" & compID, "DOPrefixFoundInReportIndicator=''"))
        strHeader.Append(", GoodsReturnNo='" & Me.txtGoodsReturnNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "GoodsReturnPrefixFoundInReportIndicator='" & compID, "GoodsReturnPrefixFoundInReportIndicator=''"))
        strHeader.Append(", GRNNo='" & Me.txtGRNNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "GRNPrefixFoundInReportIndicator='" & compID, "GRNPrefixFoundInReportIndicator=''"))
        strHeader.Append(", InvoiceNo='" & Me.txtInvoiceNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "INVPrefixFoundInReportIndicator='" & compID, "INVPrefixFoundInReportIndicator=''"))
        strHeader.Append(", PackingNo='" & Me.txtPackingNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "PACKPrefixFoundInReportIndicator='" & compID, "PACKPrefixFoundInReportIndicator=''"))
        strHeader.Append(", PickingNo='" & Me.txtPickingNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "PKPrefixFoundInReportIndicator='" & compID, "PKPrefixFoundInReportIndicator=''"))
        strHeader.Append(", PoNo='" & Me.txtPoNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "POPrefixFoundInReportIndicator='" & compID, "POPrefixFoundInReportIndicator=''"))
        strHeader.Append(", PurchaseBillNo='" & Me.txtPurchaseBillNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "BILLPrefixFoundInReportIndicator='" & compID, "BILLPrefixFoundInReportIndicator=''"))
        strHeader.Append(", PoPayNo='" & Me.txtPoPayNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "POPAYPrefixFoundInReportIndicator='" & compID, "POPAYPrefixFoundInReportIndicator=''"))
        strHeader.Append(", QuoteNo='" & Me.txtQuoteNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "QuotePrefixFoundInReportIndicator='" & compID, "QuotePrefixFoundInReportIndicator=''"))
        strHeader.Append(", SalesReturnNo='" & Me.txtSalesReturnNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "SRETPrefixFoundInReportIndicator='" & compID, "SRETPrefixFoundInReportIndicator=''"))
        strHeader.Append(", SalesPaymentNo='" & Me.txtSalesPaymentNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "SalesPaymentPrefixFoundInReportIndicator='" & compID, "SalesPaymentPrefixFoundInReportIndicator=''"))
        strHeader.Append(", ShipNo='" & Me.txtShipNo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "DOPrefixFoundInReportIndicator='" & compID, "DOPrefixFoundInReportIndicator=''"))
        strHeader.Append(", SONo='" & Me.txtSONo.Text.Trim().Replace("'", "''") & "', " & IIf(IsPrefix = "P", "SOPrefixFoundInReportIndicator='" & compID, "SOPrefixFoundInReportIndicator=''"))

        ' Runs the header statement on its own guarded block, so its failures are reported here
        ' rather than passed to the caller.
        If strHeader.ToString.Trim <> "" Then
            Try
                ' A new command leaves the first statement's parameters behind; this statement
                ' uses none.
                sqlcmd = Nothing
                sqlcmd = New SqlCommand
                MainModule.ConnectionStr.OpenDB()
                sqlcmd.Connection = MainModule.ConnectionStr.DBConnection
                ' The timeout comes from CommandTimeOut, while the earlier statements use the
                ' command's default timeout.
                sqlcmd.CommandTimeout = CommandTimeOut
                sqlcmd.CommandText = strHeader.ToString
                ' ExecuteNonQuery returns the affected row count. A result of -1 shows a plain
                ' "Error" box.
                exitValue = sqlcmd.ExecuteNonQuery()
                If exitValue = -1 Then
                    MsgBox("Error", MsgBoxStyle.OkOnly)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Finally
                ' Runs on success and on failure, so the shared connection is closed before the
                ' method returns.
                ConnectionStr.CloseDB()
            End Try
        End If
    End Function

End Class
