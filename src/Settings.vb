Public Class Settings

    Public Property Username As String
        Get
            Return My.Settings.Username
        End Get
        Set(value As String)
            My.Settings.Username = value
            My.Settings.Save()
        End Set
    End Property

    ''' <summary>
    ''' Stored as Crypto.Encrypt's text. Decrypt pads with zeros, which are trimmed off.
    ''' </summary>
    Public Property Password As String
        Get
            Return Crypto.Decrypt(My.Settings.Password).TrimEnd(ChrW(0))
        End Get
        Set(value As String)
            My.Settings.Password = Crypto.Encrypt(value)
            My.Settings.Save()
        End Set
    End Property

End Class
