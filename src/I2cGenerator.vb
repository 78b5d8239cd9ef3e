''' <summary>
''' Simulates a two-wire bus waveform as a list of bytes, one per sample, in which two chosen bit
''' positions carry the SDA and SCL line levels. SetupSimulatedData first resets all timing and
''' protocol state through UpdateSimulationData, then calls GenerateI2c once per sample. Each call
''' advances a state machine by one sample time and encodes the current line levels. The states run
''' idle, start, seven address bits plus a direction bit and an acknowledge, a short gap, one data
''' byte with its acknowledge, then stop, and then repeat. Bit, Idle, Start and Stop share
''' elapsedTimeS as the time spent in the current phase and carry any overshoot into the next phase,
''' while Address and Data share bitNumber as the position within their frame.
''' </summary>
Public Class I2cGenerator
    Implements IDisposable

    Private SampleRateHz As Double
    Private I2CDeviceAddress As Integer = &H21
    Private betweenByteTimeS As Double
    ''' <summary>
    ''' Returns to zero after each acknowledge bit, so the next Address or Data frame starts at its
    ''' first bit.
    ''' </summary>
    Private bitNumber As Integer
    Private bitTimeS As Double
    ''' <summary>
    ''' Flipped after every address frame, so successive frames alternate the direction bit,
    ''' starting with Read, which is sent as a high bit.
    ''' </summary>
    Private direction As I2cDirection = I2cDirection.Read
    Private elapsedTimeS As Double
    Private i2cData() As Byte
    ''' <summary>
    ''' Advances once per completed data frame and wraps to zero in GenerateI2c, so the text repeats
    ''' across frames.
    ''' </summary>
    Private i2cDataIndex As Integer = 0
    Private idleTimeS As Double
    Private mask As Integer = 0
    Private sampleTimeS As Double
    Private scl As Binary = Binary.Low
    Private sclMask As Integer = 0
    Private sda As Binary = Binary.Low
    Private sdaMask As Integer = 0
    Dim DataStream As List(Of Byte)
    Dim settings As I2cAnalyzerSettings
    Private state As I2cState

    Private Enum I2cAcknowledge
        Ack = 0
        NoAck = 1
    End Enum

    Private Enum I2cDirection
        Read = 0
        Write = 1
    End Enum

    Private Enum I2cState
        Address = 3
        BetweenDataIdle = 5
        Data = 4
        Idle = 0
        Start = 1
        [Stop] = 2
    End Enum

    ''' <summary>
    ''' Emits one sample of the address frame: bits 6 down to 0 of _address, most significant first,
    ''' then the direction bit, then the acknowledge bit, which is low for Ack. Returns True only on
    ''' the sample that completes the acknowledge bit. Bits of _address above bit 6 are never sent.
    ''' </summary>
    Private Function Address(ByVal _address As Integer, ByVal direction As I2cDirection, ByVal acknowledge As I2cAcknowledge) As Boolean
        If Me.bitNumber < 7 Then
            If Me.Bit(6 - Me.bitNumber, _address) Then
                Me.bitNumber += 1
            End If
        ElseIf (Me.bitNumber = 7) Then
            Dim val As Binary
            If (direction = I2cDirection.Read) Then
                val = Binary.High
            Else
                val = Binary.Low
            End If
            If (Me.Bit(val)) Then
                Me.bitNumber += 1
            End If
        ElseIf (Me.bitNumber = 8) Then
            Dim level As Binary
            If (acknowledge = I2cAcknowledge.NoAck) Then
                level = Binary.High
            Else
                level = Binary.Low
            End If
            If (Me.Bit(level)) Then
                Me.bitNumber = 0
                Return True
            End If
        End If
        Return False
    End Function

    Private Function Bit(ByVal val As Binary) As Boolean
        Me.elapsedTimeS = Me.elapsedTimeS + Me.sampleTimeS
        ' Over one bit time, SCL is low with SDA unchanged for the first tenth, then SDA takes the
        ' new level while SCL stays low until halfway, then SCL is high with SDA held, so SDA only
        ' changes while SCL is low.
        If (Me.elapsedTimeS < (Me.bitTimeS / 10.0)) Then
            Me.scl = Binary.Low
        ElseIf (Me.elapsedTimeS < (Me.bitTimeS / 2.0)) Then
            Me.scl = Binary.Low
            Me.sda = val
        ElseIf (Me.elapsedTimeS < Me.bitTimeS) Then
            Me.scl = Binary.High
            Me.sda = val
        Else
            ' Keeps the overshoot so later bits stay aligned to the sample clock; the completing
            ' sample leaves both lines unchanged. With 1 µs samples and 2.5 µs bits: at 1 µs SCL
            ' is low and SDA is set, at 2 µs SCL is high, and at 3 µs the bit completes with 0.5
            ' µs carried forward.
            Me.elapsedTimeS = Me.elapsedTimeS - Me.bitTimeS
            Return True
        End If
        Return False
    End Function

    Private Function Bit(ByVal index As Integer, ByVal value As Integer) As Boolean
        Dim level As Binary
        ' Tests one bit of value, for example value 5 and index 2 give 5 And 4 = 4, so the level
        ' is High.
        If ((value And (1 << index)) <> 0) Then
            level = Binary.High
        Else
            level = Binary.Low
        End If
        Return Me.Bit(level)
    End Function

    ''' <summary>
    ''' Same shape as Address, but sends all eight bits of intdata from bit 7 down, then the
    ''' acknowledge bit; bits above 7 are ignored.
    ''' </summary>
    Private Function Data(ByVal intdata As Integer, ByVal acknowledge As I2cAcknowledge) As Boolean
        If (Me.bitNumber < 8) Then
            If (Me.Bit(7 - Me.bitNumber, intdata)) Then
                Me.bitNumber += 1
            End If
        ElseIf (Me.bitNumber = 8) Then
            Dim level As Binary
            If (acknowledge = I2cAcknowledge.NoAck) Then
                level = Binary.High
            Else
                level = Binary.Low
            End If
            If (Me.Bit(level)) Then
                Me.bitNumber = 0
                Return True
            End If
        End If
        Return False
    End Function

    Private Function GenerateI2c() As Byte
        'check is we have reached the end of the data byte array
        If Me.i2cDataIndex >= Me.i2cData.Length Then
            ' With empty data this resets on every call, which does no harm because the Data case
            ' never indexes an empty array.
            Me.i2cDataIndex = 0
        End If
        Select Case Me.state
            Case I2cState.Idle
                If (Me.Idle(Me.idleTimeS)) Then
                    Me.state = I2cState.Start
                End If
            Case I2cState.Start
                If (Me.Start()) Then
                    Me.state = I2cState.Address
                End If
            Case I2cState.Stop
                If (Me.Stop) Then
                    Me.state = I2cState.Idle
                End If
            Case I2cState.Address
                ' The address frame is always acknowledged.
                If Me.Address(Me.I2CDeviceAddress, Me.direction, I2cAcknowledge.Ack) Then
                    Me.state = I2cState.BetweenDataIdle
                    If (Me.direction = I2cDirection.Read) Then
                        Me.direction = I2cDirection.Write
                    Else
                        Me.direction = I2cDirection.Read
                    End If
                End If
            Case I2cState.Data
                ' One data byte per frame; the index advances only once the byte and its
                ' acknowledge are complete. With no text the frame carries no data byte.
                If Me.i2cData.Length = 0 OrElse (Me.Data(Me.i2cData(Me.i2cDataIndex), I2cAcknowledge.Ack)) Then
                    Me.state = I2cState.Stop
                    Me.i2cDataIndex = Me.i2cDataIndex + 1
                End If
            Case I2cState.BetweenDataIdle
                If Me.Idle(Me.betweenByteTimeS) Then
                    Me.state = I2cState.Data
                End If
        End Select
        ' With the default settings (SDA bit 0, SCL bit 1), both lines high give 3, and only SCL
        ' high gives 2.
        Dim lineBits As Integer = 0

        If (Me.sda = Binary.High) Then
            lineBits = lineBits Or Me.sdaMask
        End If
        If (Me.scl = Binary.High) Then
            lineBits = lineBits Or Me.sclMask
        End If
        Return CByte(lineBits)
    End Function

    ''' <summary>
    ''' Waits delayS of simulated time without touching the lines, so they keep the levels left by
    ''' the previous phase: both high after a reset or a Stop.
    ''' </summary>
    Private Function Idle(ByVal delayS As Double) As Boolean
        Me.elapsedTimeS = Me.elapsedTimeS + Me.sampleTimeS
        If (Me.elapsedTimeS >= delayS) Then
            Me.elapsedTimeS = Me.elapsedTimeS - delayS
            Return True
        End If
        Return False
    End Function

    Private Function IsEven(ByVal num As Integer) As Boolean
        If ((num And 1) = 0) Then
            Return True
        End If
        Return False
    End Function

    Private Function IsOdd(num As Integer) As Boolean
        Dim result As Boolean
        result = Not IsEven(num)
        Return result
    End Function

    ''' <summary>
    ''' Holds SCL high for two bit times, with SDA high for the first and low for the second, so SDA
    ''' falls while SCL is high.
    ''' </summary>
    Private Function Start() As Boolean
        Me.elapsedTimeS = Me.elapsedTimeS + Me.sampleTimeS
        Me.scl = Binary.High
        If (Me.elapsedTimeS < Me.bitTimeS) Then
            Me.sda = Binary.High
        ElseIf (Me.elapsedTimeS < (2.0 * Me.bitTimeS)) Then
            Me.sda = Binary.Low
        Else
            Me.elapsedTimeS = Me.elapsedTimeS - (2.0 * Me.bitTimeS)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Takes 1.5 bit times: both lines go low, then SCL rises, and in the last half bit SDA rises
    ''' while SCL is high.
    ''' </summary>
    Private Function [Stop]() As Boolean
        Me.elapsedTimeS = Me.elapsedTimeS + Me.sampleTimeS
        If (Me.elapsedTimeS < (Me.bitTimeS / 10.0)) Then
            Me.scl = Binary.Low
        ElseIf (Me.elapsedTimeS < (Me.bitTimeS / 2.0)) Then
            Me.scl = Binary.Low
            Me.sda = Binary.Low
        ElseIf (Me.elapsedTimeS < Me.bitTimeS) Then
            Me.scl = Binary.High
            Me.sda = Binary.Low
        ElseIf (Me.elapsedTimeS < (Me.bitTimeS * 1.5)) Then
            Me.scl = Binary.High
            Me.sda = Binary.High
        Else
            Me.elapsedTimeS = Me.elapsedTimeS - (Me.bitTimeS * 1.5)
            Return True
        End If
        Return False
    End Function

    Public Property SampleData() As List(Of Byte)
        Get
            Return DataStream
        End Get
        Set(ByVal value As List(Of Byte))
            DataStream = value
        End Set
    End Property


    Public Property I2CSettings() As I2cAnalyzerSettings
        Get
            Return settings
        End Get
        Set(ByVal value As I2cAnalyzerSettings)
            settings = value
        End Set
    End Property

    ''' <summary>
    ''' sampleTimeS is the simulated time each generated byte stands for. The line positions are
    ''' read from settings again on every SetupSimulatedData call, so changes made through
    ''' I2CSettings apply from then on.
    ''' </summary>
    Public Sub New(ByVal analyzerSettings As I2cAnalyzerSettings, ByVal SRateHz As Double)
        SampleRateHz = SRateHz
        sampleTimeS = 1 / SRateHz
        Me.settings = analyzerSettings
    End Sub

    ''' <summary>
    ''' Replaces DataStream with a new list. For example, a 1 MHz rate and a Time of 0.001 give 1000
    ''' bytes.
    ''' </summary>
    Public Sub SetupSimulatedData(ByVal Time As Double, ByVal SampleData As String)
        Dim TotalSamples As Integer
        Dim sampleNumber As Integer
        UpdateSimulationData(SampleData)
        DataStream = New List(Of Byte)
        ' CInt rounds to the nearest whole number rather than truncating.
        TotalSamples = CInt(SampleRateHz * Time)
        For sampleNumber = 1 To TotalSamples
            DataStream.Add(GenerateI2c())
        Next
    End Sub

    ''' <summary>
    ''' Resets every piece of protocol and timing state, so each simulation starts idle with both
    ''' lines high regardless of where the previous run stopped.
    ''' </summary>
    Private Sub UpdateSimulationData(ByVal strData As String)
        ' setup up the simulation data
        sdaMask = (1 << Me.settings.sda)
        sclMask = (1 << Me.settings.scl)
        mask = 255
        mask = mask And (Not sdaMask)
        mask = mask And (Not sclMask)
        ' With this bit time, the idle period is 12.5 µs and the gap before the data byte is 5 µs.
        bitTimeS = 0.0000025
        idleTimeS = bitTimeS * 5.0
        betweenByteTimeS = bitTimeS * 2.0
        state = I2cState.Idle
        elapsedTimeS = 0.0
        bitNumber = 0
        sda = Binary.High
        scl = Binary.High
        Dim utf8 As New System.Text.UTF8Encoding()
        ' A character outside ASCII becomes several bytes, and each byte is sent in its own frame.
        i2cData = utf8.GetBytes(strData)
        i2cDataIndex = 0
    End Sub

    Private Function Toggle(ByVal level As Binary) As Binary
        Dim result As Binary
        If level = Binary.High Then
            result = Binary.Low
        Else
            result = Binary.High
        End If
        Return result
    End Function

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class

''' <summary>
''' Bit positions of SDA and SCL in each generated byte. A position above 7 yields a mask the final
''' byte conversion in GenerateI2c cannot hold.
''' </summary>
Public Class I2cAnalyzerSettings
    Public scl As Integer = 1
    Public sda As Integer = 0

End Class
