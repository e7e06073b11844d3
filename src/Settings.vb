''' <summary>
''' Exposes the saved username and password. Each assignment persists at once through
''' My.Settings.Save, and the password passes through Crypto in both directions, so reads return
''' plain text.
''' </summary>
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
    ''' Stored as Crypto.Encrypt's text.
    ''' </summary>
    Public Property Password As String
        Get
            Return Crypto.Decrypt(My.Settings.Password)
        End Get
        Set(value As String)
            My.Settings.Password = Crypto.Encrypt(value)
            My.Settings.Save()
        End Set
    End Property

End Class
