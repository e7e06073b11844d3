''' <summary>
''' Pairs an interface's Id with its Name; lists display the Name.
''' </summary>
Public Class NetworkAdapter

    Public Property Id As String
    Public Property Name As String

    Public Overrides Function ToString() As String
        Return Name
    End Function

End Class
