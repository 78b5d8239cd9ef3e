' Decodes I2C traffic from a list of logic-analyzer sample bytes, where one bit of each byte
' carries SDA and another carries SCL, and draws the decoded frames as labelled rounded markers on
' a Graphics surface. A StartAnalysis overload stores the data and bit positions and then runs
' DecodeI2c. DecodeI2c feeds each sample's two levels to Chug, which compares them with the
' previous sample's levels (kept in fields) to report Start, Stop or a clocked data bit. DecodeI2c
' turns those events into Start, Stop, Address and Data frames in frameList, which Results exposes
' and RenderMarkers reads, so a decode must run before rendering. Each decode rebuilds the list
' and resets the Chug state.
Imports System.Drawing
Imports System.Windows.Forms


''' <summary>
''' Holds the sample stream, the bit settings and the frame list from the latest decode between
''' calls; Chug's previous levels live in fields, so one instance decodes one stream at a time.
''' </summary>
Public Class I2CDecode
    Implements IDisposable

#Region "Class Members"
    ''' <summary>
    ''' One decoded item. Start and Stop frames use the same sample for both display bounds and
    ''' carry -1 for address and data, with no clock samples. Address frames carry data -1, and Data
    ''' frames repeat the address of their transaction.
    ''' </summary>
    Public Class I2cFrame
        ''' <summary>
        ''' Ack when SDA was low on the acknowledge clock edge, NoAck when it was high; Start and
        ''' Stop frames always carry NoAck.
        ''' </summary>
        Public acknowledge As I2cAcknowledge
        Public address As Int32
        ''' <summary>
        ''' Sample indexes of each rising SCL edge that made up the frame, including the acknowledge
        ''' bit, so both address and data frames hold nine.
        ''' </summary>
        Public clockEdgeSamples As Int32()
        Public data As Int32
        ''' <summary>
        ''' Taken from the eighth address bit, where high means Read. Start and Stop frames copy
        ''' whatever direction the previous address frame set, or Read before any.
        ''' </summary>
        Public direction As I2cDirection
        ''' <summary>
        ''' Sample index of the acknowledge clock edge for address and data frames; RenderMarkers
        ''' multiplies both display bounds by its scale to get pixels.
        ''' </summary>
        Public displayEndingSample As Int32
        ''' <summary>
        ''' Sample index of the first clocked bit of the frame.
        ''' </summary>
        Public displayStartingSample As Int32
        Public [type] As I2cFrameType

        Public Sub New(ByVal _displayStartingSample As Int32, ByVal _displayEndingSample As Int32, ByVal _type As I2cFrameType, ByVal _direction As I2cDirection, _
                       ByVal _acknowledge As I2cAcknowledge, ByVal _address As Int32, ByVal _data As Int32, ByVal _clockEdgeSamples As Int32())
            displayStartingSample = _displayStartingSample
            displayEndingSample = _displayEndingSample
            [type] = _type
            direction = _direction
            acknowledge = _acknowledge
            address = _address
            data = _data
            clockEdgeSamples = _clockEdgeSamples
        End Sub
    End Class

    Public Enum I2cDirection
        Read
        Write
    End Enum

    Public Enum I2cAcknowledge
        Ack
        NoAck
    End Enum

    Public Enum I2cFrameType
        Start
        [Stop]
        Address
        Data
    End Enum

    ''' <summary>
    ''' Event reported by Chug for one sample: a Start or Stop condition, a rising SCL edge together
    ''' with SDA's level, or nothing.
    ''' </summary>
    Private Enum ChugResults
        None
        DataHigh
        DataLow
        [Start]
        [Stop]
    End Enum

    ''' <summary>
    ''' Cleared on the first Chug call and set again by each DecodeI2c run, so every run takes its
    ''' first levels from its own data.
    ''' </summary>
    Private firstChug As Boolean = True
    ''' <summary>
    ''' Frames from the latest decode; Nothing until DecodeI2c first runs.
    ''' </summary>
    Private frameList As List(Of I2cFrame)
    ''' <summary>
    ''' Levels of the previous sample, which Chug compares with the current sample to find edges.
    ''' </summary>
    Private lastScl As Binary
    Private lastSda As Binary
    Private SampleRateHz As Double


