Imports System.Security.Cryptography
Imports System.Text

Namespace cngCipher

    ''' <summary>
    ''' Encrypts a password with AES into Base64 text that a registry string holds, and back.
    ''' </summary>
    Public Class clsCipher

        ''' <summary>
        ''' Key and IV both come from this fixed salt and the fixed passphrase in mfnc_objAes. Every
        ''' instance derives the same pair, so text encrypted by one clsCipher decrypts with any
        ''' other.
        ''' </summary>
        Private Shared ReadOnly mcst_bytSalt As Byte() = Encoding.ASCII.GetBytes("sndScheduleMail")

        Private Function mfnc_objAes() As Aes
            Dim objAes As Aes = Aes.Create()
            ' The derived byte stream is consumed in order: the first 32 bytes become the key
            ' (AES-256) and the next 16 become the IV. Swapping the two GetBytes calls would
            ' change both values, and stored passwords would no longer decrypt.
            Using objDerive As New Rfc2898DeriveBytes("ZenvaVex.cngCipher", mcst_bytSalt, 1000)
                objAes.Key = objDerive.GetBytes(32)
                objAes.IV = objDerive.GetBytes(16)
            End Using
            Return objAes
        End Function

        Public Function mfnc_strEncrypt(ByVal strText As String) As String
            Using objAes As Aes = mfnc_objAes()
                Dim bytText As Byte() = Encoding.UTF8.GetBytes(strText)
                ' With the Aes defaults (CBC, PKCS7 padding), the output grows to the next
                ' multiple of 16 bytes. For example, "poppass" is 7 UTF-8 bytes, which become 16
                ' cipher bytes and then 24 Base64 characters.
                Return Convert.ToBase64String(objAes.CreateEncryptor().TransformFinalBlock(bytText, 0, bytText.Length))
            End Using
        End Function

        ''' <summary>
        ''' Throws where strText is not mfnc_strEncrypt's output.
        ''' </summary>
        Public Function mfnc_strDecrypt(ByVal strText As String) As String
            Using objAes As Aes = mfnc_objAes()
                ' Text that is not valid Base64, such as "plain", throws here before any
                ' decryption starts. entMailInfoD catches this and reads the password as empty.
                Dim bytText As Byte() = Convert.FromBase64String(strText)
                Return Encoding.UTF8.GetString(objAes.CreateDecryptor().TransformFinalBlock(bytText, 0, bytText.Length))
            End Using
        End Function

    End Class

End Namespace
