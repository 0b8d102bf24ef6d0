' Enforces per-edition record limits and feature locks from a license package code, and keeps
' running counts of companies, products and transactions on disk and in application settings. The
' constructor picks limits from the package code and trial state, then loads the saved counts from
' an encrypted counter file or creates that file. After login, ReadValueAfterLoginForms replaces
' the counts with database totals and calls Save, which rewrites the file and copies the counts
' into settings. Callers then use the Set*Count methods to add deltas, the Is*ExceedLimit and
' Get*LimitBalance methods to test headroom, and the Show* methods to tell the user.
Imports System.IO
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
''' <summary>
''' One instance holds the limits and flags for a single package code, while the counters it reads
''' and writes (ProductCount, CustomerCount, SupplierCount, TransactionCount, CompanyCount) are used
''' by name and are not fields of this class.
''' </summary>
Public Class ProductEditionLimitControl

    ' License PackageCode
    '1 = BASIC_E(old), BASIC_E_DB(old)
    '2 = STANDARD_E(old), STANDARD_E_DB(old)
    '3 = PROFESSIONAL_E(old), PROFESSIONAL_E_DB(old)
    '4 = BASIC_E, BASIC_E_DB, BASIC_E_PDA
    '5 = PROFESSIONAL_E, PROFESSIONAL_E_DB, STANDARD_E_PDA
    '6 = PLUS_E, PLUS_E_DB, PLUS_E_PDA
    '7 = EXPRESS
    ' New License PackageCode
    '8 = BASIC_E_DB, BASIC_E_PDA
    '9 = PROFESSIONAL_E_DB, PROFESSIONAL_E_PDA
    '10 = PLUS_E_DB, PLUS_E_PDA
    Private filename As String = AppDataFolder & "\count.md5"
    ''' <summary>
    ''' Package code compared against the Common.ACTIVATE_PACK_CODE_* constants; it drives the limit
    ''' setup and the Express-only locks and message.
    ''' </summary>
    Private pack As String
    ''' <summary>
    ''' Exposed as PromptLimitMessageDuringUpgradeForms; loadLimitEnabled sets it True only for the
    ''' Express pack and False for every other pack it matches.
    ''' </summary>
    Private isDuringUpgradeForms As Boolean
    ''' <summary>
    ''' Each of these flags is True only on a trial of a matched pack; they are not read by the
    ''' Is*ExceedLimit checks, so callers must test them separately.
    ''' </summary>
    Private isProductLimitEnabled As Boolean
    Private isSupplierLimitEnabled As Boolean
    Private isCustomerLimitEnabled As Boolean
    Private isTxnLimitEnabled As Boolean
    Private isCompanyLimitEnabled As Boolean

    ''' <summary>
    ''' These defaults stay in force when the package code matches no case in loadLimitEnabled; a
    ''' matched pack overwrites them with the same trial numbers or with Integer.MaxValue.
    ''' </summary>
    Public ProductLimit As Integer = 80
    Public CustomerLimit As Integer = 10
    Public SupplierLimit As Integer = 10
    Public TxnLimit As Integer = 5000
    Public CompanyLimit As Integer = 1

    ' Lock the Specific Feature for Express Edition only.
    Enum LockFeatures
        ''' <summary>
        ''' Members from NoRuleOnly onward, except LabelDesignOnly1, are locked outright for Express
        ''' in IsEditionLockFeatures.
        ''' </summary>
        NoRuleOnly      ' Disable N0 Rule only
        NoSerialNoLimitAtLocation  ' No Serial No At Location
        NoFixedItemSet ' No FixedItemSet
        NoStockEdit 'No StockEdit
        NoAlertSystem  ' No Alert System like At Hand, Pending Verification, Draw New Form
        LabelDesignOnly1 ' Label Design : Standard, Custom and Express 
        NoLabelReprint  'Disable Label Reprint
        NoImportInvFromExcel 'Disable import inventory from excel 
        NoPartialTransfer 'Disable partial transfer in Transfer Data to PDA & Transfer Data from PDA
        NoAutoCreateItem
    End Enum
    ''' <summary>
    ''' Chooses the wording in ShowLimitMessage; only transaction shows the remaining balance.
    ''' </summary>
    Enum LimitMessageType
        item
        supp
        cust
        transaction
    End Enum

    ''' <summary>
    ''' Shows the Express notice, built from three resource strings, only when pack is the Express
    ''' code; for any other pack nothing is shown.
    ''' </summary>
    Public Function ShowEditionLockMsg(ByRef lookandfeel As UserLookAndFeel) As Boolean
        ' 7 = EXPRESS Used Express Version
        ' New License PackageCode
        ' 8 = BASIC_E_DB, BASIC_E_PDA  

        ' 9 = PROFESSIONAL_E_DB, PROFESSIONAL_E_PDA
        ' 10 = PLUS_E_DB, PLUS_E_PDA
        Select Case pack
            Case Common.ACTIVATE_PACK_CODE_EXPRESS
                XtraMessageBox.Show(lookandfeel, My.Resources.Msg_COM_Exceed_WarehouseExpress & vbCrLf & vbCrLf & My.Resources.Msg_COM_Exceed_WarehouseExpress_1 & vbCrLf & vbCrLf & My.Resources.Msg_COM_Exceed_WarehouseExpress_2, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Select
        ' The result is True whatever the pack, so callers cannot use it to learn whether the
        ' message appeared.
        Return True
    End Function

    ''' <summary>
    ''' bal is shown only for the transaction type; the item, customer and supplier types open a
    ''' modal question form whose remark text comes from resources, with the entity word placed
    ''' between them.
    ''' </summary>
    Public Sub ShowLimitMessage(ByRef lookandfeel As UserLookAndFeel, ByVal bal As Integer, ByVal limittype As LimitMessageType)
        If limittype = LimitMessageType.transaction Then
            XtraMessageBox.Show(lookandfeel, My.Resources.Msg_COM_EXCEED_LIMIT1 & " " & bal & My.Resources.Msg_COM_EXCEED_LIMIT4, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' A new form is built on each call and disposed after ShowDialog returns, because a
            ' form shown modally is not disposed when it closes.
            Dim form As New XtraFrmQuestion
            form.WindowState = FormWindowState.Normal
            form.StartPosition = FormStartPosition.CenterScreen

            Select Case limittype
                Case LimitMessageType.item
                    form.lblRemark.Text = "" & My.Resources.Msg_COM_EXCEED_LIMIT1 & " " & "item" & My.Resources.Msg_COM_EXCEED_LIMIT2_1 & "" & My.Resources.Msg_COM_EXCEED_LIMIT3
                Case LimitMessageType.cust
                    form.lblRemark.Text = "" & My.Resources.Msg_COM_EXCEED_LIMIT1 & " " & "customer" & My.Resources.Msg_COM_EXCEED_LIMIT2_2 & "" & My.Resources.Msg_COM_EXCEED_LIMIT3
                Case LimitMessageType.supp
                    form.lblRemark.Text = "" & My.Resources.Msg_COM_EXCEED_LIMIT1 & " " & "supplier" & My.Resources.Msg_COM_EXCEED_LIMIT2_3 & "" & My.Resources.Msg_COM_EXCEED_LIMIT3
            End Select

            form.ShowDialog()
            form.Dispose()
            form = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Every feature is locked only under the Express pack; with any other pack the Select falls
    ''' through and the result is False.
    ''' </summary>
    Public Function IsEditionLockFeatures(ByVal obj As LockFeatures) As Boolean

        Select Case pack
            Case Common.ACTIVATE_PACK_CODE_EXPRESS
                Select Case obj
                    Case LockFeatures.LabelDesignOnly1
                        ' The label-design lock depends on how many designs the current company
                        ' already has, e.g. 5 gives False so another may be added, while 6 or more
                        ' gives True.
                        Dim count = Common.GetLabelDesignCount(CurrentDBSetting, g_CompanyID)
                        If count >= 6 Then
                            Return True
                        Else
                            Return False
                        End If
                    ' The rest of the enum members are locked outright for Express, so a new
                    ' member that is left out of this list returns False.
                    Case LockFeatures.NoRuleOnly, LockFeatures.NoSerialNoLimitAtLocation, LockFeatures.NoFixedItemSet, LockFeatures.NoStockEdit, LockFeatures.NoAlertSystem, LockFeatures.NoLabelReprint, LockFeatures.NoImportInvFromExcel, LockFeatures.NoPartialTransfer, LockFeatures.NoAutoCreateItem
                        Return True
                End Select

        End Select

        Return False
    End Function

    ''' <summary>
    ''' Setting this after construction changes the lock and message checks but does not rerun
    ''' loadLimitEnabled, so the limits and flags keep the values from the original code.
    ''' </summary>
    Public Property Package() As String
        Get
            Return pack
        End Get
        Set(ByVal value As String)
            pack = value
        End Set
    End Property

    ''' <summary>
    ''' pack must be assigned before loadLimitEnabled, because that method selects on it; the
    ''' counter file is read only after the limits are set.
    ''' </summary>
    Public Sub New(ByVal PackageCode As String)
        pack = PackageCode
        'read the isProductLimitEnabled and limit from setting here. to compare the length.
        loadLimitEnabled()
        ' Fills the product, transaction and company counts from the counter file, or writes a new
        ' file from the current counts and then zeroes them.
        ReadCounterFileExists()

    End Sub

    ''' <summary>
    ''' Refreshes all five counters from the database for the logged-in company, then calls Save so
    ''' the file and settings match the database totals.
    ''' </summary>
    Public Sub ReadValueAfterLoginForms()
        GetInitialCompanyCountFromDB(CurrentDBSetting)
        GetInitialProductCountFromDB(CurrentDBSetting)
        GetInitialCustomerCountFromDB(CurrentDBSetting)
        GetInitialSupplierCountFromDB(CurrentDBSetting)
        GetInitialTxnCountFromDB(CurrentDBSetting)
        Save()
    End Sub

    ''' <summary>
    ''' Backed by isDuringUpgradeForms, so its value comes from loadLimitEnabled until a caller sets
    ''' it.
    ''' </summary>
    Public Property PromptLimitMessageDuringUpgradeForms() As Boolean
        Get
            Return isDuringUpgradeForms
        End Get
        Set(ByVal value As Boolean)
            isDuringUpgradeForms = value
        End Set
    End Property

    Public Property IsProductLimit() As Boolean
        Get
            Return isProductLimitEnabled
        End Get
        Set(ByVal value As Boolean)
            isProductLimitEnabled = value
        End Set
    End Property
    Public Property IsSupplierLimit() As Boolean
        Get
            Return isSupplierLimitEnabled
        End Get
        Set(ByVal value As Boolean)
            isSupplierLimitEnabled = value
        End Set
    End Property
    Public Property IsCustomerLimit() As Boolean
        Get
            Return isCustomerLimitEnabled
        End Get
        Set(ByVal value As Boolean)
            isCustomerLimitEnabled = value
        End Set
    End Property
    Public Property IsTransactionLimit() As Boolean
        Get
            Return isTxnLimitEnabled
        End Get
        Set(ByVal value As Boolean)
            isTxnLimitEnabled = value
        End Set
    End Property
    Public Property IsCompanyLimit() As Boolean
        Get
            Return isCompanyLimitEnabled
        End Get
        Set(ByVal value As Boolean)
            isCompanyLimitEnabled = value
        End Set
    End Property
    ''' <summary>
    ''' Exceeded means the count has reached the limit, e.g. CustomerLimit 10 with 10 customers
    ''' gives True, so the next insert should be blocked; the same &gt;= test applies to suppliers,
    ''' products and transactions.
    ''' </summary>
    Public Function IsCustomerExceedLimit() As Boolean
        Return CustomerCount >= CustomerLimit
    End Function
    Public Function IsSupplierExceedLimit() As Boolean
        Return SupplierCount >= SupplierLimit
    End Function
    Public Function isProductExceedLimit() As Boolean
        Return ProductCount >= ProductLimit
    End Function
    Public Function IsTxnExceedLimit() As Boolean
        Return TransactionCount >= TxnLimit
    End Function

    ''' <summary>
    ''' Unlike the other checks this uses a strict &gt;, e.g. CompanyLimit 1 with 1 company gives
    ''' False and only a second company gives True.
    ''' </summary>
    Public Function IsCompanyExceedLimit() As Boolean
        Return CompanyCount > CompanyLimit
    End Function

    ''' <summary>
    ''' Each GetInitial*FromDB method overwrites its counter with the database total rather than
    ''' adding to it, and returns the new value.
    ''' </summary>
    Public Function GetInitialProductCountFromDB(ByRef dbset As DBsetting) As Integer
        ProductCount = Common.GetItemCount(g_CompanyID, True)
        Return ProductCount
    End Function

    Public Function GetInitialCustomerCountFromDB(ByRef dbset As DBsetting) As Integer
        CustomerCount = Common.GetCustomerCount(g_CompanyID)
        Return CustomerCount
    End Function
    Public Function GetInitialSupplierCountFromDB(ByRef dbset As DBsetting) As Integer
        SupplierCount = Common.GetSupplierCount(g_CompanyID)
        Return SupplierCount
    End Function
    ' Get transaction count from DB
    Public Function GetInitialTxnCountFromDB(ByRef dbset As DBsetting) As Integer
        ' txn count from sr movement instead of sr transaction
        TransactionCount = Common.GetTxnCountFromSrMovement(-1)

        Return TransactionCount
    End Function
    ''' <summary>
    ''' The remaining headroom is clamped at zero, e.g. limit 10 with 7 used gives 3, and with 12
    ''' used gives 0 instead of -2; the same rule applies to the three methods below.
    ''' </summary>
    Public Function GetCustomerLimitBalance() As Integer
        Return IIf(CustomerLimit - CustomerCount < 0, 0, CustomerLimit - CustomerCount)
    End Function

    Public Function GetSupplierLimitBalance() As Integer
        Return IIf(SupplierLimit - SupplierCount < 0, 0, SupplierLimit - SupplierCount)
    End Function

    Public Function GetProductLimitBalance() As Integer
        Return IIf(ProductLimit - ProductCount < 0, 0, ProductLimit - ProductCount)
    End Function

    Public Function GetTxnLimitBalance() As Integer
        Return IIf(TxnLimit - TransactionCount < 0, 0, TxnLimit - TransactionCount)
    End Function

    ''' <summary>
    ''' Counts companies through the given DB setting instead of the current company ID used by the
    ''' other counts.
    ''' </summary>
    Public Function GetInitialCompanyCountFromDB(ByRef dbset As DBsetting) As Integer
        CompanyCount = Common.GetCompanyCount(dbset)
        Return CompanyCount
    End Function

    ''' <summary>
    ''' All five matched packs set the same values: on a trial every limit is on with 80 products,
    ''' 10 customers, 10 suppliers, 5000 transactions and 1 company, otherwise every limit is off
    ''' and set to Integer.MaxValue so the exceed checks never trip.
    ''' </summary>
    Private Sub loadLimitEnabled()
        ' Reset first so that only the Express case below can turn it on.
        isDuringUpgradeForms = False 'set it to false since customer product is already upgrade.

        Select Case pack

            Case Common.ACTIVATE_PACK_CODE_BASIC

                If IsTrialVersion Then
                    isProductLimitEnabled = True : ProductLimit = 80
                    isCustomerLimitEnabled = True : CustomerLimit = 10
                    isSupplierLimitEnabled = True : SupplierLimit = 10
                    isTxnLimitEnabled = True : TxnLimit = 5000
                    isCompanyLimitEnabled = True : CompanyLimit = 1
                Else
                    isProductLimitEnabled = False : ProductLimit = Integer.MaxValue
                    isCustomerLimitEnabled = False : CustomerLimit = Integer.MaxValue
                    isSupplierLimitEnabled = False : SupplierLimit = Integer.MaxValue
                    isTxnLimitEnabled = False : TxnLimit = Integer.MaxValue
                    isCompanyLimitEnabled = False : CompanyLimit = Integer.MaxValue
                End If


            Case Common.ACTIVATE_PACK_CODE_STANDARD

                If IsTrialVersion Then
                    isProductLimitEnabled = True : ProductLimit = 80
                    isCustomerLimitEnabled = True : CustomerLimit = 10
                    isSupplierLimitEnabled = True : SupplierLimit = 10
                    isTxnLimitEnabled = True : TxnLimit = 5000
                    isCompanyLimitEnabled = True : CompanyLimit = 1
                Else
                    isProductLimitEnabled = False : ProductLimit = Integer.MaxValue
                    isCustomerLimitEnabled = False : CustomerLimit = Integer.MaxValue
                    isSupplierLimitEnabled = False : SupplierLimit = Integer.MaxValue
                    isTxnLimitEnabled = False : TxnLimit = Integer.MaxValue
                    isCompanyLimitEnabled = False : CompanyLimit = Integer.MaxValue
                End If


            Case Common.ACTIVATE_PACK_CODE_PROFESSIONAL

                If IsTrialVersion Then
                    isProductLimitEnabled = True : ProductLimit = 80
                    isCustomerLimitEnabled = True : CustomerLimit = 10
                    isSupplierLimitEnabled = True : SupplierLimit = 10
                    isTxnLimitEnabled = True : TxnLimit = 5000
                    isCompanyLimitEnabled = True : CompanyLimit = 1
                Else
                    isProductLimitEnabled = False : ProductLimit = Integer.MaxValue
                    isCustomerLimitEnabled = False : CustomerLimit = Integer.MaxValue
                    isSupplierLimitEnabled = False : SupplierLimit = Integer.MaxValue
                    isTxnLimitEnabled = False : TxnLimit = Integer.MaxValue
                    isCompanyLimitEnabled = False : CompanyLimit = Integer.MaxValue
                End If

            Case Common.ACTIVATE_PACK_CODE_PLUS

                If IsTrialVersion Then
                    isProductLimitEnabled = True : ProductLimit = 80
                    isCustomerLimitEnabled = True : CustomerLimit = 10
                    isSupplierLimitEnabled = True : SupplierLimit = 10
                    isTxnLimitEnabled = True : TxnLimit = 5000
                    isCompanyLimitEnabled = True : CompanyLimit = 1
                Else
                    isProductLimitEnabled = False : ProductLimit = Integer.MaxValue
                    isCustomerLimitEnabled = False : CustomerLimit = Integer.MaxValue
                    isSupplierLimitEnabled = False : SupplierLimit = Integer.MaxValue
                    isTxnLimitEnabled = False : TxnLimit = Integer.MaxValue
                    isCompanyLimitEnabled = False : CompanyLimit = Integer.MaxValue
                End If

            Case Common.ACTIVATE_PACK_CODE_EXPRESS

                ' Express is the only pack that sets the upgrade flag, before the same trial or
                ' full limits as the other packs.
                isDuringUpgradeForms = True
                If IsTrialVersion Then
                    isProductLimitEnabled = True : ProductLimit = 80
                    isCustomerLimitEnabled = True : CustomerLimit = 10
                    isSupplierLimitEnabled = True : SupplierLimit = 10
                    isTxnLimitEnabled = True : TxnLimit = 5000
                    isCompanyLimitEnabled = True : CompanyLimit = 1
                Else
                    isProductLimitEnabled = False : ProductLimit = Integer.MaxValue
                    isCustomerLimitEnabled = False : CustomerLimit = Integer.MaxValue
                    isSupplierLimitEnabled = False : SupplierLimit = Integer.MaxValue
                    isTxnLimitEnabled = False : TxnLimit = Integer.MaxValue
                    isCompanyLimitEnabled = False : CompanyLimit = Integer.MaxValue
                End If

        End Select

    End Sub

    ''' <summary>
    ''' If the counter file is missing, it is created and seeded with the three current counts; if
    ''' it exists, each encrypted line is decrypted and its value copied into both the counter and
    ''' My.Settings.
    ''' </summary>
    Public Sub ReadCounterFileExists()
        ' Only company, product and transaction counts are kept in this file; customer and
        ' supplier counts are not read here.
        If My.Computer.FileSystem.FileExists(filename) = False Then
            Try
                If Directory.Exists(AppDataFolder) = False Then
                    Directory.CreateDirectory(AppDataFolder)
                End If
                ' OpenOrCreate is used, though the branch runs only when the file was absent, so
                ' the file holds exactly the three lines written below.
                Using sw As StreamWriter = New StreamWriter(File.Open(filename, FileMode.OpenOrCreate))
                    sw.WriteLine(CryptoEngine.Encrypt(CStr("COUNT_COMPANY_START=") & CompanyCount))
                    sw.WriteLine(CryptoEngine.Encrypt(CStr("COUNT_PRODUCT_START=") & ProductCount))
                    sw.WriteLine(CryptoEngine.Encrypt(CStr("COUNT_TRANSACTION_START=") & TransactionCount))
                    sw.Close()
                End Using
                ' After seeding the file, the in-memory counts are zeroed, so they stay at 0 until
                ' ReadValueAfterLoginForms reloads them from the database.
                ProductCount = 0        ' Product
                TransactionCount = 0    ' Transaction
                CompanyCount = 0   ' Company
            Catch exAccess As UnauthorizedAccessException
                ' When the folder or file cannot be written, the last counts saved in application
                ' settings are used instead.
                ProductCount = My.Settings.prod_limit
                TransactionCount = My.Settings.txn_limit
                CompanyCount = My.Settings.company_limit
            Finally

            End Try
        Else
            ' Reading also opens with OpenOrCreate, so a file removed between the existence check
            ' and this call is recreated empty and the loop ends at once.
            Try
                'Create an instance of StreamReader to read from a file.
                Using sr As StreamReader = New StreamReader(File.Open(AppDataFolder & "\count.md5", FileMode.OpenOrCreate))
                    Dim line As String = Nothing
                    Do
                        ' Read the lines from the file until the end 
                        ' of the file is reached.
                        line = sr.ReadLine()
                        ' ReadLine returns Nothing at end of file, which both skips this block and
                        ' ends the loop below.
                        If line IsNot Nothing Then
                            Dim decryptStr As String = CryptoEngine.Decrypt(line)
                            If InStr(decryptStr, "=") <> -1 Then
                                ' A line such as "COUNT_PRODUCT_START=42" splits into the key and
                                ' "42"; the key is matched after trimming and upper-casing, and
                                ' unknown keys are ignored.
                                Dim values() As String = decryptStr.Split("=".ToCharArray())
                                Select Case values(0).ToUpper.Trim
                                    Case "COUNT_PRODUCT_START"
                                        ProductCount = CInt(values(1))
                                        ' Mirroring each count into settings gives the
                                        ' access-denied fallbacks a value to read.
                                        My.Settings.prod_limit = ProductCount
                                    Case "COUNT_TRANSACTION_START"
                                        TransactionCount = CInt(values(1))
                                        My.Settings.txn_limit = TransactionCount
                                    Case "COUNT_COMPANY_START"
                                        CompanyCount = CInt(values(1))
                                        My.Settings.company_limit = CompanyCount
                                End Select
                            End If
                        End If
                    Loop Until line Is Nothing
                End Using
            Catch exAccess As UnauthorizedAccessException
                ' Same settings fallback as the create branch when the file cannot be opened for
                ' reading.
                ProductCount = My.Settings.prod_limit
                TransactionCount = My.Settings.txn_limit
                CompanyCount = My.Settings.company_limit

            End Try
        End If
    End Sub

    ''' <summary>
    ''' These getters return the shared counters without touching the file or the database.
    ''' </summary>
    Public Function GetCompanyCount() As Integer
        Return CompanyCount
    End Function

    Public Function GetProductCount() As Integer
        Return ProductCount
    End Function

    Public Function GetTransactionCount() As Integer
        Return TransactionCount
    End Function

#Region "Set Count"

    ''' <summary>
    ''' Each Set*Count method adds a delta, not an absolute value, to both the counter and its
    ''' settings entry, e.g. count 1 after an insert and -1 after a delete, and returns the new
    ''' total; nothing is written to disk until Save runs.
    ''' </summary>
    Public Function SetCompanyCount(ByVal count As Integer) As Integer

        My.Settings.company_limit += count
        CompanyCount += count

        Return CompanyCount

    End Function

    Public Function SetProductCount(ByVal count As Integer) As Integer
        My.Settings.prod_limit += count
        ProductCount += count
        Return ProductCount
    End Function

    Public Function SetTransactionCount(ByVal count As Integer) As Integer
        My.Settings.txn_limit += count
        TransactionCount += count
        Return TransactionCount
    End Function
    ''' <summary>
    ''' Supplier and customer deltas reach only settings and the counter, since the counter file has
    ''' no lines for them.
    ''' </summary>
    Public Function SetSuppCount(ByVal count As Integer) As Integer
        My.Settings.supp_limit += count
        SupplierCount += count
        Return SupplierCount
    End Function
    ''' <summary>
    ''' Same delta rule as SetSuppCount, applied to the customer counter and cust_limit.
    ''' </summary>
    Public Function SetCustCount(ByVal count As Integer) As Integer
        My.Settings.cust_limit += count
        CustomerCount += count
        Return CustomerCount
    End Function

    ' Saves the count to settings file.
    Public Sub Save()
        ' Writes the company, product and transaction counts to the counter file, then copies them
        ' into settings and saves settings, which runs after the Try whether the file was written
        ' or not.
        Try
            If Directory.Exists(AppDataFolder) = False Then
                Directory.CreateDirectory(AppDataFolder)
            End If

            ' With no existing file, the three lines are written fresh and Exit Try skips the
            ' rewrite below.
            If My.Computer.FileSystem.FileExists(filename) = False Then
                Using countWriter As StreamWriter = New StreamWriter(filename)
                    countWriter.WriteLine(CryptoEngine.Encrypt(CStr("COUNT_COMPANY_START=") & CompanyCount))
                    countWriter.WriteLine(CryptoEngine.Encrypt(CStr("COUNT_PRODUCT_START=") & ProductCount))
                    countWriter.WriteLine(CryptoEngine.Encrypt(CStr("COUNT_TRANSACTION_START=") & TransactionCount))
                    countWriter.Close()
                    Exit Try
                End Using
            End If
            ' The existing file is rewritten line by line into a .tmp file, keeping the order of
            ' its keys; any line whose key is not one of the three names is not copied.
            Dim sr As StreamReader = New StreamReader(filename)
            Dim sw As StreamWriter = New StreamWriter(Path.ChangeExtension(filename, ".tmp"))
            Dim line As String = sr.ReadLine()
            While line IsNot Nothing
                Dim newline As String = CryptoEngine.Decrypt(line)

                Dim values() As String = newline.Split("=".ToCharArray())
                ' Only the key is taken from the old line; the value written is always the current
                ' in-memory count.
                Select Case values(0).ToUpper.Trim
                    Case "COUNT_PRODUCT_START"
                        sw.WriteLine(CryptoEngine.Encrypt("COUNT_PRODUCT_START=" & ProductCount))
                    Case "COUNT_TRANSACTION_START"
                        sw.WriteLine(CryptoEngine.Encrypt("COUNT_TRANSACTION_START=" & TransactionCount))
                    Case "COUNT_COMPANY_START"
                        sw.WriteLine(CryptoEngine.Encrypt("COUNT_COMPANY_START=" & CompanyCount))
                End Select
                line = sr.ReadLine()
            End While

            sr.Close()
            sw.Close()
            ' The temporary file replaces the original only after both streams are closed, so the
            ' copy reads a complete file and the original can be overwritten.
            File.Copy(Path.ChangeExtension(filename, ".tmp"), filename, True)
            File.Delete(Path.ChangeExtension(filename, ".tmp"))
        Catch ex As UnauthorizedAccessException
            'we must read settings from appconfig
            ProductCount = My.Settings.prod_limit
            ' If the file cannot be written, the counters are reloaded from settings, so in-memory
            ' changes since the last successful save are replaced by the values in settings.
            TransactionCount = My.Settings.txn_limit
            CompanyCount = My.Settings.company_limit
        End Try
        ' Settings receive the final counts on every path, so the next access-denied fallback
        ' reads what this call settled on.
        My.Settings.prod_limit = ProductCount
        My.Settings.txn_limit = TransactionCount
        My.Settings.company_limit = CompanyCount
        ' Persists all user settings, including the supplier and customer entries changed by
        ' SetSuppCount and SetCustCount.
        My.Settings.Save()

    End Sub
#End Region

End Class