#End Region

    ' Sample Data must be proccessed 
    Public ReadOnly Property Results() As List(Of I2cFrame)
        Get
            ' Returns the list object itself. A later decode replaces it with a new list, so a
            ' reference held from here keeps the old results.
            Return frameList
        End Get
    End Property

    Public Property SampleData() As List(Of Byte)
        Get
            Return DataStream
        End Get
        Set(ByVal value As List(Of Byte))
            ' Setting the data does not decode it; a StartAnalysis call is needed.
            DataStream = value
        End Set
    End Property


    ''' <summary>
    ''' DecodeI2c reads the sda and scl bit numbers from these settings to build its masks.
    ''' </summary>
    Public Property I2CSettings() As I2cAnalyzerSettings
        Get
            Return settings
        End Get
        Set(ByVal value As I2cAnalyzerSettings)
            settings = value
        End Set
    End Property

    Private DataStream As List(Of Byte)
    Private sdaMask As Integer = 0
    Private sclMask As Integer = 1
    Private oFont As Font
    Private settings As I2cAnalyzerSettings

    ' Construtor
    Public Sub New(ByVal SRateHz As Double, pFont As Font)
        SampleRateHz = SRateHz
        oFont = pFont
        ' Default settings, whose bit numbers are used until a StartAnalysis overload with bit
        ' arguments replaces them.
        settings = New I2cAnalyzerSettings
    End Sub

    Private Enum ArrowDirection
        Up = 0
        Down = 1
    End Enum

    ''' <summary>
    ''' Change of one line between two samples, as computed by GetEdge.
    ''' </summary>
    Private Enum Edge
        Negedge = 1
        None = 2
        Posedge = 0
    End Enum

    Private I2cDecodeState As I2cState = I2cState.Initial

    Private Enum I2cState
        Initial
        Address
        [Data]
    End Enum

