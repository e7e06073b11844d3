''' <summary>
''' Gets an account's plan by posting the credentials to membership.php through Authentication.Post;
''' the reply's data gives plan name, days left and validity.
''' </summary>
Public Class MembershipLookup

    Public Shared Function GetMembership(username As String, password As String) As MembershipResponse
        Return Authentication.Post(Of MembershipResponse)("membership.php", username, password)
    End Function

End Class

Public Class MembershipResponse

    Public Property data As MembershipResponseData

End Class

Public Class MembershipResponseData

    Public Property Membership As String
    Public Property daysleft As String
    Public Property IsValid As Boolean

End Class
