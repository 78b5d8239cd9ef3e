Public Class CursorInfo

#Region "Declares"


#End Region

#Region "Methods"


    Public Sub UpdateValuesTime(ByVal oCapturedata As SampleLoader.CapturedData, ByVal CursorSampleOffsetDifference As Double, ByVal intSampleStartIndex As Integer, ByVal intSampleEndIndex As Integer)
        ' Subroutine to update the Value text
        ' Inputs: The Channels Captured Data Class, The Difference between the cursors, the start sample offset and end Sample Offset
        Dim StartPoint As SampleLoader.DataPoint
        Dim EndPoint As SampleLoader.DataPoint
        Dim Period As Double

        ' Set the Timecursors to update;
        TimeCursorSave.UpdateValues(oCapturedata, CursorSampleOffsetDifference, intSampleStartIndex, intSampleEndIndex)

        With oCapturedata

            StartPoint = .CursorStartPoint
            EndPoint = .CursorEndPoint

            ' Find out the sample period of the captured data
            Period = .ProfileInfo.timeRange / .ProfileInfo.sampleCount

            ' STart Point;
            txtStartSampleOffset.Text = (StartPoint.Seq * Period).ToString("0.######")
            ' The offset is negative for points before the trigger. With Seq 300, triggerIndex 500
            ' and a period of 0.00001, this shows -0.002.
            txtStartTriggerOffset.Text = ((StartPoint.Seq - .ProfileInfo.triggerIndex) * Period).ToString("0.######")
            txtStartValue.Text = (StartPoint.Val).ToString("0.######")

            ' End Point;
            txtEndSampleOffset.Text = (EndPoint.Seq * Period).ToString("0.######")
            txtEndTriggerOffset.Text = ((EndPoint.Seq - .ProfileInfo.triggerIndex) * Period).ToString("0.######")
            txtEndValue.Text = (EndPoint.Val).ToString("0.######")

            txtTimeDifference.Text = (CursorSampleOffsetDifference * Period).ToString("0.######")
            ' A zero cursor difference divides by zero and shows infinity instead of raising an
            ' error. A negative difference gives a negative frequency.
            txtFrequency.Text = ((1 / (CursorSampleOffsetDifference * Period))).ToString("##########.##") + " Hz"

        End With

    End Sub

    Private Sub UpdateValuesVoltage(ByVal TriggerVoltage As Double, ByVal VoltsPerTick As Double, ByVal intCursorMin As Integer, ByVal intCursorMax As Integer)
        ' Method to update the Voltage Cursor Values;

        Dim dblMaxValue As Double
        Dim dblMinValue As Double
        Dim dblMaxPoint As Double
        Dim dblMinPoint As Double

        ' Find out the Min and Max Values of the data
        dblMaxValue = -((200 - intCursorMax) / VoltsPerTick)    ' Max physical value
        dblMinValue = -((200 - intCursorMin) / VoltsPerTick)    ' Min physical value

        ' Calaculate the voltage above the trigger point of the Min and Max
        dblMinPoint = TriggerVoltage - dblMinValue
        ' A positive result means the cursor value lies below the trigger voltage.
        dblMaxPoint = TriggerVoltage - dblMaxValue

        ' Update the display
        txtMinTriggerOffset.Text = dblMinPoint.ToString("#.##")
        txtMaxTriggerOffset.Text = dblMaxPoint.ToString("#.##")

        txtMaxValue.Text = dblMaxValue.ToString("#.##")
        txtMinValue.Text = dblMinValue.ToString("#.##")

    End Sub

    ''' <summary>
    ''' Both panels stay unfilled until this runs, because the values arrive only through these
    ''' events.
    ''' </summary>
    Private Sub CursorInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Handles Events
        ' ************** Add Event Handeler to Viewing Window to Update information ************************
        AddHandler ViewingWindow.UpdateTimeCursorValues, AddressOf Me.UpdateValuesTime
        AddHandler ViewingWindow.UpdateVoltageCursorValues, AddressOf Me.UpdateValuesVoltage

    End Sub

    Private Sub cmdSaveCursors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveCursors.Click
        TimeCursorSave.ShowDialog()
    End Sub


#End Region

    
End Class
