''' <summary>
''' Wraps the Knob control with up and down buttons that step its value by one, and re-raises every
''' change as its own ValueChanged event, whether it comes from the setter, a button click or Knob
''' itself.
''' </summary>
Public Class KnobAndButs

    Public Event ValueChanged(ByVal Value As Integer)


    Public Property value() As Integer
        Get
            value = Knob.value
        End Get
        Set(ByVal intValue As Integer)
            Knob.value = intValue
            RaiseEvent ValueChanged(intValue)
        End Set
    End Property


    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        Knob.value += 1
        ' Reports the value read back from Knob after the step, not a separately computed number.
        RaiseEvent ValueChanged(value)
    End Sub
    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        Knob.value -= 1
        RaiseEvent ValueChanged(value)
    End Sub

    Private Sub Knob_ValueChanged(ByVal newValue As Integer) Handles Knob.ValueChanged
        RaiseEvent ValueChanged(newValue)
    End Sub
End Class
