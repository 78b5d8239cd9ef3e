' Drives a viewer window for captured scope XML data. It loads a capture through SampleLoader or a
' saved view through ConfigLoader, restores the controls, and paints three views straight onto
' controls with CreateGraphics: an 800x400 analog screen (DrawGrid then DrawTrace), a
' logic-analyser strip (DrawLAGrid then DrawLATrace) and FFT plots (DrawFFT). moCapturedData is
' the state that the trace and FFT drawing read, and its ValidData and ProfileInfo checks keep
' those methods idle until a capture exists. Scale, position, cursor and level handlers redraw the
' grid before the trace, because the grid pass clears the surface. DrawTrace also rebuilds the
' pixel scales that ZoomTo reuses, and it raises the cursor events.
Imports System.Math
Imports System.Threading
Imports System.Globalization
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Public Class ViewingWindow
  ''' <summary>
  ''' The loaded capture. ofdData_FileOk, UpdateSettings and DataLoaded replace it whole, while
  ''' DrawTrace (cursor points) and cmdFakeData_Click (traces and profile fields) change it in
  ''' place.
  ''' </summary>
  Private moCapturedData As SampleLoader.CapturedData = New SampleLoader.CapturedData
  ''' <summary>
  ''' Saved view settings. They are filled from a config file and overwritten from the controls by
  ''' SaveConfigSettings before each save.
  ''' </summary>
  Private moConfigData As ConfigData = New ConfigData
  ''' <summary>
  ''' Per-trace display options, indexed by trace position 0 to 3. The draw loops index it with a
  ''' running counter over moCapturedData.Traces, so it needs an entry for each trace. Load replaces
  ''' it with TraceConfiguration.TraceParameters.
  ''' </summary>
  Private moTraceConfigs As List(Of TraceConfig) = New List(Of TraceConfig)
  ''' <summary>
  ''' The four LA lanes, added in order by ViewingWindow_Load. DrawLATrace draws each trace in the
  ''' lanes whose Input equals that trace's position.
  ''' </summary>
  Private moLATraceAssignments As New List(Of LAInputSettings)
  ''' <summary>
  ''' Pixels per second on the scope screen. DrawTrace recomputes it from scratch on each call, and
  ''' ZoomTo reuses it, so ZoomTo works with the scale of the last draw.
  ''' </summary>
  Private xMultiplier As Double = 1000000
  ''' <summary>
  ''' Pixels per volt, recomputed by DrawTrace from the range index and the knob.
  ''' </summary>
  Private yMultiplier As Double = 500
  ''' <summary>
  ''' Holds seconds between samples (timeRange divided by sampleCount) and is set by DrawTrace.
  ''' Multiplying it by xMultiplier gives pixels per sample.
  ''' </summary>
  Private SampleRate As Double
  ''' <summary>
  ''' Copy of the last screenshot taken by PrintToolStripMenuItem_Click, kept until
  ''' sfdScreenShot_FileOk saves it.
  ''' </summary>
  Private imgScreen As System.Drawing.Bitmap
  ''' <summary>
  ''' These stay Nothing until cmdFakeData_Click creates them. Until then DrawLATrace swallows the
  ''' exception that calling RenderMarkers on them raises.
  ''' </summary>
  Private oSerialDecode As SerialDecode
  Private oI2CDecode As I2CDecode
  Private oI2cGenerator As I2cGenerator

  ''' <summary>
  ''' Raised at the end of each DrawTrace that has more than one sample, with the cursor span and
  ''' sample indices worked out there.
  ''' </summary>
  Public Event UpdateTimeCursorValues(ByVal oCapturedata As SampleLoader.CapturedData, ByVal CursorSampleOffsetDifference As Double, ByVal intSampleStartIndex As Integer, ByVal intSampleEndIndex As Integer)
  ''' <summary>
  ''' Raised right after UpdateTimeCursorValues. VoltsPerTick receives yMultiplier, which is pixels
  ''' per volt, and the last two arguments are the raw VoffsetMin and VoffsetMax values, measured in
  ''' pixels up from the bottom edge.
  ''' </summary>
  Public Event UpdateVoltageCursorValues(ByVal TriggerVoltage As Double, ByVal VoltsPerTick As Double, ByVal intCursorMin As Integer, ByVal intCursorMax As Integer)

  ''' <summary>
  ''' Sizes the slider and zoom ranges from the capture and resets both start positions to 0. A
  ''' caller that restores a saved position must therefore set it afterwards, as UpdateSettings
  ''' does.
  ''' </summary>
  Public Sub DisplayProfileData()
    Try
      ' Capping at sampleCount - 2 keeps at least two samples between the start and the end; with
      ' 1000 samples the slider runs from 0 to 998.
      StartPoint.Maximum = moCapturedData.ProfileInfo.sampleCount - 2
      StartPoint.Value = 0
      LAStartPoint.Maximum = moCapturedData.ProfileInfo.sampleCount - 2
      LAStartPoint.Value = 0
      ' At zoom 1 each sample takes 800 / sampleCount pixels. The maximum of sampleCount / 80
      ' gives 10 pixels per sample, so 4000 samples allow zoom up to 50.
      LAZoom.Maximum = moCapturedData.ProfileInfo.sampleCount / 80  ' this allows a full display of the data if the zoom is set to 1
      LAZoom.Minimum = 1
      SetScales()
      DataWindow.DisplayProfileData(moCapturedData)
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Picks the range index and knob from the capture's own per-division settings. Voltage becomes
  ''' millivolts and time becomes microseconds; each Select takes the largest decade at or below the
  ''' value and divides it out, leaving the knob digit. For example, voltageDiv 0.5 V is 500 mV,
  ''' which gives index 2 and leaves 5. timeDiv 0.001 s is 1000 us, which gives index 3 and leaves
  ''' 1.
  ''' </summary>
  Private Sub SetScales()
    Dim dmV As Double
    Dim dus As Double
    Dim intXScale, intYScale As Integer

    dmV = moCapturedData.ProfileInfo.voltageDiv.Value * 1000
    Select Case dmV
      Case Is >= 100000
        yScale.SelectedIndex = 5
        dmV /= 100000
      Case Is >= 10000
        yScale.SelectedIndex = 4
        dmV /= 10000
      Case Is >= 1000
        yScale.SelectedIndex = 3
        dmV /= 1000
      Case Is >= 100
        yScale.SelectedIndex = 2
        dmV /= 100
      Case Is >= 10
        yScale.SelectedIndex = 1
        dmV /= 10
      Case Else
        yScale.SelectedIndex = 0
        dmV /= 1
    End Select


    dus = moCapturedData.ProfileInfo.timeDiv.Value * 1000000
    Select Case dus
      Case Is >= 100000
        xScale.SelectedIndex = 5
        dus /= 100000
      Case Is >= 10000
        xScale.SelectedIndex = 4
        dus /= 10000
      Case Is >= 1000
        xScale.SelectedIndex = 3
        dus /= 1000
      Case Is >= 100
        xScale.SelectedIndex = 2
        dus /= 100
      Case Is >= 10
        xScale.SelectedIndex = 1
        dus /= 10
      Case Else
        xScale.SelectedIndex = 0
        dus /= 1
    End Select

    ' we have the multiplier. 
    ' by changing the Y scale we can view something like 1V/div (of low scale) to 100v/div (highest scale)
    ' lets turn this into values that make sense for the knob
    intXScale = Max(CInt(dus Mod 10), 1)
    ' Mod 10 keeps the units digit and Max lifts it to at least 1. CInt rounds half to even, so
    ' 2.5 becomes 2, and a value under 1 (below 1 mV or 1 us per division) becomes 0, which is
    ' then raised to 1.
    intYScale = Max(CInt(dmV Mod 10), 1)
    xScaleKnob.value = intXScale
    yScaleKnob.value = intYScale
  End Sub
  ''' <summary>
  ''' Reopens the capture named in moConfigData and puts the view back as it was saved. SetScales
  ''' first sets scales from the capture, then the saved indexes and knob values override them.
  ''' DisplayProfileData runs first so the saved positions fall inside freshly sized ranges. All
  ''' three views are redrawn at the end. The title shows the file name whenever the file exists,
  ''' even if its data is not valid.
  ''' </summary>
  Private Sub UpdateSettings()
    Try
      If System.IO.File.Exists(moConfigData.Filename) Then
        Using oLoader As SampleLoader = New SampleLoader
          moCapturedData = oLoader.LoadXMLFile(moConfigData.Filename)
        End Using
        If moCapturedData.ValidData Then
          DisplayProfileData()
          SetScales()
          StartPoint.Value = moConfigData.Position
          Offset.Value = moConfigData.Offset
          xScale.SelectedIndex = moConfigData.TimeRangeIndex
          xScaleKnob.value = moConfigData.TimeMultiplier
          yScale.SelectedIndex = moConfigData.InputRangeIndex
          yScaleKnob.value = moConfigData.InputRangeMultiplier
          Offset.Value = moConfigData.Offset
          StartPoint.Value = moConfigData.Position
          ' LA zoom and position have their own Try. A saved value outside the current range then
          ' skips only these two, and the remaining settings still load.
          Try
            LAZoom.Value = moConfigData.LAZoom
            LAStartPoint.Value = moConfigData.LAPosition
          Catch ex As Exception
          End Try
          TraceCursorStart.Value = moConfigData.ScopeCursorXstart
          TraceCursorEnd.Value = moConfigData.ScopeCursorXend
          VoffsetMin.Value = moConfigData.ScopeCursorYstart
          VoffsetMax.Value = moConfigData.ScopeCursorYend
          LaInputSettings1.SignalType = moConfigData.LADecodeType1
          LaInputSettings2.SignalType = moConfigData.LADecodeType2
          LaInputSettings3.SignalType = moConfigData.LADecodeType3
          LaInputSettings4.SignalType = moConfigData.LADecodeType4
          ' Indexes 0 to 3 pair the numbered config fields with the first four trace
          ' configurations.
          moTraceConfigs(0).DrawTrace = moConfigData.DrawTrace1
          moTraceConfigs(0).DrawLA = moConfigData.DrawLA1
          moTraceConfigs(0).ScopeColour = moConfigData.ScopeColour1
          moTraceConfigs(0).LAColour = moConfigData.LAColour1
          moTraceConfigs(0).AnalysisColour = moConfigData.FFTColour1
          moTraceConfigs(1).DrawTrace = moConfigData.DrawTrace2
          moTraceConfigs(1).DrawLA = moConfigData.DrawLA2
          moTraceConfigs(1).ScopeColour = moConfigData.ScopeColour2
          moTraceConfigs(1).LAColour = moConfigData.LAColour2
          moTraceConfigs(1).AnalysisColour = moConfigData.FFTColour2
          moTraceConfigs(2).DrawTrace = moConfigData.DrawTrace3
          moTraceConfigs(2).DrawLA = moConfigData.DrawLA3
          moTraceConfigs(2).ScopeColour = moConfigData.ScopeColour3
          moTraceConfigs(2).LAColour = moConfigData.LAColour3
          moTraceConfigs(2).AnalysisColour = moConfigData.FFTColour3
          moTraceConfigs(3).DrawTrace = moConfigData.DrawTrace4
          moTraceConfigs(3).DrawLA = moConfigData.DrawLA4
          moTraceConfigs(3).ScopeColour = moConfigData.ScopeColour4
          moTraceConfigs(3).LAColour = moConfigData.LAColour4
          moTraceConfigs(3).AnalysisColour = moConfigData.FFTColour4
          ' The grids go first because each grid method clears its surface and would erase a trace
          ' drawn before it.
          DrawGrid()
          DrawLAGrid()
          DrawLATrace()
          DrawTrace()
          DrawFFT()
        End If
        Me.Text = "DSO XML Data Reader (" & moConfigData.Filename & ")"
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Draws each trace as a two-level logic waveform in the LA lanes. Trace position n is drawn in
  ''' every lane whose Input is n, if that trace's DrawLA is set. A sample at or above LogicLevel
  ''' counts as high and is drawn 40 pixels above the lane's Yoffset; a low sample sits on Yoffset.
  ''' For Yoffset 100 that is y 60 and y 100, the dashed pair DrawLAGrid draws for the first lane.
  ''' </summary>
  Private Sub DrawLATrace()
    Dim intAssignedInput As Integer
    Dim cVoltage1 As Double
    Dim cTimeIndex1 As Double
    Dim cVoltage2 As Double
    Dim cTimeIndex2 As Double
    Dim cNextLevel As Double
    Dim Color As System.Drawing.Color
    Dim intAssignedYoffset As Integer
    Dim dblPixelsPerTick As Double
    Try
      If moCapturedData.ValidData Then
        intAssignedInput = 0
        cVoltage2 = 0
        cTimeIndex1 = 0
        cTimeIndex2 = 0
        cNextLevel = 0
        cVoltage1 = 0
        intAssignedYoffset = 100
        ' With 2000 samples at zoom 4, each sample advances 800 / 2000 * 4 = 1.6 pixels.
        dblPixelsPerTick = (800 / moCapturedData.ProfileInfo.sampleCount) * LAZoom.Value
        Using screengraph As Graphics = LAScreen.CreateGraphics()
          For Each oTraceData As SampleLoader.Points In moCapturedData.Traces
            For Each la As LAInputSettings In moLATraceAssignments
              If la.Input = intAssignedInput Then
                If moTraceConfigs(intAssignedInput).DrawLA Then
                  intAssignedYoffset = la.Yoffset
                  Color = moTraceConfigs(intAssignedInput).LAColour
                  Using gridpen As Pen = New Pen(Color, 1)
                    ' The starting level is taken from the sample at StartPoint.Value.
                    cVoltage1 = oTraceData.Value(StartPoint.Value).Val
                    If oTraceData.Value(StartPoint.Value).Val >= LogicLevel.Value Then
                      cVoltage2 = intAssignedYoffset - 40
                    Else
                      cVoltage2 = intAssignedYoffset - 0
                    End If
                    cTimeIndex1 = 0
                    cTimeIndex2 = 0
                    ' Samples past the right edge (x over 800) are still looped over but not
                    ' drawn.
                    For pointIndex As Integer = LAStartPoint.Value To moCapturedData.ProfileInfo.sampleCount - 1 '  start with what we can see, sometimes this includes a full list of samples
                      If cTimeIndex2 <= 800 Then
                        If oTraceData.Value(pointIndex).Val >= LogicLevel.Value Then
                          cNextLevel = intAssignedYoffset - 40
                        Else
                          cNextLevel = intAssignedYoffset - 0
                        End If

                        ' When the raw value differs from the previous sample, this draws a
                        ' vertical edge at the previous column and then a run at the new level;
                        ' otherwise it draws only the run. Both are skipped when the two columns
                        ' round to the same pixel. Several samples in one column therefore draw
                        ' nothing, but the level state still moves on.
                        If oTraceData.Value(pointIndex).Val <> cVoltage1 Then
                          If CInt(cTimeIndex1) <> CInt(cTimeIndex2) Then
                            screengraph.DrawLine(gridpen, CInt(cTimeIndex1), CInt(cVoltage2), CInt(cTimeIndex1), CInt(cNextLevel))
                            screengraph.DrawLine(gridpen, CInt(cTimeIndex1), CInt(cNextLevel), CInt(cTimeIndex2), CInt(cNextLevel))
                          End If
                        Else
                          If CInt(cTimeIndex1) <> CInt(cTimeIndex2) Then
                            screengraph.DrawLine(gridpen, CInt(cTimeIndex1), CInt(cVoltage2), CInt(cTimeIndex2), CInt(cNextLevel))
                          End If
                        End If
                        ' The current point becomes the previous point for the next sample.
                        cVoltage1 = oTraceData.Value(pointIndex).Val
                        cTimeIndex1 = cTimeIndex2
                        cVoltage2 = cNextLevel
                        cTimeIndex2 += dblPixelsPerTick
                      End If
                    Next
                  End Using
                  ' Decode markers sit 75 pixels above the lane offset and use the same start
                  ' sample and pixels per sample as the waveform. Any failure, including decoders
                  ' not yet created, is swallowed so the waveform still shows.
                  Try
                    Select Case la.SignalType
                      Case LAStyles.Serial
                        oSerialDecode.RenderMarkers(screengraph, LAStartPoint.Value, dblPixelsPerTick, intAssignedYoffset - 75)
                      Case LAStyles.I2C
                        oI2CDecode.RenderMarkers(screengraph, LAStartPoint.Value, dblPixelsPerTick, intAssignedYoffset - 75)
                      Case Else
                    End Select
                  Catch ex As Exception
                  End Try
                End If
              End If
            Next
            ' Advances once per trace whether or not any lane shows it, which keeps the trace
            ' position aligned with the moTraceConfigs index.
            intAssignedInput += 1
          Next
        End Using
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Clears the LA surface and draws four lanes 100 pixels apart. Each lane gets dashed lines at
  ''' its high level (60, 160, 260, 360) and low level (100, 200, 300, 400), then a blue separator
  ''' one pixel below the low line.
  ''' </summary>
  Private Sub DrawLAGrid()
    Try
      Using screengraph As Graphics = LAScreen.CreateGraphics()
        screengraph.Clear(Color.Black)
        Using gridpen As Pen = New Pen(Color.FromArgb(128, 128, 128), 1)
          gridpen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
          For cy As Integer = 60 To 360 Step 100
            screengraph.DrawLine(gridpen, 0, cy, 800, cy)
            screengraph.DrawLine(gridpen, 0, cy + 40, 800, cy + 40)
          Next
        End Using
        Using gridpen As Pen = New Pen(Brushes.RoyalBlue, 1)
          screengraph.DrawLine(gridpen, 0, 101, 800, 101)
          screengraph.DrawLine(gridpen, 0, 201, 800, 201)
          screengraph.DrawLine(gridpen, 0, 301, 800, 301)
          screengraph.DrawLine(gridpen, 0, 401, 800, 401)
        End Using
      End Using
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Plots each enabled trace across the 800x400 screen, then the trigger level. The scales are
  ''' rebuilt on every call. yMultiplier starts at 500 pixels per volt and xMultiplier at 1,000,000
  ''' pixels per second; each moves one decade per range index and is divided by its knob, and x is
  ''' also halved. One 50-pixel division then equals the knob times the range unit. For example,
  ''' index 3 with knob 2 gives 500 / 10 / 2 = 25 pixels per volt, so 2 V spans one division.
  ''' </summary>
  Private Sub DrawTrace()
    Dim cVoltage1 As Integer
    Dim cTimeIndex1 As Double
    Dim cVoltage2 As Integer
    Dim cTimeIndex2 As Double
    Dim sequence As Integer
    Dim color As System.Drawing.Color
    Try
      If Not moCapturedData.ProfileInfo Is Nothing Then
        If moCapturedData.ProfileInfo.sampleCount > 1 Then
          ' Seconds per sample: a 0.01 s capture of 1000 samples gives 0.00001.
          SampleRate = moCapturedData.ProfileInfo.timeRange / moCapturedData.ProfileInfo.sampleCount
          xMultiplier = 1000000
          yMultiplier = 500
          sequence = 0
          ' adjust this where possible to keep the accuracy
          Select Case yScale.SelectedIndex
            Case 0
              yMultiplier *= 100
            Case 1
              yMultiplier *= 10
            Case 2
              yMultiplier *= 1
            Case 3
              yMultiplier /= 10
            Case 4
              yMultiplier /= 100
            Case 5
              yMultiplier /= 1000
          End Select

          Select Case xScale.SelectedIndex
            Case 0
              xMultiplier *= 100
            Case 1
              xMultiplier *= 10
            Case 2
              xMultiplier *= 1
            Case 3
              xMultiplier /= 10
            Case 4
              xMultiplier /= 100
            Case 5
              xMultiplier /= 1000
          End Select

          ' Checking x: index 3 with knob 1 gives 1,000,000 / 10 / 1 / 2 = 50,000 pixels per
          ' second, so 1 ms spans one 50-pixel division.
          xMultiplier = xMultiplier / xScaleKnob.value / 2

          yMultiplier /= yScaleKnob.value

          ' Resetting the points means a cursor that matches no drawn sample leaves empty points
          ' rather than ones from the previous draw.
          moCapturedData.CursorEndPoint = New SampleLoader.DataPoint()
          moCapturedData.CursorStartPoint = New SampleLoader.DataPoint()

          Using screengraph As Graphics = Screen.CreateGraphics()
            ' for each trace.....
            For Each oTraceData As SampleLoader.Points In moCapturedData.Traces
              ' do we draw the trace?
              If moTraceConfigs(sequence).DrawTrace Then
                color = moTraceConfigs(sequence).ScopeColour
                Using trace As Pen = New Pen(color, 1)
                  ' Screen y counts down from the top: y = 400 - (volts × yMultiplier + Offset).
                  ' Offset 200 puts 0 V on the centre line at y 200, and the volts term is rounded
                  ' to whole pixels before Offset is added.
                  cVoltage1 = 400 - (CInt(oTraceData.Value(StartPoint.Value).Val * yMultiplier) + Offset.Value)
                  cTimeIndex1 = 0
                  cTimeIndex2 = 0
                  Dim bFoundEnd As Boolean = False
                  Dim bFoundStart As Boolean = False
                  For pointIndex As Integer = StartPoint.Value To moCapturedData.ProfileInfo.sampleCount - 1 '  start with what we can see, sometimes this includes a full list of samples
                    ' One segment past x 800 is still drawn and clipped. After that, samples are
                    ' skipped, but the loop still runs to the last sample.
                    If cTimeIndex1 <= 800 Then
                      cVoltage2 = 400 - (CInt(oTraceData.Value(pointIndex).Val * yMultiplier) + Offset.Value)
                      screengraph.DrawLine(trace, CInt(cTimeIndex1), cVoltage1, CInt(cTimeIndex2), cVoltage2)
                      ' do we need to calculate the cursor?
                      If Not bFoundStart Then
                        ' The current sample is taken when the cursor column lies between the
                        ' previous and current columns, inclusive. The flags reset for each trace,
                        ' so when several traces are drawn, the last one's samples end up in
                        ' CursorStartPoint and CursorEndPoint.
                        If TraceCursorStart.Value >= CInt(cTimeIndex1) Then
                          If TraceCursorStart.Value <= CInt(cTimeIndex2) Then
                            moCapturedData.CursorStartPoint = oTraceData.Value(pointIndex)
                            bFoundStart = True
                          End If
                        End If
                      End If
                      If Not bFoundEnd Then
                        If TraceCursorEnd.Value >= CInt(cTimeIndex1) Then
                          If TraceCursorEnd.Value <= CInt(cTimeIndex2) Then
                            moCapturedData.CursorEndPoint = oTraceData.Value(pointIndex)
                            bFoundEnd = True
                          End If
                        End If
                      End If

                      ' The trigger marker is a full-height line at the column of the sample whose
                      ' Seq equals triggerIndex.
                      If oTraceData.Value(pointIndex).Seq = moCapturedData.ProfileInfo.triggerIndex Then
                        Using triggertrace As Pen = New Pen(Brushes.GreenYellow, 1)
                          screengraph.DrawLine(triggertrace, CInt(cTimeIndex2), 0, CInt(cTimeIndex2), 400)
                        End Using
                      End If
                      cTimeIndex1 = cTimeIndex2
                      cVoltage1 = cVoltage2
                      ' Advances by pixels per sample, which is xMultiplier × SampleRate.
                      cTimeIndex2 += (xMultiplier * SampleRate)
                    End If
                  Next
                End Using
              End If
              sequence += 1
            Next
            Using trace As Pen = New Pen(Brushes.LightGoldenrodYellow, 1)
              ' The trigger level uses the same volts-to-y mapping as the samples.
              cVoltage2 = 400 - CInt((moCapturedData.ProfileInfo.triggerLevel.Value * yMultiplier) + Offset.Value)
              screengraph.DrawLine(trace, 0, cVoltage2, 8000, cVoltage2)
            End Using
          End Using

          ' Time of the left edge relative to the trigger, in seconds. A start of 1500, a trigger
          ' at 1000 and 0.00001 s per sample give 0.005.
          txtTimeIndex.Text = ((StartPoint.Value - moCapturedData.ProfileInfo.triggerIndex) * SampleRate).ToString
          ' Voltage at the centre line: with Offset 250 and 500 pixels per volt, -((200 - 250) /
          ' 500) = 0.1.
          txtOffset.Text = (-((200 - Offset.Value) / yMultiplier)).ToString

          ' The cursor difference is in samples, and each cursor's sample is StartPoint plus its pixel
          ' column over the pixels per sample. The end sample index is clamped to the last sample; the
          ' start index is not.
          RaiseEvent UpdateTimeCursorValues(moCapturedData, ((TraceCursorEnd.Value - TraceCursorStart.Value) / (xMultiplier * SampleRate)), CInt(StartPoint.Value + TraceCursorStart.Value / (xMultiplier * SampleRate)), Math.Min(CInt(StartPoint.Value + TraceCursorEnd.Value / (xMultiplier * SampleRate)), moCapturedData.ProfileInfo.sampleCount - 1))
          RaiseEvent UpdateVoltageCursorValues(moCapturedData.ProfileInfo.triggerLevel.Value, yMultiplier, VoffsetMin.Value, VoffsetMax.Value)
        End If
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' For each trace with DrawTrace set, copies its samples into din, transforms them with
  ''' FFT.Transform, and renders the decibel and magnitude results in the trace's AnalysisColour.
  ''' The rate passed is sampleCount / timeRange samples per second.
  ''' </summary>
  Private Sub DrawFFT()
    Try
      If Not moCapturedData.ProfileInfo Is Nothing Then
        ' VB array bounds are inclusive, so din has sampleCount + 1 elements. The loop fills
        ' indexes 0 to sampleCount - 1 and the last element stays 0. The same din is refilled for
        ' each trace.
        Dim din((moCapturedData.ProfileInfo.sampleCount)) As Double
        Dim result As FFT.FFTResults
        Dim sequence As Integer = 0
        Dim color As System.Drawing.Color
        For Each oTraceData As SampleLoader.Points In moCapturedData.Traces
          ' do we draw the trace?
          If moTraceConfigs(sequence).DrawTrace Then
            color = moTraceConfigs(sequence).AnalysisColour
            For i As Integer = 0 To moCapturedData.ProfileInfo.sampleCount - 1
              din(i) = oTraceData.Value(i).Val
            Next

            result = FFT.Transform(din)
            RenderEngine.RenderFrequencyDomain(FFTDisplayDecibel, moCapturedData.ProfileInfo.sampleCount / moCapturedData.ProfileInfo.timeRange, result.Decibel, color)
            RenderEngine.RenderFrequencyDomain(FFTDisplayMagnitude, moCapturedData.ProfileInfo.sampleCount / moCapturedData.ProfileInfo.timeRange, result.Magnitude, color)
          End If
          sequence += 1
        Next
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Clears the scope surface and draws the grid at 50-pixel divisions: 15 solid vertical lines, 7
  ''' solid horizontal lines and dotted half-division lines. It then draws the voltage cursors, the
  ''' red Offset line, the time cursors and the axis labels.
  ''' </summary>
  Private Sub DrawGrid()
    Try
      Using screengraph As Graphics = Screen.CreateGraphics()
        Dim cx As Integer
        Dim cy As Integer
        Dim labeltext As String
        Dim labelsize As System.Drawing.SizeF
        Dim numOfDiv As Integer
        screengraph.Clear(Color.Black)
        Using gridpen As Pen = New Pen(Brushes.SlateGray, 1)
          For cx = 50 To 750 Step 50
            screengraph.DrawLine(gridpen, cx, 0, cx, 400)
          Next
          For cy = 50 To 350 Step 50
            screengraph.DrawLine(gridpen, 0, cy, 800, cy)
          Next
        End Using
        Using gridpen As Pen = New Pen(Color.FromArgb(50, 50, 50), 1)
          gridpen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
          For cx = 25 To 775 Step 50
            screengraph.DrawLine(gridpen, cx, 0, cx, 400)
          Next
          For cy = 25 To 375 Step 50
            screengraph.DrawLine(gridpen, 0, cy, 800, cy)
          Next
        End Using

        Using gridpen As Pen = New Pen(Color.FromArgb(100, 255, 100), 1)
          gridpen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
          ' The voltage cursors are heights in pixels above the bottom edge.
          screengraph.DrawLine(gridpen, 0, 400 - VoffsetMin.Value, 800, 400 - VoffsetMin.Value)
          screengraph.DrawLine(gridpen, 0, 400 - VoffsetMax.Value, 800, 400 - VoffsetMax.Value)
        End Using
        Using gridpen As Pen = New Pen(Brushes.Red, 1)
          gridpen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
          ' This is the y at which a 0 V sample lands in DrawTrace.
          screengraph.DrawLine(gridpen, 0, 400 - Offset.Value, 800, 400 - Offset.Value)
        End Using
        Using gridpen As Pen = New Pen(Color.FromArgb(100, 255, 100), 1)
          gridpen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
          screengraph.DrawLine(gridpen, TraceCursorStart.Value, 0, TraceCursorStart.Value, 400)
        End Using
        Using gridpen As Pen = New Pen(Color.FromArgb(100, 255, 100), 1)
          gridpen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
          screengraph.DrawLine(gridpen, TraceCursorEnd.Value, 0, TraceCursorEnd.Value, 400)
        End Using
        ' The unit suffixes start with extra zeros, so appending one to the knob number scales it;
        ' knob 2 with index 1 reads "20 mV Div".
        Dim Timelabel As String = String.Empty
        Dim Voltagelabel As String = String.Empty
        If Not yScale.SelectedItem Is Nothing Then
          Select Case yScale.SelectedIndex
            Case 0
              Voltagelabel = " mV Div"
            Case 1
              Voltagelabel = "0 mV Div"
            Case 2
              Voltagelabel = "00 mV Div"
            Case 3
              Voltagelabel = " V Div"
            Case 4
              Voltagelabel = "0 V Div"
            Case 5
              Voltagelabel = "00 V Div"
          End Select
        End If
        If Not xScale.SelectedItem Is Nothing Then
          Select Case xScale.SelectedIndex
            Case 0
              Timelabel = " us Div"
            Case 1
              Timelabel = "0 us Div"
            Case 2
              Timelabel = "00 us Div"
            Case 3
              Timelabel = " ms Div"
            Case 4
              Timelabel = "0 ms Div"
            Case 5
              Timelabel = "00 ms Div"
          End Select
        End If
        labeltext = String.Empty
        ' add in the labels to the grid
        ' y
        numOfDiv = 3
        ' Vertical labels run from +3 divisions at y 50 to -3 at y 350 and are shown without a
        ' sign. The "####" format prints 0 as an empty string, so the centre line shows only the
        ' unit. With index 1 and knob 2, y 50 reads "60 mV".
        For cy = 50 To 350 Step 50
          labeltext = (Math.Abs(numOfDiv * yScaleKnob.value)).ToString("####") & Voltagelabel.Replace("Div", String.Empty).Trim
          labelsize = screengraph.MeasureString(labeltext, Font)
          screengraph.DrawString(labeltext, Font, Brushes.SpringGreen, 0, cy - (labelsize.Height / 2))
          numOfDiv -= 1
        Next

        ' Horizontal labels count 1 to 15 divisions from the left edge and are centred under each
        ' line at the bottom.
        numOfDiv = 1
        For cx = 50 To 750 Step 50
          labeltext = (Math.Abs(numOfDiv * xScaleKnob.value)).ToString("####") & Timelabel.Replace("Div", String.Empty).Trim
          labelsize = screengraph.MeasureString(labeltext, Font)
          screengraph.DrawString(labeltext, Font, Brushes.SpringGreen, cx - (labelsize.Width / 2), 400 - labelsize.Height)
          numOfDiv += 1
        Next

        txtYScaleKnobValue.Text = yScaleKnob.value.ToString & Voltagelabel
        txtXScaleKnobValue.Text = xScaleKnob.value.ToString & Timelabel
      End Using
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Encodes the text as UTF-8 bytes.
  ''' </summary>
  Private Function StrToByteArray(ByVal str As String) As Byte()
    Dim encoding As New System.Text.UTF8Encoding()
    Return encoding.GetBytes(str)
  End Function
  ''' <summary>
  ''' Writes DefaultConfig.xml beside the executable on every close, and ViewingWindow_Load reads it back on
  ''' the next start. SaveConfigSettings has no Try, so a write failure here is not caught.
  ''' </summary>
  Private Sub ViewingWindow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    Dim DefaultConfig As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & System.IO.Path.DirectorySeparatorChar & "DefaultConfig.xml"
    SaveConfigSettings(DefaultConfig)

    TimeCursorSave.Close()
    TimeCursorSave.Dispose()
  End Sub
  ''' <summary>
  ''' Sets up the form in a fixed order: culture, trace configs, LA lanes, default scale indexes,
  ''' empty grids, and then the saved configuration if it exists and is valid.
  ''' </summary>
  Private Sub ViewingWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim DefaultConfig As String

    ' DataWindow raises ZoomTo with a target and a click count.
    AddHandler DataWindow.ZoomTo, AddressOf ZoomTo

    ' The invariant culture on this thread keeps number formatting and parsing independent of the
    ' user's regional settings.
    Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    Thread.CurrentThread.CurrentUICulture = CultureInfo.InvariantCulture
    moTraceConfigs = TraceConfiguration.TraceParameters
    ' assign LA settings that will not change
    moLATraceAssignments.Add(LaInputSettings1)
    moLATraceAssignments.Add(LaInputSettings2)
    moLATraceAssignments.Add(LaInputSettings3)
    moLATraceAssignments.Add(LaInputSettings4)
    xScale.SelectedIndex = 0
    yScale.SelectedIndex = 0
    ' While ValidData is False, DrawLATrace draws nothing.
    moCapturedData.ValidData = False
    DrawGrid()
    DrawLAGrid()
    DefaultConfig = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & System.IO.Path.DirectorySeparatorChar & "DefaultConfig.xml"
    ' do we have a configuration file?
    If System.IO.File.Exists(DefaultConfig) Then
      Using oLoader As ConfigLoader = New ConfigLoader
        moConfigData = oLoader.LoadConfigFile(DefaultConfig)
      End Using
      If moConfigData.ValidData Then
        UpdateSettings()
      End If
    End If
  End Sub
  ''' <summary>
  ''' Moves StartPoint to the capture's maximum, minimum or trigger sample. A single click puts that
  ''' sample at the left edge. Any other click count centres it by backing off half a screen: 400
  ''' pixels divided by the pixels per sample from the last DrawTrace. At 50,000 pixels per second
  ''' and 0.00001 s per sample that is 0.5 pixels per sample, so the start moves back 800 samples. A
  ''' start outside the slider range throws, and the Catch shows a message instead.
  ''' </summary>
  Private Sub ZoomTo(ByVal Target As ProfileInfo.ZoomTargets, ByVal ClickCount As Integer)
    Try
      Dim samplesPerHalfScreen As Integer
      Select Case Target
        Case ProfileInfo.ZoomTargets.Maxval
          If ClickCount = 1 Then
            StartPoint.Value = moCapturedData.MaxIndex
          Else
            samplesPerHalfScreen = 400 / (xMultiplier * SampleRate)
            StartPoint.Value = (moCapturedData.MaxIndex) - samplesPerHalfScreen
          End If
        Case ProfileInfo.ZoomTargets.MinVal
          If ClickCount = 1 Then
            StartPoint.Value = moCapturedData.MinIndex
          Else
            samplesPerHalfScreen = 400 / (xMultiplier * SampleRate)
            StartPoint.Value = (moCapturedData.MinIndex) - samplesPerHalfScreen
          End If
        Case ProfileInfo.ZoomTargets.Trigger
          If ClickCount = 1 Then
            StartPoint.Value = moCapturedData.ProfileInfo.triggerIndex
          Else
            samplesPerHalfScreen = 400 / (xMultiplier * SampleRate)
            StartPoint.Value = (moCapturedData.ProfileInfo.triggerIndex) - samplesPerHalfScreen
          End If
      End Select
      DrawGrid()
      DrawTrace()
    Catch ex As Exception
      MsgBox("Point is of the scale and cannot be viewed, Try adjusting the scale and try again")
    End Try
  End Sub
  Private Sub xScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xScale.SelectedIndexChanged
    DrawGrid()
    DrawTrace()
  End Sub
  Private Sub yScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles yScale.SelectedIndexChanged
    DrawGrid()
    DrawTrace()
  End Sub
  Private Sub Offset_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles Offset.Scroll
    DrawGrid()
    DrawTrace()
  End Sub
  Private Sub StartPoint_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartPoint.Scroll
    DrawGrid()
    DrawTrace()
  End Sub
  ''' <summary>
  ''' Drawing goes straight to the control through CreateGraphics, so both invalidation and paint
  ''' redraw the whole view.
  ''' </summary>
  Private Sub Screen_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Screen.Invalidated
    DrawGrid()
    DrawTrace()
  End Sub
  Private Sub Screen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Screen.Paint
    DrawGrid()
    DrawTrace()
  End Sub
  Private Sub LAScreen_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles LAScreen.Invalidated
    DrawLAGrid()
    DrawLATrace()
  End Sub
  Private Sub LAScreen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LAScreen.Paint
    DrawLAGrid()
    DrawLATrace()
  End Sub
  Private Sub XScaleKnob_ValueChanged(ByVal Value As Integer) Handles xScaleKnob.ValueChanged
    DrawGrid()
    DrawTrace()
  End Sub
  Private Sub YScaleKnob_ValueChanged(ByVal Value As Integer) Handles yScaleKnob.ValueChanged
    DrawGrid()
    DrawTrace()
  End Sub
  ''' <summary>
  ''' Takes a new capture and rebuilds the scope and FFT views. SetScales runs after
  ''' DisplayProfileData, so the ranges and knobs match the new capture before anything is drawn.
  ''' The LA waveform is not drawn here; LAScreen's paint and invalidate handlers draw it.
  ''' </summary>
  Private Sub DataLoaded(ByVal oData As SampleLoader.CapturedData)
    moCapturedData = oData
    DisplayProfileData()
    SetScales()
    DrawGrid()
    DrawLAGrid()
    DrawTrace()
    DrawFFT()
    ' Invalidating raises Screen_Invalidated, which draws the grid and trace once more.
    Screen.Invalidate()
  End Sub
  Private Sub LAZoom_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles LAZoom.Scroll
    DrawLAGrid()
    DrawLATrace()
  End Sub
  Private Sub LAStartPoint_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles LAStartPoint.Scroll
    DrawLAGrid()
    DrawLATrace()
  End Sub
  ''' <summary>
  ''' Converts a fixed message to UTF-8 bytes and passes them to bv.SetBytes.
  ''' </summary>
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim ByteString As String
    Dim ByteArray() As Byte
    ByteString = ("This will demonstrate the logic decoding of a data stream when the nano quad has a data export function")
    ByteArray = StrToByteArray(ByteString)
    bv.SetBytes(ByteArray)
  End Sub
  Private Sub LAInputFrom1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    DrawLAGrid()
    DrawLATrace()
  End Sub
  Private Sub LAInputFrom2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    DrawLAGrid()
    DrawLATrace()
  End Sub
  Private Sub LogicLevel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogicLevel.ValueChanged
    DrawLAGrid()
    DrawLATrace()
  End Sub
  ''' <summary>
  ''' Keeps the start cursor from passing the end cursor; TraceCursorEnd_Scroll applies the mirror
  ''' rule.
  ''' </summary>
  Private Sub TraceCursorStart_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TraceCursorStart.Scroll
    TraceCursorStart.Value = Min(TraceCursorStart.Value, TraceCursorEnd.Value)
    DrawGrid()
    DrawTrace()
  End Sub
  Private Sub TraceCursorEnd_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TraceCursorEnd.Scroll
    TraceCursorEnd.Value = Max(TraceCursorEnd.Value, TraceCursorStart.Value)
    DrawGrid()
    DrawTrace()
  End Sub
  Private Sub cmdZeroVoltageOffset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroVoltageOffset.Click
    ' 200 puts 0 V on the centre line of the 400-pixel screen.
    Offset.Value = 200
    DrawGrid()
    DrawTrace()
  End Sub
  ''' <summary>
  ''' The voltage cursors follow the same ordering rule as the time cursors.
  ''' </summary>
  Private Sub VoffsetMin_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles VoffsetMin.Scroll
    VoffsetMin.Value = Min(VoffsetMin.Value, VoffsetMax.Value)
    DrawGrid()
    DrawTrace()
  End Sub
  Private Sub VoffsetMax_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles VoffsetMax.Scroll
    VoffsetMax.Value = Max(VoffsetMax.Value, VoffsetMin.Value)
    DrawGrid()
    DrawTrace()
  End Sub

  ''' <summary>
  ''' This only shows the dialog; ofdData_FileOk loads the capture once the user accepts a file.
  ''' </summary>
  Private Sub OpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
    ofdData.DefaultExt = "*.XML"
    ofdData.Filter = "DSO Nano XML (*.XML)|*.XML"
    Me.ofdData.ShowDialog()
  End Sub
  ''' <summary>
  ''' Needs a loaded capture. The dialog opens in the source file's folder with its base name, and
  ''' sfdExport_FileOk does the export.
  ''' </summary>
  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
    Dim fi As FileInfo
    If moCapturedData.ValidData Then
      sfdExport.DefaultExt = "*.XML"
      ' The filter order fixes the FilterIndex values, 1 for XML through 6 for Gnuplot, that
      ' sfdExport_FileOk passes to FileConversions.Save.
      sfdExport.Filter = "DSO Nano XML (*.XML)|*.XML|Excel (*.xsl)|*.xsl|Comma Separated Values (*.csv)|*.CSV|TAB Separated Values (*.TSV)|*.TSV|MatLab (*.m)|*.m|Gnuplot (*.plt)|*.plt"
      fi = New FileInfo(moCapturedData.ProfileInfo.Filename)
      sfdExport.InitialDirectory = fi.Directory.FullName
      sfdExport.FileName = Path.GetFileNameWithoutExtension(moCapturedData.ProfileInfo.Filename)
      sfdExport.ShowDialog()
    Else
      MsgBox("You have not loaded a file into the system yet")
    End If
  End Sub
  Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
    Me.Close()
  End Sub
  Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
    AboutBox.ShowDialog()
  End Sub
  Private Sub OpenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem1.Click
    Me.ofdConfig.ShowDialog()
  End Sub
  ''' <summary>
  ''' A failed load keeps the previous capture but marks it invalid, which stops LA drawing and Save
  ''' As.
  ''' </summary>
  Private Sub ofdData_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdData.FileOk
    Dim oData As SampleLoader.CapturedData

    Try
      Using oLoader As SampleLoader = New SampleLoader
        oData = oLoader.LoadXMLFile(Me.ofdData.FileName)
      End Using
      If oData.ValidData Then
        moCapturedData = oData
        DataLoaded(moCapturedData)
        Me.Text = "XML Data Viewer (" & Me.ofdData.FileName & ")"
      Else
        moCapturedData.ValidData = False
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
    ' Send the Alt+PrtSc keystrokes to put the active window on
    ' the clipboard.
    Try
      SendKeys.Send("%{PRTSC}")
      ' DoEvents after each step lets the keystroke and the clipboard update be processed before
      ' the clipboard is read.
      Application.DoEvents()

      ' Make a Bitmap object for the clipboard image.
      Dim data As System.Windows.Forms.IDataObject = Clipboard.GetDataObject
      Application.DoEvents()
      ' CType gives Nothing when the clipboard holds no bitmap, so building the copy below throws,
      ' and the Catch reports it.
      Dim clipImage As System.Drawing.Bitmap = CType(data.GetData(DataFormats.Bitmap), System.Drawing.Bitmap)
      ' Releases the previous screenshot before replacing it. The clipboard image is then copied
      ' and disposed, so the saved picture outlives later clipboard changes.
      If imgScreen IsNot Nothing Then imgScreen.Dispose()
      imgScreen = New System.Drawing.Bitmap(clipImage)
      clipImage.Dispose()
      Application.DoEvents()

      sfdScreenShot.DefaultExt = "*.BMP"
      sfdScreenShot.Filter = "Windows Bitmap (*.BMP)|*.BMP|Grpahics Interchange Format (*.Gif)|*.GIF|" & _
                             "Portable Network Graphics (*.Png)|*.PNG|Tagged Image File Format (*.Tiff)|*.Tiff|" & _
                             "Joint Photographic Experts Group (*.Jpeg)|*.Jpeg|Windows Metafile (*.Wmf)|*.Wmf"
      sfdScreenShot.ShowDialog()

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' FilterIndex is 1-based and follows the filter order set in PrintToolStripMenuItem_Click; Bmp
  ''' is used when no case matches.
  ''' </summary>
  Private Sub sfdScreenShot_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles sfdScreenShot.FileOk
    Dim format As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Bmp
    Select Case sfdScreenShot.FilterIndex
      Case 1
        format = System.Drawing.Imaging.ImageFormat.Bmp
      Case 2
        format = System.Drawing.Imaging.ImageFormat.Gif
      Case 3
        format = System.Drawing.Imaging.ImageFormat.Png
      Case 4
        format = System.Drawing.Imaging.ImageFormat.Tiff
      Case 5
        format = System.Drawing.Imaging.ImageFormat.Jpeg
      Case 6
        format = System.Drawing.Imaging.ImageFormat.Wmf
    End Select
    imgScreen.Save(sfdScreenShot.FileName, format)
  End Sub
  Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
    Me.sfdConfig.ShowDialog()
  End Sub
  ''' <summary>
  ''' A valid config runs UpdateSettings, which also reloads the capture file named in it.
  ''' </summary>
  Private Sub ofdConfig_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdConfig.FileOk
    Try
      Using oLoader As ConfigLoader = New ConfigLoader
        moConfigData = oLoader.LoadConfigFile(Me.ofdConfig.FileName)
      End Using
      If moConfigData.ValidData Then
        UpdateSettings()
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Copies the current control state into moConfigData and writes it with ConfigLoader. The
  ''' capture's own file name is stored, or an empty name when there is no ProfileInfo, so restoring
  ''' the config later reopens the same capture. There is no Try here; each caller decides how a
  ''' failure is handled.
  ''' </summary>
  Private Sub SaveConfigSettings(ByVal strFilename As String)
    Using oSaver As ConfigLoader = New ConfigLoader
      If moCapturedData.ProfileInfo Is Nothing Then
        moConfigData.Filename = String.Empty
      Else
        moConfigData.Filename = moCapturedData.ProfileInfo.Filename
      End If

      moConfigData.TimeRangeIndex = xScale.SelectedIndex
      moConfigData.TimeMultiplier = xScaleKnob.value
      moConfigData.InputRangeIndex = yScale.SelectedIndex
      moConfigData.InputRangeMultiplier = yScaleKnob.value
      moConfigData.Offset = Offset.Value
      moConfigData.Position = StartPoint.Value
      moConfigData.LAZoom = LAZoom.Value
      moConfigData.LAPosition = LAStartPoint.Value
      moConfigData.ScopeCursorXstart = TraceCursorStart.Value
      moConfigData.ScopeCursorXend = TraceCursorEnd.Value
      moConfigData.ScopeCursorYstart = VoffsetMin.Value
      moConfigData.ScopeCursorYend = VoffsetMax.Value
      moConfigData.LADecodeType1 = LaInputSettings1.SignalType   'serial settings not all the data from the serial tab is saved
      moConfigData.LADecodeType2 = LaInputSettings2.SignalType 'serial settings not all the data from the serial tab is saved
      moConfigData.LADecodeType3 = LaInputSettings3.SignalType   'serial settings not all the data from the serial tab is saved
      moConfigData.LADecodeType4 = LaInputSettings4.SignalType 'serial settings not all the data from the serial tab is saved
      moConfigData.DrawTrace1 = moTraceConfigs(0).DrawTrace
      moConfigData.DrawLA1 = moTraceConfigs(0).DrawLA
      moConfigData.ScopeColour1 = moTraceConfigs(0).ScopeColour
      moConfigData.LAColour1 = moTraceConfigs(0).LAColour
      moConfigData.FFTColour1 = moTraceConfigs(0).AnalysisColour
      moConfigData.DrawTrace2 = moTraceConfigs(1).DrawTrace
      moConfigData.DrawLA2 = moTraceConfigs(1).DrawLA
      moConfigData.ScopeColour2 = moTraceConfigs(1).ScopeColour
      moConfigData.LAColour2 = moTraceConfigs(1).LAColour
      moConfigData.FFTColour2 = moTraceConfigs(1).AnalysisColour
      moConfigData.DrawTrace3 = moTraceConfigs(2).DrawTrace
      moConfigData.DrawLA3 = moTraceConfigs(2).DrawLA
      moConfigData.ScopeColour3 = moTraceConfigs(2).ScopeColour
      moConfigData.LAColour3 = moTraceConfigs(2).LAColour
      moConfigData.FFTColour3 = moTraceConfigs(2).AnalysisColour
      moConfigData.DrawTrace4 = moTraceConfigs(3).DrawTrace
      moConfigData.DrawLA4 = moTraceConfigs(3).DrawLA
      moConfigData.ScopeColour4 = moTraceConfigs(3).ScopeColour
      moConfigData.LAColour4 = moTraceConfigs(3).LAColour
      moConfigData.FFTColour4 = moTraceConfigs(3).AnalysisColour

      oSaver.SaveConfigFile(strFilename, moConfigData)
    End Using
  End Sub
  ''' <summary>
  ''' FileConversions.Save picks the format from the dialog's FilterIndex and reports failure
  ''' through its result rather than an exception.
  ''' </summary>
  Private Sub sfdExport_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles sfdExport.FileOk
    Using oConversion As FileConversions = New FileConversions(moCapturedData)
      Dim sr As FileConversions.SaveResults
      sr = oConversion.Save(Me.sfdExport.FileName, Me.sfdExport.FilterIndex)
      If sr.Status Then
        MsgBox("File Saved", MsgBoxStyle.OkOnly, "System Message")
      Else
        MsgBox("File Saved Error - " & sr.ErrorMessage, MsgBoxStyle.OkOnly, "System Message")
      End If
    End Using
  End Sub
  Private Sub sfdConfig_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles sfdConfig.FileOk
    Try
      SaveConfigSettings(sfdConfig.FileName)
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  Private Sub EditTraceParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTraceParametersToolStripMenuItem.Click
    TraceConfiguration.Show()
  End Sub

  ''' <summary>
  ''' Replaces the loaded capture's traces with simulated ones: an I2C bus built by I2cGenerator and
  ''' decoded by I2CDecode, and a serial line from SerialDecode. Only the LA view is redrawn
  ''' afterwards. Trace 0 holds I2C data, trace 1 the I2C clock and trace 2 the serial line. Each
  ''' sample is 5 when its bit is set and otherwise keeps the DataPoint default.
  ''' </summary>
  Private Sub cmdFakeData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFakeData.Click
    ' The simulated traces go into the loaded capture, which must be valid for the LA view to draw.
    If Not moCapturedData.ValidData Then
      MsgBox("You have not loaded a file into the system yet")
      Exit Sub
    End If
    oSerialDecode = New SerialDecode(4000000, Me.Font)
    oI2CDecode = New I2CDecode(4000000, Me.Font)
    Dim serialSettings As SerialDecode.SerialAnalyzerSettings = oSerialDecode.SerialSettings
    serialSettings.bitRate = 96000
    oSerialDecode.SerialSettings = serialSettings

    oSerialDecode.SetupSimulatedData(1, "This is a test of the Serial Encode and Decode")
    oSerialDecode.StartAnalysis()

    Dim i2cSettings As I2cAnalyzerSettings = oI2CDecode.I2CSettings
    ' The clock is on bit 0 and the data on bit 1 of each sample byte.
    i2cSettings.scl = 0
    i2cSettings.sda = 1
    oI2CDecode.I2CSettings = i2cSettings
    oI2cGenerator = New I2cGenerator(oI2CDecode.I2CSettings, 4000000)
    With oI2cGenerator
      .I2CSettings = i2cSettings
      .SetupSimulatedData(1, "This is a test of the I2C Encode and Decode")
    End With
    oI2CDecode.StartAnalysis(oI2cGenerator.SampleData)

    ' generate the simulated data
    moCapturedData.ProfileInfo.sampleCount = oI2CDecode.SampleData.Count
    moCapturedData.ProfileInfo.timeRange = 1
    moCapturedData.ProfileInfo.triggerIndex = 0
    moCapturedData.Traces.Clear()
    ' And 7 keeps the bit number within a byte; with sda 1 and scl 0 the masks are 2 and 1.
    Dim i2cdatabit As Byte = 1 << (oI2CDecode.I2CSettings.sda And 7)
    Dim i2cClockBit As Byte = 1 << (oI2CDecode.I2CSettings.scl And 7)
    Dim idx As Integer = 0
    Dim I2cScope As New SampleLoader.Points
    Dim I2cLA As New SampleLoader.Points
    Dim SerialScope As New SampleLoader.Points
    I2cScope.Value = New List(Of SampleLoader.DataPoint)
    I2cLA.Value = New List(Of SampleLoader.DataPoint)
    SerialScope.Value = New List(Of SampleLoader.DataPoint)
    For Each samplebyte As Integer In oI2cGenerator.SampleData
      Dim Scopesample As New SampleLoader.DataPoint
      Dim LAsample As New SampleLoader.DataPoint
      If (samplebyte And i2cdatabit) > 0 Then
        Scopesample.Val = 5
      End If
      Scopesample.Seq = idx
      I2cScope.Value.Add(Scopesample)

      If (samplebyte And i2cClockBit) > 0 Then
        LAsample.Val = 5
      End If
      LAsample.Seq = idx
      I2cLA.Value.Add(LAsample)
      idx += 1
    Next

    idx = 0
    ' A serial sample counts as high only when it equals 1.
    For Each samplebyte As Integer In oSerialDecode.SampleData
      Dim SerialSample As New SampleLoader.DataPoint
      SerialSample.Seq = idx
      If samplebyte = 1 Then
        SerialSample.Val = 5
      End If
      SerialScope.Value.Add(SerialSample)
      idx += 1
    Next
    ' The order of adding sets the trace positions 0, 1 and 2, which select the moTraceConfigs
    ' entries and LA lanes by index.
    moCapturedData.Traces.Add(I2cScope)
    moCapturedData.Traces.Add(I2cLA)
    moCapturedData.Traces.Add(SerialScope)

    ' DisplayProfileData resizes the sliders and zoom to the new sampleCount before the LA view is
    ' drawn.
    DisplayProfileData()
    DrawLAGrid()
    ' Only the LA view is redrawn; the check at the top keeps ValidData True for DrawLATrace.
    DrawLATrace()
  End Sub
End Class
