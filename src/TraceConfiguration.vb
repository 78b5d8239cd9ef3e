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

End Class
