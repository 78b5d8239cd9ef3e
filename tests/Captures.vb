Imports System.Globalization
Imports System.Text

''' <summary>
''' Writes pocket-scope captures in the layout SampleLoader.LoadXMLFile reads.
''' </summary>
Public Module Captures

    ''' <summary>
    ''' Writes the profile, then one Point per value with Seq counting from 0, to a new uniquely
    ''' named file in the temp folder and returns its path; nothing here deletes it.
    ''' </summary>
    Public Function WriteCapture(ByVal values As Double(), ByVal timeRange As Double, ByVal triggerIndex As Integer) As String
        Dim xml As New StringBuilder
        xml.AppendLine("<?xml version=""1.0""?><Capture><Profile>")
        xml.AppendLine("<triggerMode>AUTO</triggerMode><triggerKind>EdgeRising</triggerKind><triggerLevel>0.5V</triggerLevel>")
        xml.AppendLine("<triggerSensitivity>100mV</triggerSensitivity><attenuation>X1</attenuation><voltageDiv>500mV</voltageDiv>")
        xml.AppendLine("<timeDiv>2ms</timeDiv><sampleDiv>5us</sampleDiv><firmware>2.5</firmware><fileNumber>001</fileNumber>")
        ' InvariantCulture writes a period as decimal separator on any machine, so 0.02 never
        ' becomes 0,02; sampleCount comes from values.Length, so it always matches the Points
        ' written.
        xml.AppendFormat(CultureInfo.InvariantCulture, "<triggerIndex>{0}</triggerIndex><sampleCount>{1}</sampleCount><timeRange>{2}</timeRange></Profile>", triggerIndex, values.Length, timeRange).AppendLine()
        For i As Integer = 0 To values.Length - 1
            xml.AppendFormat(CultureInfo.InvariantCulture, "<Point><Seq>{0}</Seq><Value>{1}</Value></Point>", i, values(i)).AppendLine()
        Next
        xml.AppendLine("</Capture>")
        Dim strFilename As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        File.WriteAllText(strFilename, xml.ToString())
        Return strFilename
    End Function

    Public Function Sine(ByVal count As Integer, ByVal timeRange As Double, ByVal frequency As Double) As Double()
        Dim values(count - 1) As Double
        For i As Integer = 0 To count - 1
            ' Sample i sits at time i*timeRange/count on a sine of amplitude 1.5; count 100,
            ' timeRange 0.02 and frequency 100 give two full cycles.
            values(i) = Math.Round(1.5 * Math.Sin(2 * Math.PI * frequency * i * timeRange / count), 4)
        Next
        Return values
    End Function

    Public Function WriteSine(ByVal count As Integer, ByVal timeRange As Double, ByVal frequency As Double) As String
        ' The trigger sits at the middle sample by integer division: count 100 gives 50, count 5
        ' gives 2.
        Return WriteCapture(Sine(count, timeRange, frequency), timeRange, count \ 2)
    End Function
End Module
