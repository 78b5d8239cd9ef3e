Public Class TraceConfiguration

    ''' <summary>
    ''' Returns the four trace controls in order, Input 1 at index 0.
    ''' </summary>
    Public ReadOnly Property TraceParameters() As List(Of TraceConfig)
        Get
            Dim olist As New List(Of TraceConfig)
            olist.Add(TraceConfig1)
            olist.Add(TraceConfig2)
            olist.Add(TraceConfig3)
            olist.Add(TraceConfig4)

            Return olist
        End Get
    End Property

    ''' <summary>
    ''' ViewingWindow keeps reading the controls of this instance, so closing the window only hides
    ''' it and the next Show brings the same controls back.
    ''' </summary>
    Private Sub TraceConfiguration_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

End Class
