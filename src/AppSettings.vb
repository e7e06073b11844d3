Imports System.Configuration

''' <summary>
''' Nothing if the key is missing; callers append page names directly to it.
''' </summary>
Public Module AppSettings

    Public ReadOnly Property APILocationUrl As String
        Get
            Return ConfigurationManager.AppSettings("APILocationUrl")
        End Get
    End Property

End Module
