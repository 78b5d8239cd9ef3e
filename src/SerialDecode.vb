' Decodes Serial Data from a series of samples. 
''' <summary>
''' Decodes asynchronous serial frames from a capture of one byte per sample, where bit
''' settings.serial carries the line level; it can also generate such a capture from a string and
''' draw the decoded frames.
''' </summary>
Public Class SerialDecode

#Region "Public Members"

#Region "Class Members"

    Public Enum ShiftOrder
        MsbFirst = 0
        LsbFirst = 1
    End Enum

    Public Enum Parity
        None = 0
        Even = 1
        Odd = 2
    End Enum

    ''' <summary>
    ''' Shared by the decoder and the simulator: Initial waits for idle, Inactive waits for a start
    ''' edge, and then the data bits, an optional parity bit and the stop period follow.
    ''' </summary>
    Private Enum SerialState
        Initial = 0
        Inactive = 1
        DataBits = 2
        ParityBit = 3
        StopBit = 4
    End Enum

    Public Class GraphParamaters

        'Graph Physical Parameters
        Public GraphWidthPx As Double
        Public GraphHeightPx As Double
        'Graph Starting and Ending Time
        Public GraphStartingTimeS As Double
        Public GraphEndingTimeS As Double
        'Graph Starting and Ending Sample
        Public GraphStartingTimeSample As Integer
        Public GraphEndingTimeSample As Integer
        Public GraphWidthS As Double
        Public GraphWidthSamples As Double
        Public SPerSample As Double
        Public SamplesPerS As Double
        Public PxPerS As Double
        Public SPerPx As Double
        Public SamplesPerPx As Double
        Public PxPerSample As Double
    End Class

    ''' <summary>
    ''' The defaults describe 9600 baud, 8 data bits, no parity and one stop bit, least significant
    ''' bit first, on an idle-high line read from bit 0 of each sample byte.
    ''' </summary>
    Public Class SerialAnalyzerSettings
        Public serial As Integer
        Public shiftOrder As ShiftOrder
        Public bitsPerTransfer As Integer
        Public bitRate As Integer
        Public parity As Parity
        ''' <summary>
        ''' A Double because both the decoder and the simulator scale the bit period by it, so a
        ''' fractional count gives a fractional stop time.
        ''' </summary>
        Public stopBits As Double
        Public idleState As Binary
        Public useAutobaud As Boolean


        'InitializerStuff
        Public Sub New()
            serial = 0
            shiftOrder = ShiftOrder.LsbFirst
            bitsPerTransfer = 8
            bitRate = 9600
            parity = Parity.None
            stopBits = 1
            idleState = Binary.High
            useAutobaud = False

        End Sub
    End Class

    ''' <summary>
    ''' One decoded character. displayStartingSample is the first non-idle sample, the start edge,
    ''' and displayEndingSample is the sample where the stop period ended. dataValidSamples and
    ''' paritySample hold the sample indices at which each bit was read.
    ''' </summary>
    Public Class SerialFrame
        Public dataValidSamples() As Integer
        Public displayEndingSample As Integer
        Public displayStartingSample As Integer
        Public framingError As Boolean
        Public parityError As Boolean
        Public paritySample As Integer
        Public serialData As Integer

        Public Sub New(ByVal _displayStartingSample As Integer, ByVal _displayEndingSample As Integer, ByVal _serialData As Integer, ByVal _dataValidSamples() As Integer, ByVal _paritySample As Integer, ByVal _parityError As Boolean, ByVal _framingError As Boolean)
            displayStartingSample = _displayStartingSample
            displayEndingSample = _displayEndingSample
            serialData = _serialData
            dataValidSamples = _dataValidSamples
            paritySample = _paritySample
            parityError = _parityError
            framingError = _framingError
        End Sub

    End Class

    ''' <summary>
    ''' Holds a string together with the font and brush used to draw it, and its size, which is
    ''' measured once at construction with the given Graphics.
    ''' </summary>
    Public Class FormattedText
        Private mBrush As Brush
        Private mFont As Font
        Private mSize As SizeF
        Private mText As String

        Public Sub New(ByVal dc As Graphics _
                        , ByVal textToFormat As String _
                        , ByVal culture As System.Globalization.CultureInfo _
                        , ByVal flowDirection As System.Windows.Forms.FlowDirection _
                        , ByVal oFont As Font _
                        , ByVal oBrush As Brush)


            mBrush = oBrush
            mText = textToFormat
            mFont = oFont
            mSize = dc.MeasureString(textToFormat, mFont)

        End Sub

        ReadOnly Property Size() As SizeF
            Get
                Return mSize
            End Get
        End Property
        ReadOnly Property Text() As String
            Get
                Return mText
            End Get
        End Property
        ReadOnly Property Brush() As Brush
            Get
                Return mBrush
            End Get
        End Property
        ReadOnly Property Font() As Font
            Get
                Return mFont
            End Get
        End Property

    End Class
