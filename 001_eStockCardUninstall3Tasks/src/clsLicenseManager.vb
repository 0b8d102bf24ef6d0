' Keeps an application's license state in two encrypted text files, a license file and a counter
' file, plus an optional company file, and decides from them and this machine's processor and C:
' volume IDs whether the product may run. CreateLicenseFiles turns the seven-group key in
' KeyVault.Placeholder into the license file, and CreateCounterFiles writes the counter file from
' the RenewDate and period that step leaves in the fields. VerifyLicenseKey is the main check: it
' copies missing files into place, reads both files into the private fields, sets the validity and
' expiry flags through VerifyExpired, and returns 1 or a negative code. Several steps go through
' KeyVault.g_ActiveLicenseMgr rather than Me, so the checks agree with each other only when this
' object is that shared instance. PrintData and ePrintPage draw a one-page form around text the
' caller supplies.
Imports System.IO
Imports System.Management
Imports System.Text
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports LicenseGuard

Public Class clsLicenseManager

    'License 
    Private _isLicenseValid As Boolean = False
    ''' <summary>
    ''' Stays -1 until VerifyLicenseKey runs; afterwards it holds 1 on success or one of that
    ''' method's negative codes.
    ''' </summary>
    Private _verifiedLicenseResult As Integer = -1
    'Evalutaion
    Friend LicenseType As String = "EVAL" 'EVAL,1YEAR,NOLIMIT
    Private _isEvalution As Boolean = False
    ''' <summary>
    ''' Holds the MonthPeriod value from the license file; CreateCounterFiles adds it as days for
    ''' evaluation licenses and as months for "1YEAR", and for "1YEAR" ReadLicenseFiles also copies
    ''' it into _subscriptionPeriod.
    ''' </summary>
    Private _evalutionPeriod As Integer = 30
    ''' <summary>
    ''' Day counter for evaluation licenses; VerifyExpired sets it to the full period once the
    ''' expiry date has passed or while today is before RenewDate.
    ''' </summary>
    Private _evalutionCurrentCount As Integer = 1
    'Activation
    Private _activateReminderCount As Integer = 100
    Private _activateReminderCurrentCount As Integer = 0
    Private IsDelayedActivate As Boolean = False
    'Module Level Item
    Private gItemList As New ArrayList
    'ID Keys
    Private _processorID As String = ""
    ''' <summary>
    ''' Both IDs come from the license file and are compared with GetMachineInfo in
    ''' VerifyLicenseKey, where the check fails only when neither matches.
    ''' </summary>
    Private _hardDriveSrNo As String = ""
    'Extend Trial Version
    Private _productID As Integer = -1
    Private _isEvalutionPeriodExpired As Boolean = False
    'Uninstall Option
    Private _getInstalledID As Integer = -1
    Private _getInstalledDate As Date
    Private _extendTrialVersionCount As Integer = 0
    'Client Version
    Private gModuleCode As String = ""
    Private _expiredDate As Date
    Private UninstallCode As String = ""
    ''' <summary>
    ''' Start value that ReadCounterFiles recognises: if ReadLicenseFiles found no RenewUpdateDate
    ''' line, the installed date replaces it. CreateCounterFiles uses it as the base for the
    ''' installed and expiry dates.
    ''' </summary>
    Private RenewDate As Date = CDate("1/1/2009")
    ''' <summary>
    ''' Starts True and is cleared only by VerifyExpired, for a "NOLIMIT" license or a "1YEAR"
    ''' license inside its renew-to-expiry window.
    ''' </summary>
    Private _isSubscriptionExpired As Boolean = True
    Private _getSubscriptionRenewDate As Date
    Private _subscriptionPeriod As Integer = 0
    'Counter Version
    Public g_licenseFileFolderR As String = "C:\Company Name\Application name\"
    Public g_CounterFileFolderR As String = "C:\Company Name\Application name\Counters\"
    Public g_licenseFileFolder As String = "C:\Company Name\Application name\"
    Public g_CounterFileFolder As String = "C:\Company Name\Application name\Counter"
    ''' <summary>
    ''' Returned by IsUpdateVersion; when True, VerifyLicenseKey rewrites a mismatched ProductID in
    ''' the license file instead of failing at once.
    ''' </summary>
    Private gUseTrailVersion As Boolean = True
    ''' <summary>
    ''' The product ID this build expects: VerifyLicenseKey compares the file's ProductID with it,
    ''' and the identification and uninstall codes begin with it.
    ''' </summary>
    Private gReadedProductID As Integer = 14
    Public g_licenseFileNameR As String = "C:\Company Name\Application name\LicenseKey.txt"
    Public g_CounterFileNameR As String = "C:\Company Name\Application name\Counter\Counter.txt"
    Public g_CompanyFileNameR As String = "C:\Company Name\Application name\Counter\CompanyInfo.txt"
    Public g_licenseFileName As String = "C:\Company Name\Application name\LicenseKey.txt"
    Public g_CounterFileName As String = "C:\Company Name\Application name\Counter\Counter.txt"
    Public g_CompanyFileName As String = "C:\Company Name\Application name\Counter\CompanyInfo.txt"
    ''' <summary>
    ''' Built once, when the object is created, from the date of that day formatted day/month/year.
    ''' </summary>
    Public g_TrialVersionActivationCode As String = "ACCOUNT" & Format(Today, "dd/MM/yyyy")
    Public g_DefaultHardDrive As String = "WD-WMAYU9195204"
    Public g_DefaultProcessorID As String = "BFEBFBFF000206A7"
    Private gTrialNotAllow As Boolean = False
    Private gExtendTrialVersion As Boolean = False
    ''' <summary>
    ''' Today's date formatted with KeyVault.KeyPrefix and converted back to a Date, so it carries
    ''' no time part; ReadCounterFiles overwrites it from a LastExtendTrialVersionDate line.
    ''' </summary>
    Private gInstallDate As Date = CDate(Format(Today, KeyVault.KeyPrefix))

    ''' <summary>
    ''' Carries the font, text and images from PrintData to the ePrintPage handler, which receives
    ''' only the event arguments.
    ''' </summary>
    Private PrintInfo As New PrintContext
#Region "Properties"

    ''' <summary>
    ''' Read through the shared instance by VerifyLicenseKey to decide whether a product ID mismatch
    ''' may be rewritten.
    ''' </summary>
    Public ReadOnly Property IsUpdateVersion() As Boolean
        Get
            Return gUseTrailVersion
        End Get
    End Property

    Public ReadOnly Property GetDefaultProductID() As Integer
        Get
            Return gReadedProductID
        End Get
    End Property

    Public Property GetInstalledID() As Integer
        Get
            Return _getInstalledID
        End Get
        Set(ByVal value As Integer)
            _getInstalledID = value
        End Set
    End Property

    Public Property GetInstalledDate() As Date
        Get
            Return _getInstalledDate
        End Get
        Set(ByVal value As Date)
            _getInstalledDate = value
        End Set
    End Property

    ''' <summary>
    ''' Set only by VerifyExpired or by callers; VerifyProductActivation maps False to -301.
    ''' </summary>
    Public Property IsLicenseValid() As Boolean
        Get
            Return _isLicenseValid
        End Get
        Set(ByVal value As Boolean)
            _isLicenseValid = value
        End Set
    End Property

    Public Property IsEvalution() As Boolean
        Get
            Return _isEvalution
        End Get
        Set(ByVal value As Boolean)
            _isEvalution = value
        End Set
    End Property

    Public Property IsEvalutionPeriodExpired() As Boolean
        Get
            Return _isEvalutionPeriodExpired
        End Get
        Set(ByVal value As Boolean)
            _isEvalutionPeriodExpired = value
        End Set
    End Property

    Public Property ProductID() As Integer
        Get
            Return _productID
        End Get
        Set(ByVal value As Integer)
            _productID = value
        End Set
    End Property

    ''' <summary>
    ''' Mirrors the code stored by the last VerifyLicenseKey call; VerifyProductActivation reads it
    ''' from the shared instance.
    ''' </summary>
    Public Property VerifiedLicenseResult() As Integer
        Get
            Return _verifiedLicenseResult
        End Get
        Set(ByVal value As Integer)
            _verifiedLicenseResult = value
        End Set
    End Property

    Public Property GetLicenseType() As String
        Get
            Return LicenseType
        End Get
        Set(ByVal value As String)
            LicenseType = value
        End Set
    End Property

    Public Property EvalutionPeriod() As Integer
        Get
            Return _evalutionPeriod
        End Get
        Set(ByVal value As Integer)
            _evalutionPeriod = value
        End Set
    End Property

    Public Property EvalutionCurrentCount() As Integer
        Get
            Return _evalutionCurrentCount
        End Get
        Set(ByVal value As Integer)
            _evalutionCurrentCount = value
        End Set
    End Property

    Public Property ActivateReminderCount() As Integer
        Get
            Return _activateReminderCount
        End Get
        Set(ByVal value As Integer)
            _activateReminderCount = value
        End Set
    End Property

    Public Property ActivateReminderCurrentCount() As Integer
        Get
            Return _activateReminderCurrentCount
        End Get
        Set(ByVal value As Integer)
            _activateReminderCurrentCount = value
        End Set
    End Property

    Public Property ProcessorID() As String
        Get
            Return _processorID
        End Get
        Set(ByVal value As String)
            _processorID = value
        End Set
    End Property

    Public Property HardDriveSrNo() As String
        Get
            Return _hardDriveSrNo
        End Get
        Set(ByVal value As String)
            _hardDriveSrNo = value
        End Set
    End Property

    Public Property ExtendTrialVersionCount() As Integer
        Get
            Return _extendTrialVersionCount
        End Get
        Set(ByVal value As Integer)
            _extendTrialVersionCount = value
        End Set
    End Property

    Public Property IsSubscriptionExpired() As Boolean
        Get
            Return _isSubscriptionExpired
        End Get
        Set(ByVal value As Boolean)
            _isSubscriptionExpired = value
        End Set
    End Property

    Public Property SubscriptionPeriod() As Integer
        Get
            Return _subscriptionPeriod
        End Get
        Set(ByVal value As Integer)
            _subscriptionPeriod = value
        End Set
    End Property

    Public Property GetSubscriptionRenewDate() As Date
        Get
            Return _getSubscriptionRenewDate
        End Get
        Set(ByVal value As Date)
            _getSubscriptionRenewDate = value
        End Set
    End Property

    Public Property ExpiredDate() As Date
        Get
            Return _expiredDate
        End Get
        Set(ByVal value As Date)
            _expiredDate = value
        End Set
    End Property