#Region "Public Methods"

    ' Sub para Absorver strems de dados externos (parametros) 
    Public Sub StartAnalysis(ByVal Data As List(Of Byte), ByVal sdaBit As Integer, sclBit As Integer)
        ' The And 7 keeps the bit index inside one sample byte. For example, sdaBit 9 gives bit 1
        ' and mask 0x02. The bits go into the settings, which DecodeI2c reads.
        sdaMask = &H1 << (sdaBit And 7)
        sclMask = &H1 << (sclBit And 7)
        ' A fresh settings object replaces any that was assigned through I2CSettings.
        settings = New I2cAnalyzerSettings With {.sda = sdaBit And 7, .scl = sclBit And 7}
        DataStream = Data
        DecodeI2c()
    End Sub

    ''' <summary>
    ''' Decodes the data already held in DataStream, which must have been set earlier because
    ''' DecodeI2c reads its Count.
    ''' </summary>
    Public Sub StartAnalysis(ByVal sdaBit As Integer, sclBit As Integer)
        sdaMask = &H1 << (sdaBit And 7)
        sclMask = &H1 << (sclBit And 7)
        settings = New I2cAnalyzerSettings With {.sda = sdaBit And 7, .scl = sclBit And 7}
        DecodeI2c()
    End Sub

    ''' <summary>
    ''' Decodes the held data with the current settings.
    ''' </summary>
    Public Sub StartAnalysis()
        DecodeI2c()
    End Sub

    ''' <summary>
    ''' Keeps the current bit settings and decodes the given data.
    ''' </summary>
    Public Sub StartAnalysis(ByVal Data As List(Of Byte))
        DataStream = Data
        DecodeI2c()
    End Sub

    ''' <summary>
    ''' Draws one marker per visible frame at yOffset, mapping sample index s to view x as s*Scale -
    ''' xOffset*Scale. It walks frameList directly, so a decode must have run first.
    ''' </summary>
    Public Sub RenderMarkers(ByVal dcs As Graphics, ByVal xOffset As Integer, ByVal Scale As Double, ByVal yOffset As Integer)
        ' Definicao de Constantes para render
        Dim frame As I2cFrame
        Dim markerText As FormattedText
        Dim frameLeft, markerWidth, frameWidth, MarkerHeight, cornerDiameter, markerLeft As Integer
        Dim addressText, dataText, addressSentence, ackText, dataSentence As String
        For frameIndex As Integer = 0 To frameList.Count - 1
            frame = frameList(frameIndex)
            'Calculo de coordenadas Origem laut call
            frameWidth = (frame.displayEndingSample - frame.displayStartingSample) * Scale

            ' Address and Data frames narrower than 20 pixels are skipped so their text does not
            ' pile up. Start and Stop frames are zero wide and pass only because of their type.
            If (frameWidth >= 20 Or frame.type = I2CDecode.I2cFrameType.Start Or frame.type = I2CDecode.I2cFrameType.[Stop]) Then

                frameLeft = frame.displayStartingSample * Scale
                ' Frames whose right edge would land past 800 view pixels, or whose start lies
                ' left of the view, are not drawn. For example, samples 100 to 140 at Scale 2 with
                ' xOffset 50 give frameLeft 200, width 80, view left 100 and right edge 180, so
                ' the frame is drawn.
                If (frameLeft - (xOffset * Scale) + frameWidth > 800) Then

                ElseIf (frameLeft < (xOffset * Scale)) Then

                Else
                    ' Rendere legend
                    'Arc specification
                    'Definicao padrao
                    markerWidth = frameWidth
                    MarkerHeight = 20
                    ' Corner arcs take half the marker height, so the ends of the marker become
                    ' semicircles.
                    cornerDiameter = MarkerHeight / 2
                    ' The frame's left edge in view pixels.
                    markerLeft = frameLeft - CInt(xOffset * Scale)


                    'Se passar do limite a esquerda
                    If (markerLeft < 0) Then

                        Continue For
                    End If
                    Select Case frame.type
                        Case I2CDecode.I2cFrameType.Start


                            ' Above Scale 2 the full word fits, otherwise a single letter is used.
                            ' At Scale 1 or below the marker is skipped entirely, after the text
                            ' has already been measured.
                            If (Scale > 2) Then
                                markerText = New FormattedText(dcs, "Start", System.Globalization.CultureInfo.InvariantCulture, FlowDirection.LeftToRight, Me.oFont, Brushes.Green)
                            Else
                                markerText = New FormattedText(dcs, "S", System.Globalization.CultureInfo.InvariantCulture, FlowDirection.LeftToRight, Me.oFont, Brushes.Green)
                            End If
                            If (Scale <= 1) Then
                                Continue For
                            End If
                            markerWidth = markerText.Size.Width + 4
                            ' The marker is centred on the Start sample by shifting it left by
                            ' half its width.
                            DrawPlaceMarker(dcs, markerLeft - (markerWidth / 2), yOffset, markerWidth, MarkerHeight, cornerDiameter, Pens.White)
                            ' Text is centred horizontally on the frame's midpoint and vertically
                            ' on the marker, both in view coordinates.
                            dcs.DrawString(markerText.Text, markerText.Font, markerText.Brush, New Point(CInt((frameLeft + (frameWidth / 2)) - ((markerText.Size.Width) / 2)) - CInt(xOffset * Scale), CInt((yOffset + (MarkerHeight / 2)) - ((markerText.Size.Height) / 2))))
                            Continue For


                        Case I2CDecode.I2cFrameType.[Stop]
                            If (Scale > 2) Then
                                markerText = New FormattedText(dcs, "Stop", System.Globalization.CultureInfo.InvariantCulture, FlowDirection.LeftToRight, Me.oFont, Brushes.Red)
                            Else
                                markerText = New FormattedText(dcs, "P", System.Globalization.CultureInfo.InvariantCulture, FlowDirection.LeftToRight, Me.oFont, Brushes.Red)
                            End If
                            If (Scale <= 1) Then
                                Continue For
                            End If

                            markerWidth = markerText.Size.Width + 4
                            DrawPlaceMarker(dcs, markerLeft - (markerWidth / 2), yOffset, markerWidth, MarkerHeight, cornerDiameter, Pens.White)
                            dcs.DrawString(markerText.Text, markerText.Font, markerText.Brush, New Point(CInt((frameLeft + (frameWidth / 2)) - ((markerText.Size.Width) / 2)) - CInt(xOffset * Scale), CInt((yOffset + (MarkerHeight / 2)) - ((markerText.Size.Height) / 2))))
                            Continue For

                        Case I2CDecode.I2cFrameType.Address
                            ' Address frames show the 7-bit address without the direction bit,
                            ' followed by the direction and acknowledge.
                            If (frame.acknowledge = I2cAcknowledge.Ack) Then
                                ackText = "ACK"
                            Else
                                ackText = "No ACK"
                            End If

                            addressText = GetFormattedStringStrictNumeric(frame.address)
                            If (frame.direction = I2cDirection.Read) Then
                                addressSentence = "Setup read from " & (addressText & ". +" & ackText)

                            Else
                                addressSentence = "Setup write to " & (addressText & ". +" & ackText)
                            End If
                            ' Frames wider than 150 pixels get the full sentence; narrower ones
                            ' get only the bracketed hex address.
                            If (frameWidth > 150) Then
                                markerText = New FormattedText(dcs, addressSentence, _
                                                                 System.Globalization.CultureInfo.InvariantCulture, FlowDirection.LeftToRight, Me.oFont, Brushes.AliceBlue)
                            Else
                                markerText = New FormattedText(dcs, "[" & addressText & "]", _
                                                                 System.Globalization.CultureInfo.InvariantCulture, FlowDirection.LeftToRight, Me.oFont, Brushes.AliceBlue)
                            End If

                            'Calculo extra no c
                            markerWidth = Math.Max(CInt(markerText.Size.Width), markerWidth)
                            ' The marker grows to the text width when the text is wider than the
                            ' frame, so it can extend past the frame's right edge.
                            DrawPlaceMarker(dcs, markerLeft, yOffset, markerWidth, MarkerHeight, cornerDiameter, Pens.White)
                            dcs.DrawString(markerText.Text, markerText.Font, markerText.Brush, New Point(CInt((frameLeft + (frameWidth / 2)) - ((markerText.Size.Width) / 2)) - CInt(xOffset * Scale), CInt((yOffset + (MarkerHeight / 2)) - ((markerText.Size.Height) / 2))))
                            Continue For
                        ' Data frames leave the Select and continue to the code below it; any
                        ' other type is skipped.
                        Case I2CDecode.I2cFrameType.Data
                        Case Else
                            Continue For
                    End Select

                    If (frame.acknowledge = I2cAcknowledge.Ack) Then
                        ackText = "ACK"
                    Else
                        ackText = "No ACK"
                    End If

                    addressText = GetFormattedStringStrictNumeric(frame.address)

                    ' Data is shown as hex, such as 0x3c, together with the address taken from the
                    ' transaction's address frame.
                    dataText = GetFormattedString(frame.data)
                    If (frame.direction = I2cDirection.Read) Then
                        dataSentence = "Read " & dataText & " from " & addressText & ". +" & ackText
                    Else
                        dataSentence = "Wrote " & dataText & " to " & addressText & ". +" & ackText
                    End If

                    If (frameWidth > 150) Then
                        markerText = New FormattedText(dcs, dataSentence, _
                        System.Globalization.CultureInfo.InvariantCulture, FlowDirection.LeftToRight, Me.oFont, Brushes.Wheat)
                    Else
                        markerText = New FormattedText(dcs, "[" & dataText & "]", _
                        System.Globalization.CultureInfo.InvariantCulture, FlowDirection.LeftToRight, Me.oFont, Brushes.Wheat)
                    End If
                    markerWidth = Math.Max(CInt(markerText.Size.Width), markerWidth)
                    DrawPlaceMarker(dcs, markerLeft, yOffset, markerWidth, MarkerHeight, cornerDiameter, Pens.White)
                    dcs.DrawString(markerText.Text, markerText.Font, markerText.Brush, New Point(CInt((frameLeft + (frameWidth / 2)) - ((markerText.Size.Width) / 2)) - CInt(xOffset * Scale), CInt((yOffset + (MarkerHeight / 2)) - ((markerText.Size.Height) / 2))))

                End If
            End If
        Next

    End Sub

