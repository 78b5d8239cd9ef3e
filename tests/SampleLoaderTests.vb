''' <summary>
''' Loads captures from the shared Captures helper, and hand-made bad files, through SampleLoader.
''' It checks the parsed profile readings, the samples with their sequence numbers, and the indexes
''' of the extremes. The DSO value converters are checked for the case of the prefix: "M" and "m"
''' differ, while the unit letters may be in either case. Truncated XML, a profile with no timeRange
''' and a missing path must all give ValidData false.
''' </summary>
Public Class SampleLoaderTests

    <Fact>
    Public Sub LoadXMLFileReadsProfileAndSamples()
        Dim data As SampleLoader.CapturedData
        Using oLoader As New SampleLoader
            data = oLoader.LoadXMLFile(Captures.WriteCapture(New Double() {0.5, -1.25, 2, 2, -1.25}, 0.001, 3))
        End Using
        Assert.True(data.ValidData)
        With data.ProfileInfo
            Assert.Equal(SampleLoader.TriggerMode.AUTO, .triggerMode.value)
            Assert.Equal(SampleLoader.TriggerKind.EdgeRising, .triggerKind.value)
            Assert.Equal(0.5, .triggerLevel.Value, 9)
            Assert.Equal(0.5, .voltageDiv.Value, 9)
            Assert.Equal(0.002, .timeDiv.Value, 9)
            Assert.Equal(0.000005, .sampleDiv.Value, 12)
            Assert.Equal("X1", .AttenuationString)
            Assert.Equal(3, .triggerIndex)
            Assert.Equal(5, .sampleCount)
            ' 5000 matches five samples over the 0.001 s range.
            Assert.Equal(5000, .SampleFrequency.Value, 6)
        End With
        Assert.Equal(New Double() {0.5, -1.25, 2, 2, -1.25}, data.Traces(0).Value.ConvertAll(Function(point) point.Val).ToArray())
        Assert.Equal(4, data.Traces(0).Value(4).Seq)
        ' The first of equal extremes is kept.
        Assert.Equal(2, data.MaxIndex)
        Assert.Equal(1, data.MinIndex)
    End Sub

    <Fact>
    Public Sub ReadingsKeepTheCaseOfTheirPrefix()
        Assert.Equal(1500000.0, New DSOValueConverters.FormatDSOFrequency("1.5 MHz").Value, 3)
        Assert.Equal(2000000000.0, New DSOValueConverters.FormatDSOFrequency("2GHz").Value, 3)
        ' Lower-case m is milli, so 1.5 mHz reads as 0.0015 Hz, not 1.5 MHz.
        Assert.Equal(0.0015, New DSOValueConverters.FormatDSOFrequency("1.5 mHz").Value, 9)
        ' The unit itself may be written in either case.
        Assert.Equal(0.5, New DSOValueConverters.FormatDSOVoltage("500mv").Value, 9)
    End Sub

    <Fact>
    Public Sub LoadXMLFileMarksAFileThatIsNotACaptureInvalid()
        Dim notXml As String = Path.GetTempFileName()
        File.WriteAllText(notXml, "<Capture><Profile><triggerMode>AUTO")
        Dim noTimeRange As String = Path.GetTempFileName()
        File.WriteAllText(noTimeRange, "<Capture><Profile><triggerMode>AUTO</triggerMode></Profile></Capture>")
        Using oLoader As New SampleLoader
            Assert.False(oLoader.LoadXMLFile(notXml).ValidData)
            Assert.False(oLoader.LoadXMLFile(noTimeRange).ValidData)
            Assert.False(oLoader.LoadXMLFile(Path.Combine(Path.GetTempPath(), "missing", "capture.xml")).ValidData)
        End Using
    End Sub
End Class
