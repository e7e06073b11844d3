''' <summary>
''' Shows progress as the width of progIncrement, three pixels per unit of Value; Increment and
''' Completed go through the setter, while Reset writes field and width directly.
''' </summary>
Public Class ElneVoProgressBar
    Private _value As Integer
    Public Property Value As Integer
        Get
            Return _value
        End Get
        Set(value As Integer)
            If value <= 100 Then
                _value = value
                progIncrement.Width = _value * 3
            End If
        End Set
    End Property

    Public Sub Increment()
        ' At 100 this tries 101, which the setter ignores, so the bar stays full at 300 pixels.
        If Value <= 100 Then
            Value += 1
        End If
    End Sub

    Public Sub Completed()
        Value = 100
    End Sub

    Public Sub Reset()
        progIncrement.Width = 0
        _value = 0
    End Sub

    Private Sub ProgressBar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        progIncrement.Width = _value * 3
    End Sub
End Class