#End Region

#Region "Utils"

    ''' <summary>
    ''' Classifies one sample against the previous one. A falling SDA while SCL stays high is a
    ''' Start, and a rising SDA while SCL stays high is a Stop. Any rising SCL edge reports SDA's
    ''' level as a data bit. Other changes, such as a falling SCL or SDA changing while SCL is low,
    ''' report None.
    ''' </summary>
    Private Function Chug(ByVal sda As Binary, ByVal scl As Binary) As I2CDecode.ChugResults
        ' The first sample of a run has nothing to compare with, so it only seeds the previous
        ' levels.
        If (firstChug) Then
            lastScl = scl
            lastSda = sda
            firstChug = False
            Return ChugResults.None
        End If

        Dim sdaEdge As Edge = GetEdge(sda, lastSda)
        Dim sclEdge As Edge = GetEdge(scl, lastScl)

        ' Previous levels are updated before any return, so every sample is compared with its
        ' immediate predecessor.
        lastScl = scl
        lastSda = sda

        If ((sclEdge = Edge.None) And (scl = Binary.High) And (sdaEdge = Edge.Negedge)) Then
            Return ChugResults.Start
        End If

        If ((sclEdge = Edge.None) And (scl = Binary.High) And (sdaEdge = Edge.Posedge)) Then
            Return ChugResults.Stop
        End If

        ' SDA is read at the same sample where SCL rises; if SDA also changed at that sample, its
        ' new level is the one taken.
        If (sclEdge = Edge.Posedge) Then
            If (sda = Binary.High) Then
                Return ChugResults.DataHigh
            Else
                Return ChugResults.DataLow
            End If
        End If

        Return ChugResults.None
    End Function

    ''' <summary>
    ''' Walks every sample once, runs it through Chug, and drives a state machine. Initial ignores
    ''' data bits until a Start. Address collects seven address bits, the direction bit and the
    ''' acknowledge bit. Data then collects eight data bits plus an acknowledge bit, emitting one
    ''' frame per byte, until a Stop returns to Initial. A Start in any state restarts address
    ''' collection, so a repeated start needs no Stop before it.
    ''' </summary>
    Private Sub DecodeI2c()


        frameList = New List(Of I2cFrame)()
        firstChug = True

        ' Bit numbers come from settings, so with sda 0 and scl 1 a sample byte of 0x03 reads as
        ' both lines high.
        Dim dataMask As Integer = &H1 << (settings.sda)
        Dim clockMask As Integer = &H1 << (settings.scl)
        Dim dataLength As Integer = DataStream.Count

        Dim startSample As Integer = 0
        Dim endSample As Integer = 0
        Dim decodeState As I2cState = I2cState.Initial
        Dim clockSamples As List(Of Int32) = New List(Of Int32)
        Dim frameDirection As I2cDirection = I2cDirection.Read
        Dim dataByte As Integer = 0
        Dim addressByte As Integer = 0
        Dim bitNumber As Integer = 0
        For i As Integer = 0 To dataLength - 1
            Dim val As Int32 = DataStream.Item(i)
            Dim data As Binary, scl As Binary

            If ((val And dataMask) <> 0) Then
                data = Binary.High
            Else
                data = Binary.Low
            End If

            If ((val And clockMask) <> 0) Then
                scl = Binary.High
            Else
                scl = Binary.Low
            End If

            Dim chugResult As ChugResults = Chug(data, scl)

            If (chugResult <> ChugResults.None) Then
                ' Start and Stop both clear the partial byte and the collected clocks, so a byte
                ' cut off by either produces no frame.
                If (chugResult = ChugResults.Start) Then
                    dataByte = 0
                    addressByte = 0
                    bitNumber = 0
                    clockSamples.Clear()
                    decodeState = I2cState.Address
                    ' Direction here is whatever the last address frame set.
                    frameList.Add(New I2cFrame(i, i, I2cFrameType.Start, frameDirection, I2cAcknowledge.NoAck, -1, -1, Nothing))
                ElseIf (chugResult = ChugResults.Stop) Then
                    dataByte = 0
                    addressByte = 0
                    bitNumber = 0
                    clockSamples.Clear()
                    decodeState = I2cState.Initial
                    frameList.Add(New I2cFrame(i, i, I2cFrameType.Stop, frameDirection, I2cAcknowledge.NoAck, -1, -1, Nothing))
                Else
                    Select Case (decodeState)

                        ' Clock edges outside a transaction are ignored.
                        Case I2cState.Initial



                        Case I2cState.Address
                            clockSamples.Add(i)
                            ' Address bits arrive most significant first: count 0 sets bit 6 and
                            ' count 6 sets bit 0, so SDA levels 1,0,1,0,0,0,0 give 0x50.
                            If (bitNumber < 7) Then
                                If (chugResult = ChugResults.DataHigh) Then
                                    addressByte = addressByte Or &H1 << (7 - bitNumber - 1)
                                End If

                                If (bitNumber = 0) Then
                                    startSample = i
                                End If

                                bitNumber = bitNumber + 1
                            ElseIf (bitNumber = 7) Then
                                If (chugResult = ChugResults.DataHigh) Then
                                    frameDirection = I2cDirection.Read
                                Else
                                    frameDirection = I2cDirection.Write
                                End If
                                bitNumber = bitNumber + 1
                            Else
                                ' The ninth clocked bit is the acknowledge; SDA held low by the
                                ' receiver means Ack.
                                endSample = i
                                Dim i2cAck As I2cAcknowledge = I2cAcknowledge.Ack
                                If (chugResult = ChugResults.DataHigh) Then
                                    i2cAck = I2cAcknowledge.NoAck
                                End If
                                ' The address frame spans from the first address bit to the
                                ' acknowledge edge, and its clock list includes all nine edges.
                                frameList.Add(New I2cFrame(startSample, endSample, I2cFrameType.Address, frameDirection, i2cAck, addressByte, -1, clockSamples.ToArray()))
                                dataByte = 0
                                bitNumber = 0
                                clockSamples.Clear()
                                ' The Address state is not entered again until the next Start, so
                                ' all following bytes are treated as data.
                                decodeState = I2cState.[Data]
                            End If

                        Case I2cState.[Data]
                            clockSamples.Add(i)
                            ' Data bits also arrive most significant first, with count 0 setting
                            ' bit 7, so levels 0,0,1,1,1,1,0,0 give 0x3C.
                            If (bitNumber < 8) Then
                                If (chugResult = ChugResults.DataHigh) Then
                                    dataByte = dataByte Or &H1 << (8 - bitNumber - 1)
                                End If

                                If (bitNumber = 0) Then
                                    startSample = i
                                End If

                                bitNumber = bitNumber + 1
                            Else
                                endSample = i
                                Dim i2cAck As I2cAcknowledge = I2cAcknowledge.Ack
                                If (chugResult = ChugResults.DataHigh) Then
                                    i2cAck = I2cAcknowledge.NoAck
                                End If
                                ' Each data frame repeats the transaction's address and direction.
                                ' The state stays Data, so the next clock edge starts another
                                ' byte.
                                frameList.Add(New I2cFrame(startSample, endSample, I2cFrameType.Data, frameDirection, i2cAck, addressByte, dataByte, clockSamples.ToArray()))
                                dataByte = 0
                                bitNumber = 0
                                clockSamples.Clear()
                            End If
                    End Select
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Compares two successive levels: unchanged gives None, a change to High gives Posedge, and
    ''' any other change gives Negedge.
    ''' </summary>
    Private Function GetEdge(ByVal newValue As Binary, ByVal oldValue As Binary) As I2CDecode.Edge
        If (newValue = oldValue) Then
            Return Edge.None
        End If


        If (newValue = Binary.High) Then
            Return Edge.Posedge
        End If

        Return Edge.Negedge
    End Function

    ''' <summary>
    ''' Draws the outline of a rounded rectangle using four quarter arcs of the given diameter and
    ''' four straight edges between them. It uses the pen only, with no fill.
    ''' </summary>
    Private Sub DrawPlaceMarker(ByVal objGraphics As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal diameter As Integer, _
                                ByVal markerPen As Pen)

        Dim bounds As New RectangleF(x, y, width, height)
        ' Rectangle bounds of the arc
        Dim rect As New RectangleF(bounds.Location, New SizeF(diameter, diameter))

        ' top left corner
        objGraphics.DrawArc(markerPen, rect, 180, 90)

        ' top
        objGraphics.DrawLine(markerPen, x + CInt(diameter / 2), y, x + width - CInt(diameter / 2), y)

        ' top right corner
        rect.X = bounds.Right - diameter
        ' Each arc starts at the given angle and sweeps 90 degrees clockwise. The reused rectangle
        ' is moved right, then down, then back left, so the order of these steps decides which
        ' corner each arc lands on.
        objGraphics.DrawArc(markerPen, rect, 270, 90)

        ' right
        objGraphics.DrawLine(markerPen, x + width, y + CInt(diameter / 2), x + width, y + height - CInt(diameter / 2))

        ' bottom right corner
        rect.Y = bounds.Bottom - diameter

        objGraphics.DrawArc(markerPen, rect, 0, 90)

        ' bottom
        objGraphics.DrawLine(markerPen, x + CInt(diameter / 2), y + height, x + width - CInt(diameter / 2), y + height)

        ' bottom left corner
        rect.X = bounds.Left
        objGraphics.DrawArc(markerPen, rect, 90, 90)

        ' left
        objGraphics.DrawLine(markerPen, x, y + CInt(diameter / 2), x, y + height - CInt(diameter / 2))

    End Sub
#End Region
    ''' <summary>
    ''' Formats as lowercase hex with at least two digits, such as 12 giving 0x0c; negative values
    ''' print as eight hex digits.
    ''' </summary>
    Private Function GetFormattedString(ByVal value As Int32) As System.String

        Return "0x" & String.Format("{0:x2}", value)

    End Function
    ''' <summary>
    ''' Produces the same text as GetFormattedString.
    ''' </summary>
    Private Function GetFormattedStringStrictNumeric(ByVal value As Int32) As System.String
        Return "0x" & String.Format("{0:x2}", value)
    End Function


    'This class contains the information about the text that we draw
    Public Class FormattedText
        ''' <summary>
        ''' Holds text with its font and brush and measures it once on the given Graphics, so
        ''' RenderMarkers can size and centre markers from Size.
        ''' </summary>
        Public Sub New(ByVal dc As Graphics, ByVal textToFormat As String, ByVal culture As System.Globalization.CultureInfo, _
                       ByVal flowDirection As FlowDirection, ByVal oFont As Font, ByVal oBrush As Brush)
            mBrush = oBrush
            mText = textToFormat
            mFont = oFont
            ' We need to remember the size of the text, in case we need to render it with a background
            mSize = dc.MeasureString(textToFormat, mFont)

        End Sub
        Public ReadOnly Property Size() As SizeF
            Get
                Return mSize
            End Get
        End Property

        Private mSize As SizeF
        Public ReadOnly Property Text() As String
            Get
                Return mText
            End Get
        End Property
        Private mText As String


        Public ReadOnly Property Brush() As Brush
            Get
                Return mBrush
            End Get
        End Property
        Private mBrush As Brush


        Public ReadOnly Property Font() As Font
            Get
                Return mFont
            End Get
        End Property
        Private mFont As Font
    End Class

#Region "IDisposable Support"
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
        ' Asks the garbage collector not to run a finalizer for this object.
        GC.SuppressFinalize(Me)
    End Sub


#End Region

End Class
