''' <summary>
''' A clickable picture that switches between Yes and No, keeping the enum state in _ToggleState and
''' its member name as text in Value; SetValue and the click handler each change the image, state
''' and text together, so the three never drift apart.
''' </summary>
Public Class QuaneVoYesNoToggle

    Public Enum ButtonToggleState
        Yes = 1
        No = 0
    End Enum

    ''' <summary>
    ''' Holds "Yes" or "No", the enum member name, and is written only through its backing field
    ''' _Value.
    ''' </summary>
    Public ReadOnly Property Value As String
    Private _ToggleState As ButtonToggleState = ButtonToggleState.Yes
    Public Property ToggleState As ButtonToggleState
        Get
            Return _ToggleState
        End Get
        Set(value As ButtonToggleState)
            ' Goes through SetValue so the image and the Value text follow the new state.
            SetValue(value)
        End Set
    End Property
    Public Sub SetValue(State As ButtonToggleState)
        If State = ButtonToggleState.Yes Then
            picButton.Image = My.Resources.btnToggle_yes
            _ToggleState = ButtonToggleState.Yes
            _Value = ButtonToggleState.Yes.ToString
        ElseIf State = ButtonToggleState.No Then
            picButton.Image = My.Resources.btnToggle_no
            _ToggleState = ButtonToggleState.No
            _Value = ButtonToggleState.No.ToString
        Else
            picButton.Image = My.Resources.btnToggle_yes
            _ToggleState = ButtonToggleState.Yes
            _Value = ButtonToggleState.Yes.ToString
        End If
    End Sub

    ''' <summary>
    ''' Each click flips the state, Yes to No and No to Yes, swapping the image to match.
    ''' </summary>
    Private Sub button_Click(sender As System.Object, e As System.EventArgs) Handles picButton.Click
        If _ToggleState = ButtonToggleState.Yes Then
            picButton.Image = My.Resources.btnToggle_no
            _ToggleState = ButtonToggleState.No
            _Value = ButtonToggleState.No.ToString
        ElseIf _ToggleState = ButtonToggleState.No Then
            picButton.Image = My.Resources.btnToggle_yes
            _ToggleState = ButtonToggleState.Yes
            _Value = ButtonToggleState.Yes.ToString
        Else
            picButton.Image = My.Resources.btnToggle_yes
            _ToggleState = ButtonToggleState.Yes
            _Value = ButtonToggleState.Yes.ToString
        End If
    End Sub

    ''' <summary>
    ''' Load runs when the control is first shown and shows the state set before then, Yes if none was.
    ''' </summary>
    Private Sub QuaneVoYesNoToggle_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SetValue(_ToggleState)
    End Sub
End Class