#End Region

#Region "Counter and License File Function"

    ''' <summary>
    ''' Parses the decrypted license file line by line into the fields. Returns True after a full
    ''' read, False on any exception, and also False, the default Boolean result, when the file is
    ''' missing.
    ''' </summary>
    Public Function ReadLicenseFiles() As Boolean
        Try
            ' A missing file sets KeyVault.SetupDone to True and returns without touching any
            ' field.
            If IO.File.Exists(g_licenseFileName) = False Then
                KeyVault.SetupDone = True
                Exit Function
            Else
                KeyVault.SetupDone = False
            End If
            Dim LineString As String
            Dim oneString() As String
            Dim twoString() As String
            Dim threeString() As String
            Dim fourString() As String
            Dim fiveString() As String
            Dim sixString() As String
            Dim sevenString() As String
            Dim eightString() As String
            Using sr As New StreamReader(g_licenseFileName)
                Do
                    ' Each stored line is decrypted before matching. A key is found by substring
                    ' search, so the order of the ElseIf tests decides which branch a line takes,
                    ' and only the first matching branch runs.
                    LineString = KeyVault.DecryptText(sr.ReadLine)
                    If InStr(LineString, "LicenseType") <> 0 Then
                        ' The value is the text after the first "="; if the value itself contains
                        ' "=", only the part before the next "=" is kept.
                        oneString = LineString.Split("=")
                        If oneString.Length > 1 Then

                            ' "EVAL" sets _isEvalution, "1YEAR" sets gExtendTrialVersion and
                            ' "NOLIMIT" sets gTrialNotAllow; any other value, or a line without
                            ' "=", sets KeyVault.SetupDone to True. These flags are only ever set
                            ' to True here and are not reset between reads.
                            LicenseType = oneString(1).Trim
                            If LicenseType = "EVAL" Then
                                _isEvalution = True
                            ElseIf LicenseType = "1YEAR" Then
                                gExtendTrialVersion = True
                            ElseIf LicenseType = "NOLIMIT" Then
                                gTrialNotAllow = True
                            Else
                                KeyVault.SetupDone = True
                            End If
                        Else
                            KeyVault.SetupDone = True
                        End If
                    ElseIf InStr(LineString, "InstalledID") <> 0 Then
                        twoString = LineString.Split("=")
                        If twoString.Length > 1 Then
                            ' Implicit conversion from text to Integer: a non-numeric value throws
                            ' and the whole read returns False.
                            _getInstalledID = twoString(1).Trim
                        Else
                            _getInstalledID = -1
                        End If

                    ElseIf InStr(LineString, "ProductID") <> 0 Then
                        threeString = LineString.Split("=")
                        If threeString.Length > 1 Then
                            _productID = threeString(1).Trim
                        Else
                            _productID = -1
                        End If

                    ElseIf InStr(LineString, "ProcessorID") <> 0 Then
                        fourString = LineString.Split("=")
                        If fourString.Length > 1 Then
                            _processorID = fourString(1).Trim
                        Else
                            _processorID = ""
                        End If

                    ElseIf InStr(LineString, "HardDriveSrNo") <> 0 Then
                        fiveString = LineString.Split("=")
                        If fiveString.Length > 1 Then
                            _hardDriveSrNo = fiveString(1).Trim
                        Else
                            _hardDriveSrNo = ""
                        End If

                    ElseIf InStr(LineString, "MonthPeriod") <> 0 Then
                        sixString = LineString.Split("=")
                        If sixString.Length > 1 Then
                            _evalutionPeriod = sixString(1).Trim
                        Else
                            _evalutionPeriod = 0
                        End If

                    ElseIf InStr(LineString, "AllowModuleCode") <> 0 Then
                        sevenString = LineString.Split("=")
                        If sevenString.Length > 1 Then
                            gModuleCode = sevenString(1).Trim
                            ' The module list is rebuilt from the stored AllowModuleCode value; a
                            ' nonempty value shorter than eight characters throws inside
                            ' LoadModuleItems and the read returns False.
                            LoadModuleItems(sevenString(1).Trim)
                        Else
                            gModuleCode = ""
                            gItemList.Clear()
                        End If
                    ElseIf InStr(LineString, "RenewUpdateDate") <> 0 Then
                        eightString = LineString.Split("=")
                        If eightString.Length > 1 Then
                            ' The value is parsed as a date and formatted back with
                            ' KeyVault.KeyPrefix before it is assigned, so only what that format
                            ' keeps survives.
                            RenewDate = Format(CDate(eightString(1).Trim), KeyVault.KeyPrefix)
                        End If
                    End If
                Loop Until LineString Is Nothing OrElse LineString.Trim = String.Empty
                sr.Close()
                ' For "1YEAR" the MonthPeriod value doubles as the subscription length; every
                ' other type gets 0.
                If LicenseType = "1YEAR" Then
                    _subscriptionPeriod = _evalutionPeriod
                Else
                    _subscriptionPeriod = 0
                End If
            End Using

            ReadLicenseFiles = True
        Catch ex As Exception
            ReadLicenseFiles = False
        End Try
    End Function

    ''' <summary>
    ''' Sets the validity, expiry and SetupDone flags from LicenseType, today's date and the dates
    ''' that ReadLicenseFiles and ReadCounterFiles load, so it must run after both reads.
    ''' </summary>
    Sub VerifyExpired()

        ' A "NOLIMIT" license never expires and needs no date check.
        If (LicenseType = "NOLIMIT") Then
            _isSubscriptionExpired = False
            _isLicenseValid = True
            KeyVault.SetupDone = False
        ElseIf (LicenseType = "1YEAR") Then
            ' A "1YEAR" license is past its term after _expiredDate and is not valid while today
            ' is before the renew date held by the shared instance; between the two it is valid
            ' and unexpired. Past expiry still leaves _isLicenseValid True, and only the expired
            ' flag tells the two cases apart.
            If (GetDateTimeNow() > _expiredDate) Then
                _isSubscriptionExpired = True
                _isLicenseValid = True
                KeyVault.SetupDone = True
            ElseIf (GetDateTimeNow() < KeyVault.g_ActiveLicenseMgr.GetSubscriptionRenewDate) Then
                _isLicenseValid = False
                KeyVault.SetupDone = True
            Else
                _isSubscriptionExpired = False
                _isLicenseValid = True
                KeyVault.SetupDone = False
            End If
        Else
            ' Every other type, "EVAL" included, follows the same three cases, with RenewDate as
            ' the lower bound.
            If (GetDateTimeNow() > _expiredDate) Then
                _evalutionCurrentCount = _evalutionPeriod
                _isEvalutionPeriodExpired = True
                _isLicenseValid = True
                KeyVault.SetupDone = True
            ElseIf (GetDateTimeNow() < RenewDate) Then
                _evalutionCurrentCount = _evalutionPeriod
                _isLicenseValid = False
                KeyVault.SetupDone = True
            Else
                ' Days used so far, counting today: with a 30-day period and _expiredDate ten days
                ' ahead, 30 - 10 + 1 = 21. TotalDays is a whole number when neither date has a
                ' time part.
                _evalutionCurrentCount = _evalutionPeriod - CInt(_expiredDate.Subtract(GetDateTimeNow()).TotalDays) + 1
                _isEvalutionPeriodExpired = False
                _isLicenseValid = True
                KeyVault.SetupDone = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same line-by-line scheme as ReadLicenseFiles to the counter file. Returns True
    ''' after a full read, False on any exception, and False without reading when the file is
    ''' missing.
    ''' </summary>
    Public Function ReadCounterFiles() As Boolean
        Try
            If IO.File.Exists(g_CounterFileName) = False Then
                Exit Function
            End If
            Dim LineString As String
            Dim oneString() As String
            Dim twoString() As String
            Dim threeString() As String
            Dim fourString() As String
            Dim fiveString() As String
            Dim sixString() As String
            Dim sevenString() As String
            Using sr As New StreamReader(g_CounterFileName)
                Do
                    LineString = KeyVault.DecryptText(sr.ReadLine)
                    ' Matching is by substring, so the test order matters; the line written as
                    ' "GetLastExtendTrialVersionDate" is caught by the
                    ' "LastExtendTrialVersionDate" branch.
                    If InStr(LineString, "InstalledDate") <> 0 Then
                        oneString = LineString.Split("=")
                        If oneString.Length > 1 Then
                            _getInstalledDate = CDate(oneString(1).Trim)
                        Else
                            ' A key line without "=" falls back to today.
                            _getInstalledDate = GetDateTimeNow()
                        End If
                    ElseIf InStr(LineString, "ExpiredDate") <> 0 Then
                        twoString = LineString.Split("=")
                        If twoString.Length > 1 Then
                            ' An ExpiredDate value that does not parse is ignored, and the
                            ' previous value stays.
                            If IsDate(twoString(1).Trim) Then
                                _expiredDate = CDate(twoString(1).Trim)
                            End If
                        End If

                    ElseIf InStr(LineString, "LastExtendTrialVersionDate") <> 0 Then
                        threeString = LineString.Split("=")
                        If threeString.Length > 1 Then
                            gInstallDate = CDate(threeString(1).Trim)
                        End If

                    ElseIf InStr(LineString, "RenewDate") <> 0 Then
                        fourString = LineString.Split("=")
                        If fourString.Length > 1 Then
                            _getSubscriptionRenewDate = CDate(fourString(1).Trim)
                        Else
                            _getSubscriptionRenewDate = GetDateTimeNow()
                        End If

                    ElseIf InStr(LineString, "AllowTotalReminderCount") <> 0 Then
                        fiveString = LineString.Split("=")
                        If fiveString.Length > 1 Then
                            ' A non-numeric reminder count throws and the whole read returns
                            ' False; a line without "=" restores the defaults of 100 and 0.
                            _activateReminderCount = fiveString(1).Trim
                        Else
                            _activateReminderCount = 100
                        End If

                    ElseIf InStr(LineString, "AllowCurrentReminderCount") <> 0 Then
                        sixString = LineString.Split("=")
                        If sixString.Length > 1 Then
                            _activateReminderCurrentCount = sixString(1).Trim
                        Else
                            _activateReminderCurrentCount = 0
                        End If
                    ElseIf InStr(LineString, "ExtendTrialVersionCount") <> 0 Then
                        sevenString = LineString.Split("=")
                        If sevenString.Length > 1 Then
                            _extendTrialVersionCount = sevenString(1).Trim
                        Else
                            _extendTrialVersionCount = 0
                        End If
                    End If

                Loop Until LineString Is Nothing OrElse LineString.Trim = String.Empty
                sr.Close()
            End Using
            ' If RenewDate still holds its start value, the license file gave no RenewUpdateDate,
            ' so the installed date becomes the lower bound that VerifyExpired checks.
            If RenewDate = CDate("1/1/2009") Then
                RenewDate = _getInstalledDate

            End If
            ReadCounterFiles = True
        Catch ex As Exception
            ReadCounterFiles = False
        End Try
    End Function

    ''' <summary>
    ''' Builds a new license file from the activation key in KeyVault.Placeholder. It also sets
    ''' LicenseType, _evalutionPeriod and RenewDate, so CreateCounterFiles can follow without a
    ''' re-read. Returns False for an empty key, a key without exactly seven "-" groups, or any
    ''' exception.
    ''' </summary>
    Public Function CreateLicenseFiles() As Boolean
        Try


            If KeyVault.Placeholder = String.Empty Then Return False

            Dim CreateExpired As Date
            Dim TmpStr As String = ""
            Dim twentyfivestring() As String = KeyVault.Placeholder.Split("-")
            If twentyfivestring.Length <> 7 Then Return False
            ' Any existing license file is deleted before anything is written, so a failure after
            ' this point leaves no license file at all.
            If IO.File.Exists(g_licenseFileName) Then IO.File.Delete(g_licenseFileName)
            If IO.Directory.Exists(g_licenseFileFolder) = False Then
                IO.Directory.CreateDirectory(g_licenseFileFolder)
            End If
            Dim ClientCodeStr As New StringBuilder

            Dim FileName As New IO.StreamWriter(g_licenseFileName)


            ' Each field is encrypted separately, with a leading line break, and followed by
            ' another line break. Characters come from fixed positions in the key groups, several
            ' of them through the letter-to-digit tables below, so a group shorter than the
            ' positions read throws and the method returns False.
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & ConvertChartoInteger(twentyfivestring(0).Trim.Chars(0)) & twentyfivestring(0).Trim.Chars(1) & ConvertSpecifiedChartoInteger(twentyfivestring(0).Trim.Chars(2)) & ConvertIDChartoInteger(twentyfivestring(0).Trim.Chars(3)) & twentyfivestring(0).Trim.Chars(4) & twentyfivestring(0).Trim.Chars(5)))
            ClientCodeStr.Append(vbNewLine)
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "LicenseType= " & ConvertIntegerToChar(Val(twentyfivestring(1).Trim.Chars(0))) & twentyfivestring(2).Trim.Chars(0)))
            ClientCodeStr.Append(vbNewLine)
            ' The field gets the same expression as the LicenseType value just written.
            LicenseType = ConvertIntegerToChar(Val(twentyfivestring(1).Trim.Chars(0))) & twentyfivestring(2).Trim.Chars(0)

            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "ProductID= " & ConvertIDChartoInteger(twentyfivestring(1).Trim.Chars(1)) & ConvertIDChartoInteger(twentyfivestring(1).Trim.Chars(2))))

            ClientCodeStr.Append(vbNewLine)
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "MonthPeriod= " & ConvertChartoInteger(twentyfivestring(1).Trim.Chars(3)) & twentyfivestring(1).Trim.Chars(4)))
            ClientCodeStr.Append(vbNewLine)
            ' The digit from ConvertChartoInteger and the next character are joined as text and
            ' then converted to Integer: "C" followed by "0" gives "30", so 30. A table miss gives
            ' "-1" followed by that character.
            _evalutionPeriod = ConvertChartoInteger(twentyfivestring(1).Trim.Chars(3)) & twentyfivestring(1).Trim.Chars(4)
            ' ProcessorID is the seven characters of group 2 starting at position 1, followed by
            ' all of group 4; group 3 becomes HardDriveSrNo unchanged.
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "ProcessorID= " & twentyfivestring(2).Trim.Substring(1, 7) & twentyfivestring(4).Trim))
            ClientCodeStr.Append(vbNewLine)
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "HardDriveSrNo= " & twentyfivestring(3).Trim))
            ClientCodeStr.Append(vbNewLine)

            ' The first eight characters of group 5, one per module position, feed
            ' ConverttoModuleCode.
            TmpStr = TmpStr & twentyfivestring(5).Trim.Chars(0) & twentyfivestring(5).Trim.Chars(1) & twentyfivestring(5).Trim.Chars(2) & twentyfivestring(5).Trim.Chars(3)
            TmpStr = TmpStr & twentyfivestring(5).Trim.Chars(4) & twentyfivestring(5).Trim.Chars(5) & twentyfivestring(5).Trim.Chars(6) & twentyfivestring(5).Trim.Chars(7)

            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "AllowModuleCode= " & ConverttoModuleCode(TmpStr)))
            ClientCodeStr.Append(vbNewLine)

            ' Group 6 is read as YYMMDD, with the century fixed to 20; a month or day out of range
            ' throws and the method returns False.
            CreateExpired = New Date(CInt("20" & twentyfivestring(6).Substring(0, 2)), CInt(twentyfivestring(6).Substring(2, 2)), CInt(twentyfivestring(6).Substring(4, 2)))
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "RenewUpdateDate= " & Format(CreateExpired, KeyVault.KeyPrefix)))
            ClientCodeStr.Append(vbNewLine)
            ' CreateCounterFiles later writes this RenewDate as the installed date.
            RenewDate = Format(CreateExpired, KeyVault.KeyPrefix)

            FileName.WriteLine(ClientCodeStr.ToString)
            FileName.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the counter file from RenewDate, LicenseType and _evalutionPeriod, so it has to run
    ''' after CreateLicenseFiles or ReadLicenseFiles has set them; returns False on any exception.
    ''' </summary>
    Public Function CreateCounterFiles() As Boolean
        Try
            If IO.File.Exists(g_CounterFileName) Then IO.File.Delete(g_CounterFileName)
            If IO.Directory.Exists(g_CounterFileFolder) = False Then IO.Directory.CreateDirectory(g_CounterFileFolder)
            Dim ClientCodeStr As New StringBuilder
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "InstalledDate= " & Format(RenewDate, KeyVault.KeyPrefix)))
            ClientCodeStr.Append(vbNewLine)
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "GetLastExtendTrialVersionDate= " & Format(RenewDate, KeyVault.KeyPrefix)))
            ClientCodeStr.Append(vbNewLine)
            ' The period counts in months for "1YEAR" and in days for every other type: 12 gives
            ' twelve months after RenewDate, while 30 on an evaluation license gives thirty days.
            If LicenseType = "1YEAR" Then
                ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "ExpiredDate= " & Format(RenewDate.AddMonths(_evalutionPeriod), KeyVault.KeyPrefix)))
                ClientCodeStr.Append(vbNewLine)
            Else
                ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "ExpiredDate= " & Format(RenewDate.AddDays(_evalutionPeriod), KeyVault.KeyPrefix)))
                ClientCodeStr.Append(vbNewLine)
            End If
            ' The RenewDate key written here holds today, unlike the field of the same name, which
            ' went into InstalledDate above.
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "RenewDate= " & Format(GetDateTimeNow(), KeyVault.KeyPrefix)))
            ClientCodeStr.Append(vbNewLine)
            ' The reminder and extension keys are written with an empty value.
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "AllowTotalReminderCount= "))
            ClientCodeStr.Append(vbNewLine)
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "AllowCurrentReminderCount= "))
            ClientCodeStr.Append(vbNewLine)
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "ExtendTrialVersionCount= "))
            ClientCodeStr.Append(vbNewLine)
            ClientCodeStr.Append(KeyVault.EncryptText(""))
            Dim FileName As New IO.StreamWriter(g_CounterFileName)
            FileName.WriteLine(ClientCodeStr.ToString)
            FileName.Close()
            CreateCounterFiles = True
        Catch ex As Exception
            CreateCounterFiles = False
        End Try
    End Function

    Public Function UpdateCounterFile(ByVal FieldName As String, ByVal value As String) As Boolean
        UpdateCounterFile = True

    End Function

    ''' <summary>
    ''' Rewrites the license file with one field replaced and updates the matching field. Only
    ''' "ProductID", "MonthPeriod" and "RenewUpdateDate" are recognised; any other name copies every
    ''' line unchanged. A missing file is left alone and the method still returns True.
    ''' </summary>
    Public Function UpdateLicenseFile(ByVal FieldName As String, ByVal value As String) As Boolean
        Try
            Dim LineString As String
            Dim sb As New StringBuilder
            If IO.File.Exists(g_licenseFileName) Then
                Dim oneString() As String
                Dim twoString() As String
                Dim threeString() As String
                Using CounterFile As New IO.StreamReader(g_licenseFileName)
                    Do
                        ' Lines other than the target are decrypted and re-encrypted as they are,
                        ' each followed by a line break.
                        LineString = KeyVault.DecryptText(CounterFile.ReadLine)
                        If FieldName = "ProductID" Then
                            If InStr(LineString, "ProductID") <> 0 Then
                                oneString = LineString.Split("=")
                                ' A target line without "=" is dropped from the output.
                                If oneString.Length > 1 Then
                                    sb.Append(KeyVault.EncryptText(vbNewLine & "ProductID= " & value))
                                    _productID = value
                                End If
                            Else
                                sb.Append(KeyVault.EncryptText(LineString))
                            End If
                        ElseIf FieldName = "MonthPeriod" Then
                            If InStr(LineString, "MonthPeriod") <> 0 Then
                                twoString = LineString.Split("=")
                                If twoString.Length > 1 Then
                                    sb.Append(KeyVault.EncryptText(vbNewLine & "MonthPeriod= " & value))
                                    _evalutionPeriod = value
                                End If
                            Else
                                sb.Append(KeyVault.EncryptText(LineString))
                            End If
                        ElseIf FieldName = "RenewUpdateDate" Then
                            If InStr(LineString, "RenewUpdateDate") <> 0 Then
                                threeString = LineString.Split("=")
                                If threeString.Length > 1 Then
                                    ' value must parse as a date. If it does not, the exception
                                    ' comes before the old file is deleted, so the file stays
                                    ' unchanged and the method returns False.
                                    sb.Append(KeyVault.EncryptText(vbNewLine & "RenewUpdateDate= " & Format(CDate(value), KeyVault.KeyPrefix)))
                                    RenewDate = Format(CDate(value), KeyVault.KeyPrefix)
                                End If
                            Else
                                sb.Append(KeyVault.EncryptText(LineString))
                            End If
                        Else
                            sb.Append(KeyVault.EncryptText(LineString))
                        End If


                        sb.Append(vbNewLine)
                    Loop Until LineString Is Nothing OrElse LineString.Trim = String.Empty
                    CounterFile.Close()
                End Using

                ' The old file is deleted only after the whole file has been read into the
                ' builder.
                IO.File.Delete(g_licenseFileName)
                Dim NewFileName As New StreamWriter(g_licenseFileName)
                NewFileName.WriteLine(sb.ToString)
                NewFileName.Close()
            End If

            UpdateLicenseFile = True
        Catch ex As Exception
            UpdateLicenseFile = False
        End Try
    End Function

#End Region

#Region "Activation Option"

    Public Function GenerateIdentificationCode() As String
        ' Joins the expected product ID with this machine's processor ID and C: volume serial, as
        ' "14-<processor>-<volume>"; an empty hardware value leaves an empty segment.
        GenerateIdentificationCode = gReadedProductID & "-" & GetMachineInfo("Processor") & "-" & GetMachineInfo("HDD")
    End Function

    Public Function GetUninstallCode() As String
        ' The identification code with the installed ID in front. That ID stays -1 until
        ' ReadLicenseFiles reads an InstalledID line, which gives "-1-14-...".
        GetUninstallCode = _getInstalledID & "-" & gReadedProductID & "-" & GetMachineInfo("Processor") & "-" & GetMachineInfo("HDD")
    End Function

    ''' <summary>
    ''' Adds a RenewDate line to the counter file when none is present, taking the value from
    ''' RenewDate and copying it into _getSubscriptionRenewDate. Returns True when nothing needs
    ''' adding or after writing, and False on any exception.
    ''' </summary>
    Public Function UpdateCounterFileForSubscription() As Boolean
        Try
            If IsSubscriptionUpdateCounterFile() = False Then
                Dim LineString As String
                Dim sb As New StringBuilder
                If IO.File.Exists(g_CounterFileName) Then

                    Using CounterFile As New IO.StreamReader(g_CounterFileName)

                        Do
                            LineString = KeyVault.DecryptText(CounterFile.ReadLine)
                            If InStr(LineString, "RenewDate") <> 0 Then
                                UpdateCounterFileForSubscription = True
                                Exit Function
                            Else
                                ' Existing lines are copied through, re-encrypted, in their
                                ' original order.
                                sb.Append(KeyVault.EncryptText(LineString))
                                sb.Append(vbNewLine)
                            End If
                        Loop Until LineString Is Nothing OrElse LineString.Trim = String.Empty
                        _getSubscriptionRenewDate = RenewDate
                        sb.Append(KeyVault.EncryptText(vbNewLine & "RenewDate= " & Format(_getSubscriptionRenewDate, KeyVault.KeyPrefix)))
                        sb.Append(KeyVault.EncryptText(LineString))
                        sb.Append(vbNewLine)

                        CounterFile.Close()
                    End Using
                    IO.File.Delete(g_CounterFileName)
                End If
                ' If the counter file did not exist, the empty builder is still written, creating
                ' a file that holds only a line break.
                Dim FileName As New IO.StreamWriter(g_CounterFileName)
                FileName.WriteLine(sb.ToString)
                FileName.Close()
            End If
            UpdateCounterFileForSubscription = True
        Catch ex As Exception
            UpdateCounterFileForSubscription = False
        End Try
    End Function

    ''' <summary>
    ''' True only when a line before the first blank one contains "RenewDate"; a missing file gives
    ''' False. Exceptions are not caught here and reach UpdateCounterFileForSubscription, which
    ''' catches them.
    ''' </summary>
    Public Function IsSubscriptionUpdateCounterFile() As Boolean
        Dim ret As Boolean = False
        If IO.File.Exists(g_CounterFileName) Then
            Using CounterFile As New IO.StreamReader(g_CounterFileName)
                Dim LineString As String
                Do
                    LineString = KeyVault.DecryptText(CounterFile.ReadLine)
                    If InStr(LineString, "RenewDate") <> 0 Then
                        ret = True

                        Exit Do
                    End If
                Loop Until LineString Is Nothing OrElse LineString.Trim = String.Empty

                CounterFile.Close()
            End Using
        End If
        IsSubscriptionUpdateCounterFile = ret
    End Function
#End Region

#Region "Other Option"

    ''' <summary>
    ''' Maps ten letters to the digits 0 to 9, so "C" gives 3; any other character gives -1. The
    ''' three tables use different letter sets and cannot be swapped for one another.
    ''' </summary>
    Public Function ConvertChartoInteger(ByVal value As Char) As Integer
        Dim ret As Integer = -1
        Select Case value
            Case "Q" : ret = 0
            Case "A" : ret = 1
            Case "B" : ret = 2
            Case "C" : ret = 3
            Case "D" : ret = 4
            Case "E" : ret = 5
            Case "F" : ret = 6
            Case "G" : ret = 7
            Case "H" : ret = 8
            Case "I" : ret = 9
        End Select
        Return ret
    End Function

    ''' <summary>
    ''' Second table, with its own letter set: "S" gives 3 here, while ConvertChartoInteger gives -1
    ''' for it.
    ''' </summary>
    Public Function ConvertSpecifiedChartoInteger(ByVal value As Char) As Integer
        Dim ret As Integer = -1
        Select Case value
            Case "X" : ret = 0
            Case "M" : ret = 1
            Case "W" : ret = 2
            Case "S" : ret = 3
            Case "U" : ret = 4
            Case "E" : ret = 5
            Case "Z" : ret = 6
            Case "G" : ret = 7
            Case "H" : ret = 8
            Case "Y" : ret = 9
        End Select
        Return ret
    End Function

    ''' <summary>
    ''' Table used for the product ID digits: "N" gives 3, and any character outside the table gives
    ''' -1.
    ''' </summary>
    Public Function ConvertIDChartoInteger(ByVal value As Char) As Integer
        Dim ret As Integer = -1
        Select Case value
            Case "V" : ret = 0
            Case "Q" : ret = 1
            Case "I" : ret = 2
            Case "N" : ret = 3
            Case "K" : ret = 4
            Case "G" : ret = 5
            Case "B" : ret = 6
            Case "R" : ret = 7
            Case "F" : ret = 8
            Case "J" : ret = 9
        End Select
        Return ret
    End Function

    ''' <summary>
    ''' Reads the first eight characters of value. For each position whose enabling character is
    ''' present, it adds one letter from "B" to "I" to a fresh gItemList and appends "1."; otherwise
    ''' it appends "0.". Eight positions give a 16-character string, such as "1.0.0.0.0.0.0.0." when
    ''' only the first is enabled. A value shorter than eight characters throws.
    ''' </summary>
    Public Function ConverttoModuleCode(ByVal value As String) As String
        gItemList = New ArrayList
        gModuleCode = ""
        ' The ElseIf and Else branches append the same "0.", so only the enabling character
        ' changes the result.
        If value.Chars(0) = "Q" Then
            gItemList.Add("B")
            gModuleCode = gModuleCode & "1."
        ElseIf value.Chars(0) = "M" Then
            gModuleCode = gModuleCode & "0."
        Else
            gModuleCode = gModuleCode & "0."
        End If

        If value.Chars(1) = "X" Then
            gItemList.Add("C")
            gModuleCode = gModuleCode & "1."
        ElseIf value.Chars(1) = "W" Then
            gModuleCode = gModuleCode & "0."
        Else
            gModuleCode = gModuleCode & "0."
        End If

        If value.Chars(2) = "S" Then
            gItemList.Add("D")
            gModuleCode = gModuleCode & "1."
        ElseIf value.Chars(2) = "U" Then
            gModuleCode = gModuleCode & "0."
        Else
            gModuleCode = gModuleCode & "0."
        End If

        If value.Chars(3) = "Z" Then
            gItemList.Add("E")
            gModuleCode = gModuleCode & "1."
        ElseIf value.Chars(3) = "H" Then
            gModuleCode = gModuleCode & "0."
        Else
            gModuleCode = gModuleCode & "0."
        End If

        If value.Chars(4) = "Y" Then
            gItemList.Add("F")
            gModuleCode = gModuleCode & "1."
        ElseIf value.Chars(4) = "J" Then
            gModuleCode = gModuleCode & "0."
        Else
            gModuleCode = gModuleCode & "0."
        End If

        If value.Chars(5) = "T" Then
            gItemList.Add("G")
            gModuleCode = gModuleCode & "1."
        ElseIf value.Chars(5) = "R" Then
            gModuleCode = gModuleCode & "0."
        Else
            gModuleCode = gModuleCode & "0."
        End If

        If value.Chars(6) = "V" Then
            gItemList.Add("H")
            gModuleCode = gModuleCode & "1."
        ElseIf value.Chars(6) = "K" Then
            gModuleCode = gModuleCode & "0."
        Else
            gModuleCode = gModuleCode & "0."
        End If

        If value.Chars(7) = "A" Then
            gItemList.Add("I")
            gModuleCode = gModuleCode & "1."
        ElseIf value.Chars(7) = "N" Then
            gModuleCode = gModuleCode & "0."
        Else
            gModuleCode = gModuleCode & "0."
        End If
        Return gModuleCode

    End Function

    ''' <summary>
    ''' Only 7 and 8 are mapped, to "N" and "T"; every other number gives an empty string.
    ''' </summary>
    Public Function ConvertIntegerToChar(ByVal value As Integer) As String
        Dim ret As String = ""
        Select Case value
            Case 7
                ret = "N"
            Case 8
                ret = "T"
        End Select
        Return ret
    End Function

