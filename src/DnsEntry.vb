''' <summary>
''' Holds primary and secondary DNS addresses as text; each Has property is True only for a value
''' that is neither Nothing nor empty.
''' </summary>
Public Class DnsEntry

    Public Property PrimaryDNS As String
    Public Property SecondaryDNS As String

    Public ReadOnly Property HasPrimary As Boolean
        Get
            Return Not String.IsNullOrEmpty(PrimaryDNS)
        End Get
    End Property

    Public ReadOnly Property HasSecondary As Boolean
        Get
            Return Not String.IsNullOrEmpty(SecondaryDNS)
        End Get
    End Property

End Class