#End Region

    Private SampleRateHz As Double
    Private DataStream As List(Of Byte)
    Private frameList As List(Of SerialFrame)
    Private settings As SerialAnalyzerSettings
    ''' <summary>
    ''' The fields from here to mask hold generator state kept between GenerateSerialByte calls;
    ''' DecodeSerial works on its own locals instead.
    ''' </summary>
    Private serialMask As Integer = 0
    Private serialData() As Byte
    Private serialDataIndex As Integer = 0
    ''' <summary>
    ''' Generator state only. DecodeSerial declares a local of the same name, so decoding does not
    ''' disturb a simulation in progress.
    ''' </summary>
    Private mserialState As SerialState = SerialState.Initial
    Private serial As Binary = Binary.Low
    Private bitNumber As Integer = 0
    Private intraByteWait As Double = 1.0
    Private bitTime As Double = 0.00010416666666666667
    Private currentWait As Double = 0.0
    Private targetWait As Double = 0.0
    Private timePerSample As Double = 1.0
    Private stopBitTime As Double = 1.0
    ''' <summary>
    ''' All bits of a sample byte except the serial one; set by UpdateSimulationData and used to
    ''' keep the other channels when merging generated bits.
    ''' </summary>
    Private mask As Integer = 0
    Private oFont As Font

    ''' <summary>
    ''' Frames from the last decode. The list is created in DecodeSerial, so it is Nothing until a
    ''' decode has run.
    ''' </summary>
    Public ReadOnly Property Results As List(Of SerialFrame)
        Get
            Return frameList
        End Get
    End Property
    Public Property SampleData As List(Of Byte)
        Get
            Return DataStream
        End Get
        Set(value As List(Of Byte))
            DataStream = value
        End Set
    End Property

    Public Property SerialSettings As SerialAnalyzerSettings
        Get
            Return settings
        End Get
        Set(value As SerialAnalyzerSettings)
            settings = value
        End Set
    End Property

    ''' <summary>
    ''' The sample rate sets the time step for both decoding and simulation; the font is used for
    ''' the marker labels.
    ''' </summary>
    Public Sub New(ByVal SRateHz As Double, pFont As Font)

        SampleRateHz = SRateHz
        oFont = pFont
        settings = New SerialAnalyzerSettings

    End Sub

    ''' <summary>
    ''' Each overload sets only what it is given, keeps the previous data list or channel bit, and
    ''' then decodes from scratch.
    ''' </summary>
    Public Sub StartAnalysis(Data As List(Of Byte), DataBit As Integer)
        settings.serial = DataBit
        DataStream = Data
        DecodeSerial()
    End Sub

    Public Sub StartAnalysis(DataBit As Integer)
        settings.serial = DataBit
        DecodeSerial()
    End Sub

    Public Sub StartAnalysis()
        DecodeSerial()
    End Sub

    Public Sub StartAnalysis(Data As List(Of Byte))
        DataStream = Data
        DecodeSerial()
    End Sub

    ''' <summary>
    ''' Builds Time seconds of samples at SampleRateHz, one GenerateSerialByte call per sample; at 1
    ''' MHz and 0.01 s that makes 10000 bytes. The state is reset to Initial before the loop so
    ''' generation starts from an idle line. settings must already hold the wanted format, because
    ''' UpdateSimulationData reads it.
    ''' </summary>
    Public Sub SetupSimulatedData(ByVal Time As Double, ByVal SampleData As String)
        Dim nSamples As Integer

        timePerSample = 1.0 / SampleRateHz
        mserialState = SerialState.Initial

        UpdateSimulationData(SampleData)

        DataStream = New List(Of Byte)

        For nSamples = 1 To CInt(SampleRateHz * Time)
            DataStream.Add(GenerateSerialByte)
        Next

    End Sub

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Draws a rounded marker with a label for each decoded frame that fits the view. Sample
    ''' indices become pixels through Scale, and xOffset, a sample index, is scaled the same way
    ''' before it is subtracted. A frame at sample 1200 with offset 1000 and scale 0.5 is drawn at x
    ''' 100.
    ''' </summary>
    Public Sub RenderMarkers(ByVal dcs As Graphics, ByVal xOffset As Integer, ByVal Scale As Double, ByVal yOffset As Integer)

        Dim frameIndex As Integer

        Dim sdFrame As SerialFrame
        Dim x As Integer
        Dim w As Integer
        Dim markerHeight As Integer
        Dim cornerDiameter As Integer
        Dim tx As Integer
        Dim pen As Pen
        Dim txt As FormattedText

        For frameIndex = 0 To frameList.Count - 1

            sdFrame = frameList.Item(frameIndex)

            x = (sdFrame.displayStartingSample * Scale)
            ' Frames that start left of the view are skipped rather than clipped.
            If x < xOffset * Scale Then
                Continue For
            End If
            w = ((sdFrame.displayEndingSample - sdFrame.displayStartingSample) * Scale)

            'skip Drawing outside display area
            If x - (xOffset * Scale) + w > 800 Then
                Continue For
            End If

            If w < 50 Then
                Continue For
            End If

            ' The marker is 20 px tall with corner circles 10 px across, so each corner has a
            ' radius of 5.
            markerHeight = 20
            cornerDiameter = markerHeight / 2

            tx = x - CInt(xOffset * Scale)

            If tx < 0 Then
                Continue For
            End If

            tx = Convert.ToInt32(Math.Truncate(tx)) + 0.5

            pen = Pens.FloralWhite
            DrawPlaceMarker(dcs, tx, yOffset, w, markerHeight, cornerDiameter, pen)
            txt = GetFormattedText(dcs, sdFrame.serialData, sdFrame.parityError, sdFrame.framingError, w)
            ' The label is centred on the marker both ways using the measured text size; x + w/2
            ' is the marker's middle before the scaled offset is removed.
            dcs.DrawString(txt.Text, txt.Font, txt.Brush, New Point(CInt((x + (w / 2)) - (txt.Size.Width / 2)) - CInt(xOffset * Scale), CInt(yOffset + (markerHeight / 2) - (txt.Size.Height / 2))))

        Next

    End Sub