#End Region

#Region "Public Function"


    ''' <summary>
    ''' Entry check run against the shared instance. An evaluation license returns 1 without
    ''' verification. Otherwise VerifyLicenseKey runs, and the result is -301 when it leaves
    ''' IsLicenseValid False, its own negative code when the license is valid but a check failed,
    ''' and 1 otherwise. IsLicenseValid is set only in VerifyExpired, so a VerifyLicenseKey run that
    ''' stops earlier leaves the flag as it was before the call.
    ''' </summary>
    Public Function VerifyProductActivation() As Integer
        If KeyVault.g_ActiveLicenseMgr.IsEvalution Then
        Else
            KeyVault.g_ActiveLicenseMgr.VerifyLicenseKey()
            If KeyVault.g_ActiveLicenseMgr.IsLicenseValid = False Then
                Return -301
            Else
                If KeyVault.g_ActiveLicenseMgr.VerifiedLicenseResult < 0 Then

                    Return KeyVault.g_ActiveLicenseMgr.VerifiedLicenseResult
                End If
            End If
        End If
        Return 1

    End Function


    'Main Function
    Public Function VerifyLicenseKey() As Integer
        ' Runs the checks in order and returns at the first failure, storing the code in
        ' _verifiedLicenseResult: -11 file copy, -8 counter update, -1 license read, -101 counter
        ' read, -14 subscription update, -10 product ID rewrite, -3 product mismatch, -6 unknown
        ' type, -7 module code length, -4 hardware mismatch, and 1 when all pass.
        _verifiedLicenseResult = -1

        Dim aa As Integer = VerifyLicenseFiles()
        If aa < 0 Then
            _verifiedLicenseResult = aa
            Return _verifiedLicenseResult
        End If

        If KeyVault.g_ActiveLicenseMgr.UpdateCounterFile("ModifyLast", Format(GetDateTimeNow(), KeyVault.KeyPrefix)) = False Then
            _verifiedLicenseResult = -8
            Return _verifiedLicenseResult
        End If

        ' The reads go through the shared instance, while the later checks use this object's
        ' fields, so the two agree only when Me is KeyVault.g_ActiveLicenseMgr.
        If KeyVault.g_ActiveLicenseMgr.ReadLicenseFiles() = False Then
            _verifiedLicenseResult = -1
            Return _verifiedLicenseResult
        End If

        If KeyVault.g_ActiveLicenseMgr.ReadCounterFiles() = False Then
            _verifiedLicenseResult = -101
            Return _verifiedLicenseResult
        End If

        ' Must follow both reads, because it compares the dates they load.
        VerifyExpired()


        If UpdateCounterFileForSubscription() = False Then
            _verifiedLicenseResult = -14
            Return _verifiedLicenseResult
        End If
        ' A mismatch is repaired only when IsUpdateVersion is True, by writing the expected ID
        ' into the license file. UpdateLicenseFile then sets _productID, and the second comparison
        ' catches a file that had no ProductID line to replace.
        If Not _productID = gReadedProductID Then
            If KeyVault.g_ActiveLicenseMgr.IsUpdateVersion Then
                If KeyVault.g_ActiveLicenseMgr.UpdateLicenseFile("ProductID", KeyVault.g_ActiveLicenseMgr.GetDefaultProductID) = False Then
                    _verifiedLicenseResult = -10
                    Return _verifiedLicenseResult
                End If
                If Not _productID = gReadedProductID Then
                    _verifiedLicenseResult = -3
                    Return _verifiedLicenseResult
                End If
            Else
                _verifiedLicenseResult = -3
                Return _verifiedLicenseResult
            End If
        End If


        If Not LicenseType.Trim = "EVAL" AndAlso _
                Not LicenseType.Trim = "1YEAR" AndAlso _
                Not LicenseType.Trim = "NOLIMIT" Then
            _verifiedLicenseResult = -6
            Return _verifiedLicenseResult
        ElseIf Not gModuleCode.Length = 8 Then
            _verifiedLicenseResult = -7
            Return _verifiedLicenseResult
        Else
            'Check Activation Key Match
            If _isEvalution Then
            Else
                ' -4 needs both AndAlso terms to be true, so a match on either the processor ID or
                ' the C: volume serial is enough; evaluation licenses skip this test.
                If Not _processorID = GetMachineInfo("Processor") AndAlso _
                       Not _hardDriveSrNo = GetMachineInfo("HDD") Then
                    _verifiedLicenseResult = -4
                    Return _verifiedLicenseResult
                End If
            End If

            _verifiedLicenseResult = 1
            Return _verifiedLicenseResult
        End If

    End Function

    'Verify Files
    Public Function VerifyLicenseFiles() As Integer
        ' Copies each file from its fixed R location to the current location when only the R copy
        ' exists, creating folders as needed, and never overwrites an existing current file.
        ' Returns 0 on success and -11 on any exception. The company file goes into the counter
        ' folder.
        Dim ret As Integer = -11
        Try

            If (IO.File.Exists(g_CounterFileNameR) = True) And _
                (IO.File.Exists(g_CounterFileName) = False) Then


                If IO.Directory.Exists(g_CounterFileFolder) = False Then
                    IO.Directory.CreateDirectory(g_CounterFileFolder)
                End If
                IO.File.Copy(g_CounterFileNameR, g_CounterFileName)
            End If


            If (IO.File.Exists(g_licenseFileNameR) = True) And _
                (IO.File.Exists(g_licenseFileName) = False) Then
                If IO.Directory.Exists(g_licenseFileFolder) = False Then
                    IO.Directory.CreateDirectory(g_licenseFileFolder)
                End If

                IO.File.Copy(g_licenseFileNameR, g_licenseFileName)
            End If


            If (IO.File.Exists(g_CompanyFileNameR) = True) And _
                (IO.File.Exists(g_CompanyFileName) = False) Then
                If IO.Directory.Exists(g_CounterFileFolder) = False Then
                    IO.Directory.CreateDirectory(g_CounterFileFolder)
                End If
                IO.File.Copy(g_CompanyFileNameR, g_CompanyFileName)
            End If

            ret = 0
            Return ret
        Catch ex As Exception
            ret = -11
            Return ret
        End Try
    End Function

    ''' <summary>
    ''' Pass a letter from "B" to "I". Returns True only when the last module parse enabled that
    ''' position, and False when the list is empty.
    ''' </summary>
    Public Function IsModuleCodeAvailable(ByVal ModuleCode As String) As Boolean
        If gItemList Is Nothing OrElse _
        gItemList.Count = 0 Then Return False
        If gItemList.Contains(ModuleCode) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Moves each file from its R location to the current one when the current one is missing, and
    ''' deletes the R copy when the current one already exists. Any exception is swallowed and the
    ''' remaining steps are skipped.
    ''' </summary>
    Public Sub PatchFileLocation()


        Try
            If IO.File.Exists(g_licenseFileName) = False Then
                If IO.File.Exists(g_licenseFileNameR) Then
                    If IO.Directory.Exists(g_licenseFileFolder) = False Then
                        IO.Directory.CreateDirectory(g_licenseFileFolder)
                    End If
                    IO.File.Move(g_licenseFileNameR, g_licenseFileName)
                End If

            Else
                If IO.File.Exists(g_licenseFileNameR) Then
                    IO.File.Delete(g_licenseFileNameR)
                End If
            End If
            If IO.File.Exists(g_CounterFileName) = False Then
                If IO.File.Exists(g_CounterFileNameR) Then
                    If IO.Directory.Exists(g_CounterFileFolder) = False Then
                        IO.Directory.CreateDirectory(g_CounterFileFolder)
                    End If
                    IO.File.Move(g_CounterFileNameR, g_CounterFileName)
                End If
            Else
                If IO.File.Exists(g_CounterFileNameR) Then
                    IO.File.Delete(g_CounterFileNameR)
                End If
            End If
            If IO.File.Exists(g_CompanyFileName) = False Then
                If IO.File.Exists(g_CompanyFileNameR) Then
                    If IO.Directory.Exists(g_CounterFileFolder) = False Then
                        IO.Directory.CreateDirectory(g_CounterFileFolder)
                    End If
                    IO.File.Move(g_CompanyFileNameR, g_CompanyFileName)
                End If
            Else
                If IO.File.Exists(g_CompanyFileNameR) Then
                    IO.File.Delete(g_CompanyFileNameR)
                End If
            End If
            If IO.Directory.Exists(g_licenseFileFolderR) = False Then
                IO.Directory.Delete(g_licenseFileFolderR)
            End If
            If IO.Directory.Exists(g_CounterFileFolderR) = False Then
                IO.Directory.Delete(g_CounterFileFolderR)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Function IsLicenseFilesExist() As Boolean
        Try
            ' Only the license file is checked; the counter file may still be missing.
            If IO.File.Exists(g_licenseFileName) Then
                IsLicenseFilesExist = True
                Exit Function
            End If
            IsLicenseFilesExist = False
        Catch ex As Exception
            IsLicenseFilesExist = False
        End Try
    End Function

    ''' <summary>
    ''' "HDD" returns, through WMI, the volume serial number of the C: logical disk, which belongs
    ''' to the formatted volume rather than to the physical drive. "Processor" returns the
    ''' ProcessorID of the first Win32_Processor instance, and any other type returns "". On a WMI
    ''' error a message box shows the text and "" is returned.
    ''' </summary>
    Public Function GetMachineInfo(ByVal type As String) As String
        Try
            Dim result As String = ""
            If type = "HDD" Then
                Dim getVolumeSerialNumberObject As New ManagementObject("Win32_LogicalDisk.DeviceID=""" & "C:" & """")
                getVolumeSerialNumberObject.Get()
                result = getVolumeSerialNumberObject("VolumeSerialNumber").ToString()
            ElseIf type = "Processor" Then
                Dim processorIdClass As New ManagementClass("Win32_Processor")
                Dim processorIdClassCollection As ManagementObjectCollection = processorIdClass.GetInstances()
                For Each processorId As ManagementObject In processorIdClassCollection
                    ' result is still empty on the first pass, so the loop stops after the first
                    ' processor.
                    If result = String.Empty Then
                        result = processorId.Properties("ProcessorID").Value.ToString()
                        Exit For
                    End If
                Next

            End If
            Return result
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Uses the same position rules as ConverttoModuleCode but fills only gItemList. An empty
    ''' string leaves the list empty; a nonempty value shorter than eight characters throws to the
    ''' caller.
    ''' </summary>
    Private Sub LoadModuleItems(ByVal value As String)
        gItemList = New ArrayList
        If value.ToString = String.Empty Then
            Exit Sub
        End If
        If value.Chars(0) = "Q" Then
            gItemList.Add("B")
        End If
        If value.Chars(1) = "X" Then
            gItemList.Add("C")
        End If
        If value.Chars(2) = "S" Then
            gItemList.Add("D")
        End If
        If value.Chars(3) = "Z" Then
            gItemList.Add("E")
        End If
        If value.Chars(4) = "Y" Then
            gItemList.Add("F")
        End If
        If value.Chars(5) = "T" Then
            gItemList.Add("G")
        End If
        If value.Chars(6) = "V" Then
            gItemList.Add("H")
        End If
        If value.Chars(7) = "A" Then
            gItemList.Add("I")
        End If
    End Sub

    Private Function GetDateTimeNow() As Date
        ' Keeps only the date part, so every expiry comparison is by whole day: a license whose
        ' _expiredDate is today is not yet past it.
        GetDateTimeNow = Now.Date
    End Function

#End Region

#Region "Printing"

    ''' <summary>
    ''' Returns -1 when no printer is installed, -2 when a Win32Exception occurs while setting up or
    ''' showing the preview, and 1 otherwise; other exception types are not caught. The text and
    ''' images go into PrintInfo because the PrintPage handler receives only the event arguments.
    ''' </summary>
    Public Function PrintData(ByVal strData As String, ByVal imgChronosChop As Image, ByVal imgChronosLogo As Image) As Integer

        Try

            If (PrinterSettings.InstalledPrinters.Count = 0) Then
                Return -1
            End If


            Dim myFontFamily As New FontFamily(System.Drawing.Text.GenericFontFamilies.Monospace)
            Dim printFont As New Font(myFontFamily, 10, FontStyle.Regular)
            PrintInfo._printText = strData
            PrintInfo._printImage = imgChronosChop
            PrintInfo._logoImage = imgChronosLogo
            Dim printdoc As New PrintDocument
            ' Each call attaches the handler to a new PrintDocument, so handlers never pile up on
            ' one document.
            AddHandler printdoc.PrintPage, AddressOf Me.ePrintPage
            printdoc.DefaultPageSettings.Landscape = False
            PrintInfo._printFont = printFont

            ' Margins are in hundredths of an inch, so this gives half an inch on each side.
            printdoc.DefaultPageSettings.Margins = New Margins(50, 50, 50, 50)
            Dim previewdialog As New PrintPreviewDialog
            previewdialog.Document = printdoc
            previewdialog.Text = "Print Preview"
            previewdialog.StartPosition = FormStartPosition.CenterScreen
            previewdialog.Size = New Size(800, 700)
            ' ShowDialog blocks until the preview closes. Rendering the preview, or printing from
            ' it, raises PrintPage, and ePrintPage redraws everything from PrintInfo each time.
            previewdialog.ShowDialog()


        Catch ex As Win32Exception
            Return -2
        End Try
        Return 1
    End Function


    Private Sub ePrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Although Static, reader is replaced on every call, so nothing carries over between
        ' renderings.
        Static reader As IO.StreamReader

        Dim buffer() As Byte
        Dim linesPerPage As Integer = 0
        Dim count As Single = 0.0F
        Dim leftMargin As Single = e.MarginBounds.Left + 10
        Dim topMargin As Single = e.MarginBounds.Top + 50
        Dim line As String = Nothing
        ' count is how many regular-font lines fit in the margin height; the caller's text stops
        ' once linesPerPage reaches it.
        count = e.MarginBounds.Height / (PrintInfo._printFont.GetHeight(e.Graphics) * 1.0F)
        Dim myFontFamily As New FontFamily(System.Drawing.Text.GenericFontFamilies.Monospace)
        Dim printFontTop As New Font(myFontFamily, 12, FontStyle.Bold)

        Dim yPos As Single = 0
        ' Every y position is topMargin plus linesPerPage times the regular font height. With
        ' MarginBounds.Top at 50, topMargin is 100, and with a line height of 15 the line at count
        ' 2 sits at 130.
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("chronos", PrintInfo._printFont, Brushes.Black, leftMargin, e.MarginBounds.Top - 10)
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        ' The header date is formatted with KeyVault.ExtendedKeyPrefix, so it may carry more than
        ' the date part.
        e.Graphics.DrawString("Date: " & Format(Now, KeyVault.ExtendedKeyPrefix), PrintInfo._printFont, Brushes.Black, e.MarginBounds.Right - 250, e.MarginBounds.Top - 10)

        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("Customer Code Form", printFontTop, Brushes.Black, leftMargin, yPos)
        linesPerPage = linesPerPage + 1

        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawLine(Pens.Black, leftMargin, yPos, leftMargin + 450, yPos)
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("Identification Code:", printFontTop, Brushes.Black, leftMargin, yPos)

        linesPerPage = linesPerPage + 1
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("", printFontTop, Brushes.Black, leftMargin, yPos)
        linesPerPage = linesPerPage + 1
        ' The text is encoded as ASCII, so any non-ASCII character prints as "?".
        buffer = System.Text.Encoding.ASCII.GetBytes(PrintInfo._printText)
        reader = New IO.StreamReader(New IO.MemoryStream(buffer))
        While linesPerPage < count
            line = reader.ReadLine
            If line Is Nothing Then
                Exit While
            Else

                ' Lines that contain "Q" or "A" are drawn in the bold 12-point font, all others in
                ' the regular font.
                If Not InStr(line, "Q") = 0 Or Not InStr(line, "A") = 0 Then
                    yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
                    e.Graphics.DrawString(line, printFontTop, Brushes.Black, leftMargin, yPos)
                Else
                    yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
                    e.Graphics.DrawString(line, PrintInfo._printFont, Brushes.Black, leftMargin, yPos)
                End If
            End If
            linesPerPage = linesPerPage + 1

        End While


        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("Customer's Declaration", printFontTop, Brushes.Black, leftMargin, yPos)
        linesPerPage = linesPerPage + 1
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("I read and accept the License Agreement.", printFontTop, Brushes.Black, leftMargin, yPos)
        linesPerPage = linesPerPage + 1

        Dim BoxWidth As Single = 100
        For i As Integer = 0 To 5
            ' Each box starts 120 units after the one before it, so box 2 starts at leftMargin +
            ' 241; an "X" follows each of the first five of the six boxes.
            Dim prevBoxX As Single = leftMargin + (BoxWidth * i) + (10 * i) + (10 * i) + 1
            yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
            e.Graphics.DrawRectangle(Pens.Black, prevBoxX, yPos, BoxWidth, printFontTop.Height)
            If Not i = 5 Then e.Graphics.DrawString("X", printFontTop, Brushes.Black, prevBoxX + BoxWidth + 5, yPos)
        Next
        linesPerPage = linesPerPage + 1

        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("Agree", printFontTop, Brushes.Black, leftMargin, yPos)
        linesPerPage = linesPerPage + 1
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("Name:", printFontTop, Brushes.Black, leftMargin, yPos)
        linesPerPage = linesPerPage + 1
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("ID No.:", printFontTop, Brushes.Black, leftMargin, yPos)
        linesPerPage = linesPerPage + 1
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawImage(PrintInfo._printImage, leftMargin + 80, yPos)
        ' The image gets five line heights of room whatever its real size.
        linesPerPage = linesPerPage + 5
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("Company Note", printFontTop, Brushes.Black, leftMargin, yPos)
        linesPerPage = linesPerPage + 1
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawString("Please key in your activation code.", PrintInfo._printFont, Brushes.Black, leftMargin, yPos)
        linesPerPage = linesPerPage + 1
        yPos = topMargin + (1 * linesPerPage) * PrintInfo._printFont.GetHeight(e.Graphics)
        e.Graphics.DrawImage(PrintInfo._logoImage, leftMargin, yPos + 100)
        linesPerPage = linesPerPage + 5
        e.Graphics.DrawRectangle(Pens.Black, e.MarginBounds.Left, e.MarginBounds.Top + 30, _
        e.MarginBounds.Width, e.MarginBounds.Height - 50)
        e.Graphics.DrawString("Page 1", PrintInfo._printFont, Brushes.Black, e.MarginBounds.Right - 150, e.MarginBounds.Bottom - 10)

        ' Output is always a single page; any text that did not fit under count is not printed.
        e.HasMorePages = False

    End Sub

#End Region

#Region "Used Variable"
    ''' <summary>
    ''' Current locations sit under the common application data folder in
    ''' PublisherName\ApplicationName, with the counter and company files in its Counters subfolder.
    ''' The R names are reset to fixed C: paths, which VerifyLicenseFiles and PatchFileLocation
    ''' treat as sources. No file is touched here.
    ''' </summary>
    Public Sub New(ByVal PublisherName As String, ByVal ApplicationName As String)

        g_licenseFileFolderR = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString & "\" & PublisherName & "\" & ApplicationName & "\"
        g_CounterFileFolderR = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString & "\" & PublisherName & "\" & ApplicationName & "\Counters\"

        g_licenseFileFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString & "\" & PublisherName & "\" & ApplicationName & "\"
        g_CounterFileFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString & "\" & PublisherName & "\" & ApplicationName & "\Counters\"

        g_licenseFileNameR = "C:\Company Name\Application name\LicenseKey.txt"
        g_CounterFileNameR = "C:\Company Name\Application name\Counter\Counter.txt"
        g_CompanyFileNameR = "C:\Company Name\Application name\Counter\CompanyInfo.txt"

        g_licenseFileName = g_licenseFileFolder & "LicenseKey.txt"
        g_CounterFileName = g_CounterFileFolder & "Counter.txt"
        g_CompanyFileName = g_CounterFileFolder & "CompanyInfo.txt"

    End Sub
#End Region

    ''' <summary>
    ''' Plain holder shared by PrintData and ePrintPage; PrintData sets every field before the
    ''' preview is shown.
    ''' </summary>
    Private Class PrintContext
        Public _printFont As Font
        Public _printText As String
        Public _printImage As Image
        Public _logoImage As Image
    End Class
End Class
