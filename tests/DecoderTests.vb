Imports System.Text

''' <summary>
''' The logic analyser's decoders read back what their simulators send, as "Fake it" joins them.
''' </summary>
Public Class DecoderTests

    ''' <summary>
    ''' Joins the decoded serial frames into a string, one character per frame from its serialData
    ''' code, so a test can compare what was decoded with the text the simulator was given.
    ''' </summary>
    Private Shared Function SerialText(ByVal oDecode As SerialDecode) As String
        Dim text As New StringBuilder
        For Each frame As SerialDecode.SerialFrame In oDecode.Results
            text.Append(ChrW(frame.serialData))
        Next
        Return text.ToString()
    End Function

    <Fact>
    Public Sub I2CDecodeReadsWhatTheGeneratorSends()
        Dim oDecode As New I2CDecode(4000000, SystemFonts.DefaultFont)
        Dim settings As I2cAnalyzerSettings = oDecode.I2CSettings
        settings.scl = 0
        settings.sda = 1
        Dim oGenerator As New I2cGenerator(settings, 4000000)
        oGenerator.SetupSimulatedData(0.0005, "I2C")
        oDecode.StartAnalysis(oGenerator.SampleData)

        Dim text As New StringBuilder
        Dim directions As New List(Of I2CDecode.I2cDirection)
        For Each frame As I2CDecode.I2cFrame In oDecode.Results
            Select Case frame.type
                Case I2CDecode.I2cFrameType.Address
                    ' Every address frame must carry 0x21; its direction is kept to check the
                    ' order of reads and writes below.
                    Assert.Equal(&H21, frame.address)
                    directions.Add(frame.direction)
                Case I2CDecode.I2cFrameType.Data
                    text.Append(ChrW(frame.data))
                    Assert.Equal(I2CDecode.I2cAcknowledge.Ack, frame.acknowledge)
            End Select
        Next
        ' StartsWith rather than Equal: the test expects the text repeated at least twice, and
        ' allows the capture to end part way through a repeat.
        Assert.StartsWith("I2CI2C", text.ToString())
        ' Frames alternate between reading and writing.
        Assert.Equal(I2CDecode.I2cDirection.Read, directions(0))
        Assert.Equal(I2CDecode.I2cDirection.Write, directions(1))
    End Sub

    <Fact>
    Public Sub I2CDecodeReadsTheBitsItIsGiven()
        ' Sent with SDA on bit 1 and SCL on bit 0, the reverse of the decoder's own settings.
        Dim oGenerator As New I2cGenerator(New I2cAnalyzerSettings With {.sda = 1, .scl = 0}, 4000000)
        oGenerator.SetupSimulatedData(0.0005, "I2C")
        Dim oDecode As New I2CDecode(4000000, SystemFonts.DefaultFont)
        ' The two bit numbers passed here override the decoder's own lane settings; an "I" data
        ' frame only appears if they are honoured.
        oDecode.StartAnalysis(oGenerator.SampleData, 1, 0)
        Assert.Contains(oDecode.Results, Function(frame) frame.type = I2CDecode.I2cFrameType.Data AndAlso frame.data = AscW("I"c))
    End Sub

    <Fact>
    Public Sub SimulatorsSendNoDataForEmptyText()
        Dim oGenerator As New I2cGenerator(New I2cAnalyzerSettings, 4000000)
        oGenerator.SetupSimulatedData(0.0005, "")
        Dim oDecode As New I2CDecode(4000000, SystemFonts.DefaultFont)
        oDecode.StartAnalysis(oGenerator.SampleData)
        ' Empty text still gives an address frame, but no data frame follows it.
        Assert.Contains(oDecode.Results, Function(frame) frame.type = I2CDecode.I2cFrameType.Address)
        Assert.DoesNotContain(oDecode.Results, Function(frame) frame.type = I2CDecode.I2cFrameType.Data)

        Dim oSerial As New SerialDecode(1000000, SystemFonts.DefaultFont)
        ' For serial, empty text gives no frames at all, unlike I2C, where the address is still
        ' sent.
        oSerial.SetupSimulatedData(0.01, "")
        oSerial.StartAnalysis()
        Assert.Empty(oSerial.Results)
    End Sub

    <Fact>
    Public Sub SerialDecodeReadsWhatTheSimulatorSends()
        Dim oSerial As New SerialDecode(4000000, SystemFonts.DefaultFont)
        ' At 4,000,000 samples per second, 96000 bit/s gives about 41.7 samples per bit, which is
        ' not a whole number of samples.
        oSerial.SerialSettings.bitRate = 96000
        oSerial.SetupSimulatedData(0.003, "Serial")
        oSerial.StartAnalysis()
        Assert.StartsWith("SerialSerial", SerialText(oSerial))
        ' When sender and reader share the same settings, no frame may report a parity or framing
        ' error.
        Assert.DoesNotContain(oSerial.Results, Function(frame) frame.parityError OrElse frame.framingError)
    End Sub

    <Fact>
    Public Sub SerialDecodeFlagsParityThatDoesNotMatch()
        Dim oSerial As New SerialDecode(1000000, SystemFonts.DefaultFont)
        oSerial.SerialSettings.parity = SerialDecode.Parity.Even
        oSerial.SetupSimulatedData(0.01, "AB")
        ' StartAnalysis with no arguments decodes the data that SetupSimulatedData stored, so the
        ' second call re-reads the same even-parity frames.
        oSerial.StartAnalysis()
        Assert.StartsWith("ABAB", SerialText(oSerial))
        Assert.DoesNotContain(oSerial.Results, Function(frame) frame.parityError)

        oSerial.SerialSettings.parity = SerialDecode.Parity.Odd
        oSerial.StartAnalysis()
        ' The ABAB check above proves Results is not empty, so Assert.All here cannot pass with
        ' nothing to check.
        Assert.All(oSerial.Results, Sub(frame) Assert.True(frame.parityError))
    End Sub

    <Fact>
    Public Sub SerialDecodeFlagsAStopPeriodThatIsNotIdle()
        ' Sent with a parity bit but read as two stop bits: for "H" the parity bit is low, so the
        ' line is not idle where the second stop bit should be.
        Dim oSerial As New SerialDecode(1000000, SystemFonts.DefaultFont)
        oSerial.SerialSettings.parity = SerialDecode.Parity.Even
        oSerial.SetupSimulatedData(0.01, "H")
        ' The settings change after the data is made, so only the reading side sees no parity and
        ' two stop bits.
        oSerial.SerialSettings.parity = SerialDecode.Parity.None
        oSerial.SerialSettings.stopBits = 2
        oSerial.StartAnalysis()
        ' Assert.All passes on an empty list, so this guard is needed for the framing check to
        ' mean anything.
        Assert.NotEmpty(oSerial.Results)
        Assert.All(oSerial.Results, Sub(frame) Assert.True(frame.framingError))
    End Sub

    <Fact>
    Public Sub SerialDecodeFindsTheBitRateByAutobaud()
        ' One SerialDecode only simulates at 19200 bit/s; a second one, with autobaud on, decodes
        ' the first one's SampleData.
        Dim oSimulator As New SerialDecode(1000000, SystemFonts.DefaultFont)
        oSimulator.SerialSettings.bitRate = 19200
        oSimulator.SetupSimulatedData(0.01, "Hello")

        Dim oDecode As New SerialDecode(1000000, SystemFonts.DefaultFont)
        oDecode.SerialSettings.useAutobaud = True
        oDecode.StartAnalysis(oSimulator.SampleData, 0)
        ' The all-low case below shows the rate is the sample rate divided by the measured run. A
        ' bit of 1,000,000 / 19200 ≈ 52.1 samples measures 52, which gives about 19231. A bit
        ' measured as 51 or 53 samples would fall outside 19000 to 19400.
        Assert.InRange(oDecode.SerialSettings.bitRate, 19000, 19400)
        Assert.StartsWith("Hello", SerialText(oDecode))
    End Sub

    <Fact>
    Public Sub AutobaudWithNoIdleRunMeasuresTheWholeCapture()
        Dim oDecode As New SerialDecode(1000000, SystemFonts.DefaultFont)
        oDecode.SerialSettings.useAutobaud = True
        ' With an empty capture there is nothing to measure, and the rate reads 9600.
        oDecode.StartAnalysis(New List(Of Byte), 0)
        Assert.Equal(9600, oDecode.SerialSettings.bitRate)
        ' The line idles high; 1000 low samples never reach the idle level.
        oDecode.StartAnalysis(New List(Of Byte)(New Byte(999) {}), 0)
        ' The whole 1000-sample run is taken as one bit: 1,000,000 / 1000 gives 1000 bit/s.
        Assert.Equal(1000, oDecode.SerialSettings.bitRate)
        ' With no high level, no frame is found.
        Assert.Empty(oDecode.Results)
    End Sub
End Class
