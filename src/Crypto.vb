Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

Module Crypto

    ''' <summary>
    ''' Both strings become key and IV bytes through ASCII, and the 256-bit key and block sizes set
    ''' below require each to give exactly 32 bytes.
    ''' </summary>
    Private sKey As String = "PLACEHOLDER_KEY_32_CHARACTERS_00"
    Private sIV As String = "PLACEHOLDER_IV__32_CHARACTERS_00"

    ''' <summary>
    ''' Reverses Encrypt: Base64-decodes the input, decrypts it with the same key, IV, mode and
    ''' padding, and trims trailing NUL characters left by zero padding, so a plaintext that itself
    ''' ended in NULs comes back shorter.
    ''' </summary>
    Public Function Decrypt(ByVal prm_text_to_decrypt As String)

        Dim RijndaelCipher As New RijndaelManaged()
        Dim EncryptedData As Byte()
        Dim Decryptor As ICryptoTransform
        Dim TextKey As Byte()
        Dim IV As Byte()
        Dim DecryptedData As Byte()
        Dim ms As MemoryStream
        Dim cs As CryptoStream

        RijndaelCipher.Padding = PaddingMode.Zeros
        RijndaelCipher.Mode = CipherMode.CBC
        RijndaelCipher.KeySize = 256
        RijndaelCipher.BlockSize = 256
        TextKey = Encoding.ASCII.GetBytes(sKey)
        IV = Encoding.ASCII.GetBytes(sIV)
        Decryptor = RijndaelCipher.CreateDecryptor(TextKey, IV)
        EncryptedData = System.Convert.FromBase64String(prm_text_to_decrypt)
        ' ReDim takes an upper bound, so the buffer is one byte longer than the ciphertext, which
        ' is enough because zero padding never makes plaintext longer than its ciphertext.
        ReDim DecryptedData(EncryptedData.Length)
        ms = New MemoryStream(EncryptedData)
        cs = New CryptoStream(ms, Decryptor, CryptoStreamMode.Read)
        Dim length As Integer = cs.Read(DecryptedData, 0, DecryptedData.Length)
        Return Encoding.ASCII.GetString(DecryptedData, 0, length).TrimEnd(ChrW(0))

    End Function

    Public Function Encrypt(ByVal prm_text_to_encrypt As String)

        Dim RijndaelCipher As New RijndaelManaged()
        Dim TextKey As Byte()
        Dim IV As Byte()
        Dim Encryptor As ICryptoTransform
        Dim ms As MemoryStream
        Dim cs As CryptoStream
        Dim EncryptedData As Byte()
        Dim CipherText As String

        ' Zero padding fills the last 32-byte block, so a 5-character input gives 32 bytes of
        ' ciphertext and a 44-character Base64 string.
        RijndaelCipher.Padding = PaddingMode.Zeros
        RijndaelCipher.Mode = CipherMode.CBC
        RijndaelCipher.KeySize = 256
        RijndaelCipher.BlockSize = 256
        TextKey = Encoding.ASCII.GetBytes(sKey)
        IV = Encoding.ASCII.GetBytes(sIV)
        Encryptor = RijndaelCipher.CreateEncryptor(TextKey, IV)
        ms = New MemoryStream()
        cs = New CryptoStream(ms, Encryptor, CryptoStreamMode.Write)
        ' Characters outside ASCII become '?' here.
        Dim Plaintext As Byte() = Encoding.ASCII.GetBytes(prm_text_to_encrypt)
        cs.Write(Plaintext, 0, Plaintext.Length)
        ' Without this flush the padded final block is not written and ToArray would miss it.
        cs.FlushFinalBlock()
        EncryptedData = ms.ToArray()
        CipherText = Convert.ToBase64String(EncryptedData)

        Return CipherText

    End Function

End Module
