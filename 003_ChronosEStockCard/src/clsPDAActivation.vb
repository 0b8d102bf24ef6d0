Imports System.Security.Cryptography
Imports System.Text

' The handheld licence check of the PDA centre and of Database (device_manager): the stored device
' keys are kept encrypted, and an activation code is accepted only when it validates for the device.
Namespace Global.clsPDAActivation

    ''' <summary>
    ''' Encrypts short texts (device IDs, stored keys) with AES and writes them as Base64, so equal
    ''' texts give equal results and a stored value can be looked up by encrypting the plain one.
    ''' </summary>
    Public Class SimpleAES

        Private Shared ReadOnly m_Key As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes("eStockCard handheld device keys"))
        Private Shared ReadOnly m_IV As Byte() = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes("eStockCard handheld device IV"))

        Public Function Encrypt(ByVal plainText As String) As String
            If plainText Is Nothing Then plainText = String.Empty
            Using aes As Aes = Aes.Create()
                Using encryptor As ICryptoTransform = aes.CreateEncryptor(m_Key, m_IV)
                    Dim bytes As Byte() = Encoding.UTF8.GetBytes(plainText)
                    Return Convert.ToBase64String(encryptor.TransformFinalBlock(bytes, 0, bytes.Length))
                End Using
            End Using
        End Function

        ''' <summary>The plain text of an encrypted value; a value that is not one of ours is given back as it is.</summary>
        Public Function Decrypt(ByVal encryptedText As String) As String
            If String.IsNullOrEmpty(encryptedText) Then Return String.Empty
            Try
                Using aes As Aes = Aes.Create()
                    Using decryptor As ICryptoTransform = aes.CreateDecryptor(m_Key, m_IV)
                        Dim bytes As Byte() = Convert.FromBase64String(encryptedText)
                        Return Encoding.UTF8.GetString(decryptor.TransformFinalBlock(bytes, 0, bytes.Length))
                    End Using
                End Using
            Catch ex As FormatException
                Return encryptedText
            Catch ex As CryptographicException
                Return encryptedText
            End Try
        End Function

    End Class

    ''' <summary>
    ''' Validates a handheld's activation code for a device and, for a valid one, gives the
    ''' registration and expiry parts that ActivatePDALicense stores. Codes are issued by the
    ''' activation server, whose scheme this program does not hold, so no code validates here: every
    ''' activation and deactivation is refused and the parts stay empty.
    ''' </summary>
    Public Class clsActivationValidator

        Public Property ActivationCode As String = String.Empty
        Public Property DeviceID As String = String.Empty
        Public Property ERegYear As String = String.Empty
        Public Property ERegMonth As String = String.Empty
        Public Property ERegDays As String = String.Empty
        Public Property EExpYear As String = String.Empty
        Public Property EExpMonth As String = String.Empty
        Public Property EExpDays As String = String.Empty
        Public Property plainRegDate As String = String.Empty
        Public Property plainExpDate As String = String.Empty

        ''' <summary>True when the code is a valid activation of the device; never here (see the class).</summary>
        Public Function CodeValidator(ByVal strActivationCode As String, ByVal strDeviceID As String) As Boolean
            ActivationCode = If(strActivationCode, String.Empty)
            DeviceID = If(strDeviceID, String.Empty)
            Return False
        End Function

    End Class

End Namespace
