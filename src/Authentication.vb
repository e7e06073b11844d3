Imports System.Collections.Specialized
Imports System.Text
Imports Newtonsoft.Json

Public Class Authentication

    Public Shared Function Authenticate(username As String, password As String) As LoginResponse
        ' Login and membership lookups both go through Post and differ only in page name and
        ' result type.
        Return Post(Of LoginResponse)("login.php", username, password)
    End Function

    ''' <summary>
    ''' Posts the username and password as form fields to a page of the API and reads its JSON answer.
    ''' </summary>
    Friend Shared Function Post(Of T)(page As String, username As String, password As String) As T
        Dim webClient As New Net.WebClient()
        ' A WebProxy with no address sends the request directly and ignores any system proxy
        ' setting.
        webClient.Proxy = New Net.WebProxy()
        Dim fields As New NameValueCollection()
        fields.Add("username", username)
        fields.Add("password", password)
        ' UploadValues posts the fields URL-encoded and returns the raw bytes, decoded here as
        ' UTF-8; a network or HTTP error reaches the caller as a WebException.
        Dim result As String = Encoding.UTF8.GetString(webClient.UploadValues(AppSettings.APILocationUrl & page, fields))
        webClient.Dispose()
        ' JSON fields missing from the reply leave T's properties at their defaults.
        Return JsonConvert.DeserializeObject(Of T)(result)
    End Function

End Class

''' <summary>
''' Carries one sign-in's credentials and, once filled in, both API replies, a completion flag and a
''' message; the constructor sets only the credentials.
''' </summary>
Public Class AuthenticationRequest

    Public Property Username As String
    Public Property Password As String
    Public Property LoginResponse As LoginResponse
    Public Property MembershipResponse As MembershipResponse
    Public Property Completed As Boolean
    Public Property Message As String

    Public Sub New(username As String, password As String)
        Me.Username = username
        Me.Password = password
    End Sub

End Class

''' <summary>
''' Shape of login.php's reply: a data object holding a status string.
''' </summary>
Public Class LoginResponse

    Public Property data As LoginResponseData

    Public Class LoginResponseData
        Public Property status As String
    End Class

End Class
