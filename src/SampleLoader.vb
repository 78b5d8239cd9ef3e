' Reads a captured trace from an XML file into a CapturedData value. The first Profile element
' supplies the header settings, mostly wrapped in DSOValueConverters types built from the element
' text. Every Point element contributes one sequence and value pair to a single trace, while the
' lowest and highest values and their list positions are tracked. A sample frequency is derived
' from the count and time range rather than read from the file. Any exception during loading marks
' the result as invalid instead of propagating.
Imports System.Xml
Public Class SampleLoader
    Implements IDisposable
    ''' <summary>
    ''' Result of one LoadXMLFile call: Traces gets exactly one Points entry per successful load.
    ''' MinIndex and MaxIndex are positions in that list, not Seq values. The cursor points are not
    ''' set by LoadXMLFile.
    ''' </summary>
    Structure CapturedData
        Dim Traces As List(Of Points)
        Dim ProfileInfo As Profile
        Dim MinValue As Double
        Dim MaxValue As Double
        Dim MinIndex As Integer
        Dim MaxIndex As Integer
        Dim ValidData As Boolean
        Dim CursorStartPoint As DataPoint
        Dim CursorEndPoint As DataPoint
    End Structure

    ''' <summary>
    ''' Seq comes from the first child of a Point element and Val from its last child.
    ''' </summary>
    Structure DataPoint
        Dim Seq As Integer
        Dim Val As Double
    End Structure

    Structure Points
        Dim Value As List(Of DataPoint)
    End Structure

    Enum TriggerMode
        NORM = 0
        AUTO = 1
        SING = 2
    End Enum

    Enum TriggerKind
        EdgeRising = 0
        EdgeFalling = 1
    End Enum

    ''' <summary>
    ''' Header settings for one capture. Attenuation is kept both as its converter type and as the
    ''' raw element text.
    ''' </summary>
    Public Class Profile
        Dim _triggerMode As DSOValueConverters.FormatDSOtriggerMode
        Dim _triggerKind As DSOValueConverters.FormatDSOtriggerKind
        Dim _triggerLevel As DSOValueConverters.FormatDSOVoltage
        Dim _TriggerLow As DSOValueConverters.FormatDSOVoltage
        Dim _TriggerHigh As DSOValueConverters.FormatDSOVoltage
        Dim _triggerSensitivity As DSOValueConverters.FormatDSOVoltage
        Dim _attenuation As DSOValueConverters.FormatDSOAttenuation
        Dim _AttenuationString As String
        Dim _voltageDiv As DSOValueConverters.FormatDSOVoltage
        Dim _timeDiv As DSOValueConverters.FormatDSOTime
        ''' <summary>
        ''' Remains Nothing when the file has no sampleDiv element.
        ''' </summary>
        Dim _sampleDiv As DSOValueConverters.FormatDSOTime
        Dim _firmware As String
        Dim _fileNumber As String
        Dim _triggerIndex As Integer
        Dim _sampleCount As Integer
        Dim _timeRange As Double
        Dim _timeRangeSI As DSOValueConverters.FormatDSOTime
        ''' <summary>
        ''' Computed by LoadXMLFile from sampleCount and timeRange, not read from the file.
        ''' </summary>
        Dim _SampleFrequency As DSOValueConverters.FormatDSOFrequency
        Dim _Filename As String

        Public Property triggerMode As DSOValueConverters.FormatDSOtriggerMode
            Get
                Return _triggerMode
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOtriggerMode)
                _triggerMode = value
            End Set
        End Property

        Public Property triggerKind As DSOValueConverters.FormatDSOtriggerKind
            Get
                Return _triggerKind
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOtriggerKind)
                _triggerKind = value
            End Set
        End Property

        Public Property triggerLevel As DSOValueConverters.FormatDSOVoltage
            Get
                Return _triggerLevel
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOVoltage)
                _triggerLevel = value
            End Set
        End Property

        Public Property triggerSensitivity As DSOValueConverters.FormatDSOVoltage
            Get
                Return _triggerSensitivity
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOVoltage)
                _triggerSensitivity = value
            End Set
        End Property
        Public Property attenuation As DSOValueConverters.FormatDSOAttenuation
            Get
                Return _attenuation
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOAttenuation)
                _attenuation = value
            End Set
        End Property

        Public Property AttenuationString As String
            Get
                Return _AttenuationString
            End Get
            Set(ByVal value As String)
                _AttenuationString = value
            End Set
        End Property

        Public Property voltageDiv As DSOValueConverters.FormatDSOVoltage
            Get
                Return _voltageDiv
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOVoltage)
                _voltageDiv = value
            End Set
        End Property

        Public Property timeDiv As DSOValueConverters.FormatDSOTime
            Get
                Return _timeDiv
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOTime)
                _timeDiv = value
            End Set
        End Property

        Public Property sampleDiv As DSOValueConverters.FormatDSOTime
            Get
                Return _sampleDiv
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOTime)
                _sampleDiv = value
            End Set
        End Property


        Public Property firmware As String
            Get
                Return _firmware
            End Get
            Set(ByVal value As String)
                _firmware = value
            End Set
        End Property

        Public Property fileNumber As String
            Get
                Return _fileNumber
            End Get
            Set(ByVal value As String)
                _fileNumber = value
            End Set
        End Property

        Public Property triggerIndex As Integer
            Get
                Return _triggerIndex
            End Get
            Set(ByVal value As Integer)
                _triggerIndex = value
            End Set
        End Property

        Public Property sampleCount As Integer
            Get
                Return _sampleCount
            End Get
            Set(ByVal value As Integer)
                _sampleCount = value
            End Set
        End Property

        Public Property timeRange As Double
            Get
                Return _timeRange
            End Get
            Set(ByVal value As Double)
                _timeRange = value
            End Set
        End Property

        Public Property SampleFrequency As DSOValueConverters.FormatDSOFrequency
            Get
                Return _SampleFrequency
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOFrequency)
                _SampleFrequency = value
            End Set
        End Property
        Public Property TriggerHigh As DSOValueConverters.FormatDSOVoltage
            Get
                Return _TriggerHigh
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOVoltage)
                _TriggerHigh = value
            End Set
        End Property

        Public Property TriggerLow As DSOValueConverters.FormatDSOVoltage
            Get
                Return _TriggerLow
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOVoltage)
                _TriggerLow = value
            End Set
        End Property

        Public Property timeRangeSI As DSOValueConverters.FormatDSOTime
            Get
                Return _timeRangeSI
            End Get
            Set(ByVal value As DSOValueConverters.FormatDSOTime)
                _timeRangeSI = value
            End Set
        End Property

        Public Property Filename As String
            Get
                Return _Filename
            End Get
            Set(ByVal value As String)
                _Filename = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Always returns a value rather than throwing; callers must check ValidData before using
    ''' Traces or ProfileInfo.
    ''' </summary>
    Public Function LoadXMLFile(ByVal strFilename As String) As CapturedData
        Dim xmldoc As New XmlDocument
        Dim returndata As New CapturedData
        Dim samplePoint As DataPoint = Nothing

        ' A missing file, malformed XML, no Profile element, a missing required child element or
        ' unparseable text all end in the Catch block.
        Try
            xmldoc.Load(strFilename)

            Dim pointNodes As XmlNodeList
            Dim profileNodes As XmlNodeList
            ' GetElementsByTagName searches the whole document at any depth, so every Point
            ' element joins the one trace in document order.
            pointNodes = xmldoc.GetElementsByTagName("Point")
            profileNodes = xmldoc.GetElementsByTagName("Profile")
            With returndata
                .Traces = New List(Of Points)
                .ProfileInfo = New Profile
                ' Only the first Profile element is read; any later ones are ignored.
                .ProfileInfo.triggerMode = New DSOValueConverters.FormatDSOtriggerMode(profileNodes(0).Item("triggerMode").InnerText)
                .ProfileInfo.triggerKind = New DSOValueConverters.FormatDSOtriggerKind(profileNodes(0).Item("triggerKind").InnerText)
                .ProfileInfo.triggerLevel = New DSOValueConverters.FormatDSOVoltage(profileNodes(0).Item("triggerLevel").InnerText)
                .ProfileInfo.triggerSensitivity = New DSOValueConverters.FormatDSOVoltage(profileNodes(0).Item("triggerSensitivity").InnerText)

                .ProfileInfo.attenuation = New DSOValueConverters.FormatDSOAttenuation(profileNodes(0).Item("attenuation").InnerText)
                .ProfileInfo.AttenuationString = profileNodes(0).Item("attenuation").InnerText
                .ProfileInfo.voltageDiv = New DSOValueConverters.FormatDSOVoltage(profileNodes(0).Item("voltageDiv").InnerText)
                .ProfileInfo.timeDiv = New DSOValueConverters.FormatDSOTime(profileNodes(0).Item("timeDiv").InnerText)
                ' sampleDiv is the only optional header element; every other child read here must
                ' exist, or the Item lookup yields Nothing and the InnerText access throws.
                If Not profileNodes(0).Item("sampleDiv") Is Nothing Then .ProfileInfo.sampleDiv = New DSOValueConverters.FormatDSOTime(profileNodes(0).Item("sampleDiv").InnerText)
                .ProfileInfo.firmware = profileNodes(0).Item("firmware").InnerText
                .ProfileInfo.fileNumber = profileNodes(0).Item("fileNumber").InnerText
                ' CInt and CDbl on text follow the current culture's number format, so the decimal
                ' separator in the file must match it.
                .ProfileInfo.triggerIndex = CInt(profileNodes(0).Item("triggerIndex").InnerText)
                .ProfileInfo.sampleCount = CInt(profileNodes(0).Item("sampleCount").InnerText)
                .ProfileInfo.timeRange = CDbl(profileNodes(0).Item("timeRange").InnerText)
                ' For example, sampleCount 1000 and timeRange 0.01 give 100000. The division is
                ' floating point, so a zero timeRange raises no exception at this step.
                .ProfileInfo.SampleFrequency = New DSOValueConverters.FormatDSOFrequency(.ProfileInfo.sampleCount / .ProfileInfo.timeRange)

                .ProfileInfo.Filename = strFilename

                ' Extreme seeds make the first point replace both. With no Point elements they
                ' stay at these sentinels, the indices stay 0, and ValidData is still set to True.
                .MinValue = Double.MaxValue
                .MaxValue = Double.MinValue
                Dim newPoints As New Points
                newPoints.Value = New List(Of DataPoint)
                Dim pointIndex As Integer = 0
                For Each pointNode As XmlNode In pointNodes
                    ' Resets the structure to its defaults each pass, so values from the previous
                    ' point cannot carry over.
                    samplePoint = Nothing
                    ' XmlDocument drops whitespace-only text by default, so the first and last
                    ' children are elements. A Point with a single child uses the same text for
                    ' both Seq and Val.
                    samplePoint.Seq = CInt(pointNode.FirstChild.InnerText)

                    samplePoint.Val = CDbl(pointNode.LastChild.InnerText)
                    ' Strict comparisons keep the first occurrence on ties; for values 2, 5, 5 the
                    ' MaxIndex is 1.
                    If samplePoint.Val < .MinValue Then .MinValue = samplePoint.Val : .MinIndex = pointIndex
                    If samplePoint.Val > .MaxValue Then .MaxValue = samplePoint.Val : .MaxIndex = pointIndex
                    newPoints.Value.Add(samplePoint)
                    pointIndex += 1
                Next
                .Traces.Add(newPoints)
                .ValidData = True
            End With

        Catch ex As Exception
            ' Fields filled before the exception keep their values, so the returned structure may
            ' be partly populated.
            returndata.ValidData = False
        End Try

        ' CapturedData is a structure, so the caller receives a copy whose Traces and ProfileInfo
        ' still refer to the same list and Profile objects.
        Return returndata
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
