Imports System.Text

' Outside the root namespace: clsLicenseManager reads it through "Imports LicenseGuard".
Namespace Global.LicenseGuard

    ' Where this product's licence files live and how their lines are written and read back.
    ' It holds no activation key: Placeholder stays empty until an activation key is entered.
    Public Module KeyVault

        ' Publisher and application folder of the licence files under CommonApplicationData
        ' (clsLicenseManager's constructor: New clsLicenseManager(LicenseFilePattern, ProductKey)).
        Public Const LicenseFilePattern As String = "Chronos"
        Public Const ProductKey As String = "eStockCard"

        ' Date format of the dates in the licence and counter files (read back with CDate).
        Public Const KeyPrefix As String = "yyyy-MM-dd"
        ' Date and time printed on the customer code form.
        Public Const ExtendedKeyPrefix As String = "yyyy-MM-dd HH:mm"

        ' The activation key entered by the user (seven groups separated by "-").
        Public Placeholder As String = String.Empty

        ' False while a licence file of a known type is in place; True when there is none, it is
        ' of an unknown type, or the licence has expired.
        Public SetupDone As Boolean

        ' The licence manager whose files the verification reads.
        Public g_ActiveLicenseMgr As clsLicenseManager

        ' One line of a licence file: the text as UTF-8 in Base64, so a line holds no line break.
        Public Function EncryptText(ByVal value As String) As String
            If value Is Nothing Then Return String.Empty
            Return Convert.ToBase64String(Encoding.UTF8.GetBytes(value))
        End Function

        ' Reads a line back; Nothing (the end of the file) stays Nothing.
        Public Function DecryptText(ByVal value As String) As String
            If value Is Nothing Then Return Nothing
            Return Encoding.UTF8.GetString(Convert.FromBase64String(value))
        End Function

    End Module

End Namespace