#End Region

#Region "Private Members"

#Region "Serial"


    ''' <summary>
    ''' Walks the samples once with a state machine and appends a SerialFrame for each character.
    ''' Timing comes from adding sample_period to an accumulator and comparing it with the time to
    ''' the next bit centre, so no sample counts are precomputed. The list is recreated on each
    ''' call. When autobaud is on, it overwrites settings.bitRate before the bit period is derived
    ''' from it.
    ''' </summary>
    Private Sub DecodeSerial()


        frameList = New List(Of SerialFrame)

        Dim dataBitMask As Integer = 1 << settings.serial

        If settings.useAutobaud = True Then
            settings.bitRate = RunAutoBaud()
        End If


        Dim mserialState As SerialState = SerialState.Initial
        Dim num_samples As Integer
        Dim serial As Integer
        Dim serial_data As Integer
        Dim num_bits_retrieved As Integer
        Dim this_frame_starting_sample As Integer
        Dim this_frame_ending_sample As Integer
        Dim parity_sample As Integer
        Dim data_valid_samples As List(Of Integer)
        Dim sample_period As Double
        Dim desired_bit_period As Double
        Dim part_bit_period As Double
        Dim this_bit_period_part As Double
        Dim i As Integer
        Dim parity_error As Boolean
        Dim framing_error As Boolean

        num_samples = DataStream.Count

        serial_data = 0
        this_frame_ending_sample = 0
        this_frame_starting_sample = 0
        parity_sample = 0
        num_bits_retrieved = 0
        data_valid_samples = New List(Of Integer)

        sample_period = 1.0 / SampleRateHz
        desired_bit_period = 1.0 / settings.bitRate
        this_bit_period_part = 0.0
        part_bit_period = 0.0

        parity_error = False
        framing_error = False

        For i = 0 To num_samples - 1

            serial = DataStream(i)

            Select Case mserialState

                ' After a frame, decoding returns here and waits for an idle sample, so a line
                ' still active after the stop period cannot be taken as a new start edge.
                Case SerialState.Initial
                    If IsSerialInIdleState(serial) Then
                        mserialState = SerialState.Inactive
                    End If
                    Continue For

                Case SerialState.Inactive

                    If IsSerialInIdleState(serial) = False Then
                        mserialState = SerialState.DataBits 'then we found the beginning of the start bit.
                        num_bits_retrieved = 0
                        serial_data = 0
                        this_bit_period_part = 0.0
                        ' 1.5 bit periods from the start edge reaches the middle of the first data
                        ' bit. At 1 MHz sampling and 9600 baud one bit is about 104.17 us, so the
                        ' first data bit is read when the accumulator reaches 156.25 us, on the
                        ' 157th sample after the edge.
                        part_bit_period = 1.5 * desired_bit_period
                        this_frame_starting_sample = i
                    End If
                    Continue For

                Case SerialState.DataBits
                    this_bit_period_part += sample_period

                    If this_bit_period_part < part_bit_period Then
                        Continue For
                    End If


                    ' Sample index at which each bit was read, kept for the frame's
                    ' dataValidSamples.
                    data_valid_samples.Add(i)

                    If ((serial And dataBitMask) <> 0) Then

                        ' LsbFirst places the nth bit received at bit n. MsbFirst places the first
                        ' bit at bitsPerTransfer - 1, which for 8 bits is 0x80.
                        If (settings.shiftOrder = ShiftOrder.LsbFirst) Then
                            serial_data = serial_data Or (1 << num_bits_retrieved)
                        Else
                            serial_data = serial_data Or (1 << ((settings.bitsPerTransfer - 1) - num_bits_retrieved))
                        End If
                    End If

                    num_bits_retrieved += 1

                    ' After the last data bit, the next centre is one bit later: the parity bit if
                    ' there is one, otherwise the first stop bit.
                    If num_bits_retrieved = settings.bitsPerTransfer Then
                        If settings.parity = Parity.None Then
                            part_bit_period = desired_bit_period - (this_bit_period_part - part_bit_period)
                            this_bit_period_part = 0
                            mserialState = SerialState.StopBit
                        Else
                            part_bit_period = desired_bit_period - (this_bit_period_part - part_bit_period)
                            this_bit_period_part = 0
                            mserialState = SerialState.ParityBit
                        End If
                    Else
                        ' The overshoot past the bit centre is taken off the next period so the
                        ' reading points do not drift. Continuing the 157 us example, the
                        ' overshoot is 0.75 us, so the next period is 103.42 us, reached after 104
                        ' samples.
                        part_bit_period = desired_bit_period - (this_bit_period_part - part_bit_period)
                        this_bit_period_part = 0
                    End If

                    Continue For

                Case SerialState.ParityBit
                    this_bit_period_part += sample_period

                    If (this_bit_period_part < part_bit_period) Then
                        Continue For
                    End If

                    parity_sample = i

                    Dim received_parity_bin As Binary = Binary.Low
                    Dim expected_parity_bin As Binary

                    If (serial And dataBitMask) <> 0 Then
                        received_parity_bin = Binary.High
                    End If

                    ' The expected parity is recomputed from the assembled data and
                    ' settings.parity. A mismatch is only recorded for the frame, and decoding
                    ' carries on to the stop bit.
                    expected_parity_bin = GetParityBit(serial_data)

                    If expected_parity_bin <> received_parity_bin Then
                        parity_error = True
                    End If

                    part_bit_period = desired_bit_period - (this_bit_period_part - part_bit_period)
                    this_bit_period_part = 0

                    mserialState = SerialState.StopBit

                    Continue For
                Case SerialState.StopBit

                    ' Reaching part_bit_period here means the middle of the first stop bit.
                    this_bit_period_part += sample_period

                    If this_bit_period_part < part_bit_period Then
                        Continue For
                    End If


                    ' The frame closes (stopBits - 1) bit periods past that midpoint; with
                    ' stopBits = 1 this holds on the same sample. A non-idle sample there, or with
                    ' 2 stop bits during the extra period, sets framing_error.
                    If this_bit_period_part >= (part_bit_period + desired_bit_period * (settings.stopBits - 1)) Then
                        If IsSerialInIdleState(serial) = False Then framing_error = True
                        this_frame_ending_sample = i
                        ' ToArray copies the indices before the list is cleared, so each frame
                        ' keeps its own.
                        frameList.Add(New SerialFrame(this_frame_starting_sample, this_frame_ending_sample, serial_data, data_valid_samples.ToArray(), parity_sample, parity_error, framing_error))
                        serial_data = 0
                        data_valid_samples.Clear()
                        parity_error = False
                        framing_error = False
                        mserialState = SerialState.Initial
                        Continue For
                    End If

                    'We are past the expected end of the first stop bit, so a non-idle sample here means the stop period was broken
                    If IsSerialInIdleState(serial) = False Then
                        'This could either be a brief framing error or it could be the next start bit that immediatly follows the stop bit;
                        'if we wait for the next 'idle' byte we ensure it doesn't overlap the start bit.

                        framing_error = True
                    End If

            End Select

        Next i

    End Sub

    ''' <summary>
    ''' Estimates the bit rate by taking the shortest run of non-idle samples as one bit. It first
    ''' skips to the first idle sample, then counts non-idle samples and keeps the smallest count
    ''' each time the line returns to idle. At 1 MHz, a shortest run of 104 samples gives 1e6 / 104
    ''' = 9615.4, returned as 9615. Equal adjacent bits merge into one run, so a lone one-bit pulse
    ''' must occur somewhere. With no return to idle, the count stays at the sample total.
    ''' </summary>
    Private Function RunAutoBaud() As Integer
        Dim num_samples As Integer
        Dim i As Integer

        num_samples = DataStream.Count

        Dim shortest_num_samples_found As Integer

        shortest_num_samples_found = num_samples

        'look for the shortest group of samples from having the same level.
        Dim is_currently_in_idle_state As Boolean
        Dim num_samples_in_current_state As Integer

        For i = 0 To num_samples - 1
            If IsSerialInIdleState(DataStream(i)) Then
                Exit For
            End If
        Next

        ' With no idle sample at all, i ends at Count and no run is measured. An empty list has
        ' no length to measure, so the bit rate stays as it is.
        If num_samples = 0 Then Return settings.bitRate
        If i < num_samples Then is_currently_in_idle_state = IsSerialInIdleState(DataStream(i))
        num_samples_in_current_state = 0

        For i = i To num_samples - 1
            Dim switch_currently_in_idle_state As Boolean = IsSerialInIdleState(DataStream(i))

            If (switch_currently_in_idle_state = False) Then
                num_samples_in_current_state += 1
            End If

            If (switch_currently_in_idle_state = True) AndAlso (is_currently_in_idle_state = False) Then

                If (num_samples_in_current_state < shortest_num_samples_found) Then
                    shortest_num_samples_found = num_samples_in_current_state
                End If
                num_samples_in_current_state = 0
            End If

            is_currently_in_idle_state = switch_currently_in_idle_state
        Next i

        Dim shortest_length_seconds As Double
        Dim auto_bit_rate As Double

        shortest_length_seconds = shortest_num_samples_found / SampleRateHz
        auto_bit_rate = 1 / shortest_length_seconds

        Return CInt(Math.Round(auto_bit_rate))
    End Function

    ''' <summary>
    ''' Reads only the bit selected by settings.serial and compares it with idleState, so the other
    ''' channels in the byte have no effect.
    ''' </summary>
    Private Function IsSerialInIdleState(ByVal dat As Integer) As Boolean
        Dim dataBitMask As Integer
        dataBitMask = (1 << settings.serial)
        If settings.idleState = Binary.High Then
            Return ((dat And dataBitMask) <> 0)
        Else
            Return ((dat And dataBitMask) = 0)
        End If
    End Function

    ''' <summary>
    ''' The label is the hex value, plus the character when it is not a control character; 65 gives
    ''' "0x41 (A)". The error wording is added only when that longer text measures narrower than the
    ''' marker; otherwise the plain value is drawn.
    ''' </summary>
    Private Function GetFormattedText(ByVal dc As Graphics, ByVal value As Integer, ByVal parityError As Boolean, ByVal framingError As Boolean, ByVal pxWidth As Double) As FormattedText

        Dim NumValue As String = "0x" & String.Format("{0:x2}", value)

        If Char.IsControl(Chr(value)) = False Then
            NumValue = NumValue & " (" & Chr(value) & ")"
        End If

        If (parityError = True) OrElse framingError = True Then
            Dim ErrTxt As String = NumValue

            If parityError = True AndAlso framingError = False Then
                ErrTxt = ErrTxt & " (Parity Error)"
            ElseIf parityError = False AndAlso framingError = True Then
                ErrTxt = ErrTxt & " (Framinig Error)"
            Else
                ErrTxt = ErrTxt & " (Framing & Parity Errors)"
            End If

            Dim fTxt As FormattedText
            fTxt = New FormattedText(dc, ErrTxt, System.Globalization.CultureInfo.InvariantCulture, System.Windows.Forms.FlowDirection.LeftToRight, oFont, Brushes.Aquamarine)

            If fTxt.Size.Width < pxWidth Then
                Return fTxt
            End If
        End If


        Return New FormattedText(dc, NumValue, System.Globalization.CultureInfo.InvariantCulture, System.Windows.Forms.FlowDirection.LeftToRight, oFont, Brushes.Aquamarine)

    End Function

    ''' <summary>
    ''' Draws a rounded rectangle as four quarter arcs and four sides; diameter is the corner
    ''' circle, height the total height.
    ''' </summary>
    Private Sub DrawPlaceMarker(ByVal objGraphics As Graphics, ByVal x As Integer, ByVal y As Integer, _
                        ByVal width As Integer, ByVal height As Integer, ByVal diameter As Integer, ByVal markerPen As Pen)

        ' One corner-sized rectangle is moved around the bounds: right for the top-right arc, down
        ' for the bottom-right, then back left for the bottom-left. The start angles 180, 270, 0
        ' and 90 trace the outline clockwise.
        Dim bounds As New RectangleF(x, y, width, height)
        Dim rect As RectangleF
        Dim cornerPoint As PointF = bounds.Location
        Dim cornerSize As New SizeF(diameter, diameter)

        rect = New RectangleF(cornerPoint, cornerSize)

        objGraphics.DrawArc(markerPen, rect, 180, 90)
        objGraphics.DrawLine(markerPen, x + CInt(diameter / 2), y, x + width - CInt(diameter / 2), y)

        rect.X = bounds.Right - diameter
        objGraphics.DrawArc(markerPen, rect, 270, 90)
        objGraphics.DrawLine(markerPen, x + width, y + CInt(diameter / 2), x + width, y + height - CInt(diameter / 2))

        rect.Y = bounds.Bottom - diameter
        objGraphics.DrawArc(markerPen, rect, 0, 90)
        objGraphics.DrawLine(markerPen, x + CInt(diameter / 2), y + height, x + width - CInt(diameter / 2), y + height)

        rect.X = bounds.Left
        objGraphics.DrawArc(markerPen, rect, 90, 90)
        objGraphics.DrawLine(markerPen, x, y + CInt(diameter / 2), x, y + height - CInt(diameter / 2))
    End Sub

    ''' <summary>
    ''' Merges one generated sample into a byte that may carry other channels: mask clears the
    ''' serial bit, then the new one is ORed in. Each call advances the generator by one sample.
    ''' </summary>
    Private Sub GenerateSimulatedData(ByRef existingData As Byte)

        existingData = existingData And CByte(mask)
        existingData = existingData Or CByte(GenerateSerialByte())

    End Sub

#End Region

#Region "Simulation Data"

    ''' <summary>
    ''' Derives the generator timing from settings. At 9600 baud the gap before each start bit is 10
    ''' / 9600 s, about 1.04 ms, and one stop bit lasts 1 / 9600 s. serialMask selects the output
    ''' bit: bit 2 gives 0x04 and mask 0xFB.
    ''' </summary>
    Private Sub UpdateSimulationData(ByVal strData As String)
        serialMask = 1 << settings.serial
        mask = 255
        mask = mask And Not serialMask
        intraByteWait = 10.0 / CDbl(settings.bitRate)
        stopBitTime = settings.stopBits / settings.bitRate
        currentWait = 0
        ReDim serialData(10) ' to account for 7E2
        Dim utf As System.Text.UTF8Encoding = New System.Text.UTF8Encoding
        ' UTF-8 encoding sends a non-ASCII character as several frames. An empty string leaves no
        ' byte, so no frame starts and the line stays idle.
        serialData = utf.GetBytes(strData)
        serialDataIndex = 0
    End Sub

    Private Function Toggle(ByVal bit As Binary) As Binary
        If bit = Binary.High Then
            Return Binary.Low
        End If
        Return Binary.High
    End Function

    ''' <summary>
    ''' Both functions test only bit 0; the integer result of And is converted to Boolean, so any
    ''' non-zero result counts as True.
    ''' </summary>
    Private Function IsOdd(ByVal num As Integer) As Boolean
        If num And 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function IsEven(ByVal num As Integer) As Boolean
        If num And 1 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Produces one sample of the simulated line per call, moving through the same states the
    ''' decoder uses and keeping time by adding timePerSample to currentWait. The output byte
    ''' carries only the serial bit, set when the line is high.
    ''' </summary>
    Private Function GenerateSerialByte() As Byte
        Dim output As Integer

        ' Wrapping here makes the text repeat once every byte has been sent, and keeps the index
        ' valid for GetBitState and GetParityBit below.
        If serialDataIndex >= serialData.Length Then
            serialDataIndex = 0
        End If

        Select Case mserialState
            ' Initial takes one sample to set the line idle and derive bitTime from bitRate; it is
            ' entered again only through SetupSimulatedData.
            Case SerialState.Initial
                serial = settings.idleState
                mserialState = SerialState.Inactive
                bitNumber = 0
                currentWait = 0
                bitTime = 1.0 / settings.bitRate

            Case SerialState.Inactive
                currentWait = currentWait + timePerSample
                ' The start bit is the opposite of idleState; with no data bytes the line stays
                ' idle for good.
                If currentWait >= intraByteWait AndAlso serialData.Length > 0 Then
                    serial = Toggle(settings.idleState)
                    currentWait = 0.0
                    targetWait = bitTime
                    bitNumber = 0
                    mserialState = SerialState.DataBits
                End If

            Case SerialState.DataBits
                currentWait = currentWait + timePerSample
                ' The first boundary ends the start bit, so data bit 0 is output one bitTime after
                ' the start edge. When bitNumber reaches bitsPerTransfer, every data bit has been
                ' out for a full period.
                If (currentWait >= targetWait) Then
                    If bitNumber = settings.bitsPerTransfer Then
                        If settings.parity = Parity.None Then
                            serial = settings.idleState
                            mserialState = SerialState.StopBit
                            ' Overshoot past the boundary is taken off the next wait so the timing
                            ' does not drift, the same carry the decoder uses.
                            targetWait = stopBitTime - (currentWait - targetWait)
                            currentWait = 0
                        Else
                            serial = GetParityBit(serialData(serialDataIndex))
                            mserialState = SerialState.ParityBit
                            targetWait = bitTime - (currentWait - targetWait)
                            currentWait = 0
                        End If
                    Else
                        targetWait = bitTime - (currentWait - targetWait)
                        currentWait = 0
                        serial = GetBitState(bitNumber)
                        bitNumber = bitNumber + 1
                    End If
                End If

            Case SerialState.ParityBit
                currentWait = currentWait + timePerSample
                If currentWait >= targetWait Then
                    serial = settings.idleState
                    mserialState = SerialState.StopBit
                    targetWait = stopBitTime - (currentWait - targetWait)
                    currentWait = 0
                End If


            Case SerialState.StopBit
                currentWait = currentWait + timePerSample
                ' After stopBitTime of idle, the generator returns to Inactive, which inserts the
                ' intraByteWait gap before the next start bit, and moves on to the next byte.
                If currentWait >= stopBitTime Then

                    mserialState = SerialState.Inactive
                    currentWait = 0
                    serialDataIndex = serialDataIndex + 1

                End If

        End Select


        output = 0

        If serial = Binary.High Then
            output = output Or serialMask
        End If

        Return CByte(output)
    End Function

    ''' <summary>
    ''' Picks bit bitNumber of the current byte in the order set by shiftOrder, matching the
    ''' decoder's placement, so a byte generated and decoded with the same settings comes back
    ''' unchanged.
    ''' </summary>
    Private Function GetBitState(ByVal bitNumber As Integer) As Binary
        Dim mask As Integer
        Dim data As Integer

        data = serialData(serialDataIndex)

        mask = 0

        If settings.shiftOrder = ShiftOrder.LsbFirst Then
            mask = 1 << bitNumber
        Else
            mask = 1 << (settings.bitsPerTransfer - 1 - bitNumber)
        End If

        If data And mask Then
            Return Binary.High
        Else
            Return Binary.Low
        End If
    End Function

    ''' <summary>
    ''' Returns the parity bit that makes the total count of ones match settings.parity, counting
    ''' only the low bitsPerTransfer bits. With Even parity, 0x41 has two ones, so it matches and
    ''' gives Low; Odd parity gives High, making three ones. With Parity.None no case matches, so
    ''' High is returned.
    ''' </summary>
    Private Function GetParityBit(ByVal data As Integer) As Binary
        Dim count As Integer
        Dim mask As Integer
        Dim i As Integer

        Dim parityOneCount As Integer

        count = settings.bitsPerTransfer

        mask = 0
        For i = 0 To count - 1
            mask = mask Or (1 << i)
        Next

        data = data And mask

        parityOneCount = CountBits(data)

        Dim parity_bin As Parity

        If IsEven(parityOneCount) Then
            parity_bin = Parity.Even
        Else
            parity_bin = Parity.Odd
        End If

        If settings.parity = parity_bin Then
            Return Binary.Low
        Else
            Return Binary.High
        End If
    End Function

    ''' <summary>
    ''' Counts the set bits by testing each of the 32 positions in turn.
    ''' </summary>
    Private Function CountBits(ByVal val As Integer) As Integer
        Dim i As Integer
        Dim count As Integer
        Dim j As Integer

        i = 1
        count = 0
        For j = 0 To 32 - 1
            If i And val Then
                count = count + 1
            End If
            i = i << 1
        Next
        Return count
    End Function

#End Region


#End Region

End Class
