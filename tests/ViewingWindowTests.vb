Imports System.ComponentModel
Imports System.Reflection
Imports XMLDataViewer.My

' The forms share the program's default instances, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the main window as the program joins it: its default instance, shown, with the menu and
''' button handlers called as a click calls them.
''' </summary>
Public Class ViewingWindowTests
    Implements IDisposable

    ''' <summary>
    ''' DefaultConfig.xml beside the executable holds the saved session. It is deleted before and
    ''' after each test, so one test's exit cannot restore state into the next.
    ''' </summary>
    Private ReadOnly DefaultConfig As String = Path.Combine(Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath), "DefaultConfig.xml")
    Private ReadOnly Window As ViewingWindow

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test shows the shared default window and
    ''' pumps pending messages once before touching it.
    ''' </summary>
    Public Sub New()
        File.Delete(DefaultConfig)
        ' MyProject.Forms gives the default instance and makes a new one once the previous one has
        ' been closed and disposed, which the exit test depends on.
        Window = MyProject.Forms.ViewingWindow
        Window.Show()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Skipped when a test has already closed the window itself.
        If Not Window.IsDisposed Then Window.Close()
        File.Delete(DefaultConfig)
    End Sub

    ''' <summary>
    ''' Invokes a private instance method by name, so a handler runs as its event would run it; a
    ''' name that does not exist leaves GetMethod returning Nothing, and the Invoke call then fails.
    ''' </summary>
    Private Shared Function Run(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Reads a private instance field by name, for state the window keeps out of view.
    ''' </summary>
    Private Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>
    ''' Runs the action while a timer closes each modal dialog or message it opens.
    ''' </summary>
    Private Shared Sub ClosingModals(ByVal action As Action)
        ' A Windows Forms timer ticks through the message loop, which a modal dialog keeps
        ' pumping, so it can close the dialogs that action opens; the ticks stop when the timer is
        ' disposed.
        Using closer As New Timer
            closer.Interval = 300
            AddHandler closer.Tick, Sub()
                                        ' The open forms are copied to a list first, because
                                        ' closing one changes Application.OpenForms while it is
                                        ' being enumerated.
                                        For Each modal As Form In New List(Of Form)(System.Windows.Forms.Application.OpenForms.Cast(Of Form)())
                                            If modal.Modal Then modal.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
    End Sub

    ''' <summary>
    ''' Sets the dialog's file name and runs its FileOk handler directly, in place of a user picking
    ''' the file, without ever showing the dialog.
    ''' </summary>
    Private Sub OpenCapture(ByVal strFilename As String)
        Window.ofdData.FileName = strFilename
        Run(Window, "ofdData_FileOk", Window.ofdData, New CancelEventArgs)
    End Sub

    <Fact>
    Public Sub OpenSetsScalesProfileAndSpectrum()
        ' 4000 samples of a 1 kHz sine over 0.02 s, which is 200000 samples per second.
        Dim strFilename As String = Captures.WriteSine(4000, 0.02, 1000)
        OpenCapture(strFilename)
        ' 500 mV and 2 ms per division.
        Assert.Equal(2, Window.yScale.SelectedIndex)
        Assert.Equal(5, Window.yScaleKnob.value)
        Assert.Equal(3, Window.xScale.SelectedIndex)
        Assert.Equal(2, Window.xScaleKnob.value)
        Assert.Equal("2 ms Div", Window.txtXScaleKnobValue.Text)
        Assert.Equal("4000", Window.DataWindow.txtSampleCount.Text)
        Assert.Equal("Auto", Window.DataWindow.txtTriggerMode.Text)
        Assert.NotNull(Window.FFTDisplayDecibel.Image)
        Assert.NotNull(Window.FFTDisplayMagnitude.Image)

        ' A file that is not a capture leaves the view as it was.
        OpenCapture(Captures.WriteSine(10, 0.001, 100).Replace(".xml", ".missing"))
        Assert.Contains(strFilename, Window.Text)
        Assert.Equal("4000", Window.DataWindow.txtSampleCount.Text)
    End Sub

    <Fact>
    Public Sub AppearanceSettingsReadZeroBeforeAnyIsSaved()
        Assert.Equal(0, MainProgram.frameSize)
        Assert.Equal(0, MainProgram.userMarkType)
    End Sub

    <Fact>
    Public Sub ScaleKnobsTurnWithinTheirLimits()
        OpenCapture(Captures.WriteSine(4000, 0.02, 1000))
        Dim knob As KnobAndButs = Window.xScaleKnob
        ' One step up from 2 gives 3 ms. At 10, up changes nothing, and at 1, down changes
        ' nothing, so 1 and 10 are the knob's limits.
        Run(knob, "cmdUp_Click", knob.cmdUp, EventArgs.Empty)
        Assert.Equal("3 ms Div", Window.txtXScaleKnobValue.Text)
        knob.value = 10
        Run(knob, "cmdUp_Click", knob.cmdUp, EventArgs.Empty)
        Assert.Equal("10 ms Div", Window.txtXScaleKnobValue.Text)
        knob.value = 1
        Run(knob, "cmdDown_Click", knob.cmdDown, EventArgs.Empty)
        Assert.Equal("1 ms Div", Window.txtXScaleKnobValue.Text)
        ' Straight up lies half way from 30 to 300 degrees.
        Run(knob.Knob, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, knob.Knob.Width \ 2, 0, 0))
        ' Half way between the limits 1 and 10 is 5.5, which the knob gives as 6.
        Assert.Equal(6, knob.value)
        Assert.Equal("6 ms Div", Window.txtXScaleKnobValue.Text)
    End Sub

    <Fact>
    Public Sub CursorReadoutUsesTheSamplesUnderTheCursors()
        OpenCapture(Captures.WriteSine(4000, 0.02, 1000))
        ' 0.125 pixel per sample; the view scrolled to sample 1000, cursors 100 pixels apart.
        Window.StartPoint.Value = 1000
        Window.TraceCursorStart.Value = 100
        Window.TraceCursorEnd.Value = 200
        Run(Window, "DrawTrace")
        ' 100 pixels at 0.125 pixel per sample is 800 samples. At 200000 samples per second that
        ' is 0.004 s, and 1 / 0.004 gives 250 Hz.
        Assert.Equal("0.004", Window.CursorInfo1.txtTimeDifference.Text)
        Assert.Equal("250 Hz", Window.CursorInfo1.txtFrequency.Text)
        Dim oSave As TimeCursorSave = MyProject.Forms.TimeCursorSave
        ' The cursor pixels map to samples 1000 + 100 / 0.125 = 1800 and 1000 + 200 / 0.125 =
        ' 2600.
        Assert.Equal("1800", oSave.txtStartCursorFileIndex.Text)
        Assert.Equal("2600", oSave.txtEndCursorFileIndex.Text)
        ' Saving is enabled only once a copy has been taken.
        Assert.False(oSave.cmdSaveDataSample.Enabled)
        Run(oSave, "cmdCopyDataSample_Click", oSave.cmdCopyDataSample, EventArgs.Empty)
        Assert.True(oSave.cmdSaveDataSample.Enabled)
        Dim copied As Object = Field(oSave, "mSampleData")
        ' The copy holds both cursor samples: 2600 - 1800 + 1 = 801 points.
        Dim points As List(Of SampleLoader.DataPoint) = copied.GetType().GetField("Points").GetValue(copied)
        Assert.Equal(801, points.Count)
        Assert.Equal(1800, points(0).Seq)
        Assert.Equal(2600, points(800).Seq)
    End Sub

    <Fact>
    Public Sub SavedCursorCopyWithAdjustedHeaderReopensAsTheCopy()
        Dim original As String = Captures.WriteSine(4000, 0.02, 1000)
        OpenCapture(original)
        Window.StartPoint.Value = 1000
        Window.TraceCursorStart.Value = 100
        Window.TraceCursorEnd.Value = 200
        Run(Window, "DrawTrace")
        Dim oSave As TimeCursorSave = MyProject.Forms.TimeCursorSave
        Run(oSave, "cmdCopyDataSample_Click", oSave.cmdCopyDataSample, EventArgs.Empty)
        ' With the header adjusted, the saved file describes only the copy, not the whole capture.
        oSave.chkAdjustHeader.Checked = True
        Dim strFilename As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".XML")
        ' The file dialog and the "File Saved" message are closed as a user would close them.
        ClosingModals(Sub()
                          Run(oSave, "cmdSaveDataSample_Click", oSave.cmdSaveDataSample, EventArgs.Empty)
                          ' The save click opens a dialog that the timer closes, so the file name
                          ' is set afterwards and the FileOk handler is run directly.
                          oSave.CursorCopySave.FileName = strFilename
                          Run(oSave, "CursorCopySave_FileOk", oSave.CursorCopySave, New CancelEventArgs)
                      End Sub)

        Dim copy As SampleLoader.CapturedData
        Using oLoader As New SampleLoader
            copy = oLoader.LoadXMLFile(strFilename)
        End Using
        ' Samples 1800 to 2600, with the trigger at 2000.
        Assert.Equal(801, copy.ProfileInfo.sampleCount)
        ' 801 samples times the 0.000005 s sample period of the original, 0.02 / 4000.
        Assert.Equal(801 * 0.000005, copy.ProfileInfo.timeRange, 12)
        ' The trigger at 2000 lies 2000 - 1800 = 200 samples into the copy.
        Assert.Equal(200, copy.ProfileInfo.triggerIndex)
        Assert.Equal(Captures.Sine(4000, 0.02, 1000)(1800), copy.Traces(0).Value(0).Val)
        ' Seq starts again at 0 in the copy, so its last point reads 800.
        Assert.Equal(800, copy.Traces(0).Value(800).Seq)
    End Sub

    <Fact>
    Public Sub ZoomMovesTheStartPointToTheTarget()
        ' 8000 samples over 0.04 s keeps 200000 samples per second; a single click puts the
        ' trigger, at sample 4000, at the start of the view.
        OpenCapture(Captures.WriteSine(8000, 0.04, 1000))
        Run(Window, "ZoomTo", ProfileInfo.ZoomTargets.Trigger, 1)
        Assert.Equal(4000, Window.StartPoint.Value)
        ' A double click puts the trigger at mid-screen, 400 pixels of 0.125 pixel per sample in.
        Run(Window, "ZoomTo", ProfileInfo.ZoomTargets.Trigger, 2)
        ' 400 pixels / 0.125 = 3200 samples, and 4000 - 3200 = 800.
        Assert.Equal(800, Window.StartPoint.Value)
        Run(Window, "ZoomTo", ProfileInfo.ZoomTargets.Maxval, 1)
        Assert.Equal(CType(Field(Window, "moCapturedData"), SampleLoader.CapturedData).MaxIndex, Window.StartPoint.Value)
    End Sub

    <Fact>
    Public Sub TraceParametersStayWithTheWindowAfterClosing()
        OpenCapture(Captures.WriteSine(4000, 0.02, 1000))
        Dim oTraceConfiguration As TraceConfiguration = MyProject.Forms.TraceConfiguration
        ' The handler runs before and after a Close, and the same form must come back, so closing
        ' it does not end the default instance.
        Run(Window, "EditTraceParametersToolStripMenuItem_Click", Window.EditTraceParametersToolStripMenuItem, EventArgs.Empty)
        oTraceConfiguration.Close()
        Run(Window, "EditTraceParametersToolStripMenuItem_Click", Window.EditTraceParametersToolStripMenuItem, EventArgs.Empty)
        Assert.Same(oTraceConfiguration, MyProject.Forms.TraceConfiguration)
        ' The window's moTraceConfigs list holds the form's own TraceConfig1 object, so edits made
        ' on the form reach the window's drawing directly.
        Assert.Same(oTraceConfiguration.TraceConfig1, CType(Field(Window, "moTraceConfigs"), List(Of TraceConfig))(0))
        ' Unticking Input 1 takes it out of the spectra.
        oTraceConfiguration.TraceConfig1.DrawTrace = False
        ' Clearing the image first lets the Null check show that DrawFFT drew nothing, not just
        ' that an old image was left in place.
        Window.FFTDisplayDecibel.Image = Nothing
        Run(Window, "DrawFFT")
        Assert.Null(Window.FFTDisplayDecibel.Image)
        ' Restored and hidden, so the shared default form passes no change on to later tests.
        oTraceConfiguration.TraceConfig1.DrawTrace = True
        oTraceConfiguration.Hide()
    End Sub

    <Fact>
    Public Sub ConfigurationLoadRestoresTheSavedSettings()
        Dim strCapture As String = Captures.WriteSine(4000, 0.02, 1000)
        OpenCapture(strCapture)
        Dim strConfig As String = Path.GetTempFileName()
        ' Each setting is saved, then overwritten with a different value and loaded back, so the
        ' asserts can tell a load apart from no change at all.
        Window.xScaleKnob.value = 7
        Window.Offset.Value = 250
        Window.TraceCursorEnd.Value = 600
        Window.LaInputSettings3.SignalType = LAStyles.Serial
        MyProject.Forms.TraceConfiguration.TraceConfig2.ScopeColour = Color.Red
        Window.sfdConfig.FileName = strConfig
        Run(Window, "sfdConfig_FileOk", Window.sfdConfig, New CancelEventArgs)

        Window.xScaleKnob.value = 3
        Window.Offset.Value = 100
        Window.TraceCursorEnd.Value = 700
        Window.LaInputSettings3.SignalType = LAStyles.None
        MyProject.Forms.TraceConfiguration.TraceConfig2.ScopeColour = Color.Blue
        Window.ofdConfig.FileName = strConfig
        Run(Window, "ofdConfig_FileOk", Window.ofdConfig, New CancelEventArgs)
        Assert.Equal(7, Window.xScaleKnob.value)
        Assert.Equal(250, Window.Offset.Value)
        Assert.Equal(600, Window.TraceCursorEnd.Value)
        Assert.Equal(CInt(LAStyles.Serial), Window.LaInputSettings3.SignalType)
        Assert.Equal(Color.Red, MyProject.Forms.TraceConfiguration.TraceConfig2.ScopeColour)
        ' Resets the shared form's colour for later tests.
        MyProject.Forms.TraceConfiguration.TraceConfig2.ScopeColour = Color.Lime

        ' A capture loaded as a configuration changes nothing.
        Window.ofdConfig.FileName = strCapture
        Run(Window, "ofdConfig_FileOk", Window.ofdConfig, New CancelEventArgs)
        Assert.Equal(7, Window.xScaleKnob.value)
    End Sub

    <Fact>
    Public Sub ExitSavesTheSessionAndStartRestoresIt()
        Dim strCapture As String = Captures.WriteSine(4000, 0.02, 1000)
        OpenCapture(strCapture)
        Window.yScaleKnob.value = 8
        ' Closing the window writes DefaultConfig.xml.
        Window.Close()
        Assert.True(File.Exists(DefaultConfig))

        ' The closed default instance is replaced by a new one, which reads DefaultConfig.xml when
        ' shown: the knob value and, in its title, the name of the last capture.
        Dim restarted As ViewingWindow = MyProject.Forms.ViewingWindow
        Assert.NotSame(Window, restarted)
        restarted.Show()
        System.Windows.Forms.Application.DoEvents()
        Assert.Equal(8, restarted.yScaleKnob.value)
        Assert.Contains(strCapture, restarted.Text)
        restarted.Close()
    End Sub

    <Fact>
    Public Sub FakeItWithNoCaptureOnlyAnswers()
        ' With no capture loaded, the button only shows a message, which the timer closes; the
        ' capture stays invalid and has no traces.
        ClosingModals(Sub() Run(Window, "cmdFakeData_Click", Window.cmdFakeData, EventArgs.Empty))
        Dim data As SampleLoader.CapturedData = Field(Window, "moCapturedData")
        Assert.False(data.ValidData)
        Assert.Null(data.Traces)
    End Sub

    <Fact>
    Public Sub FakeItPutsTheSimulatedLanesIntoTheCapture()
        OpenCapture(Captures.WriteSine(4000, 0.02, 1000))
        ' Run without the modal closer, since any modal here would block the test.
        Run(Window, "cmdFakeData_Click", Window.cmdFakeData, EventArgs.Empty)
        Dim data As SampleLoader.CapturedData = Field(Window, "moCapturedData")
        Assert.True(data.ValidData)
        Assert.Equal(3, data.Traces.Count)
        ' The profile becomes 4,000,000 samples long, and the logic analyser's scroll range stops
        ' two short of that.
        Assert.Equal(4000000, data.ProfileInfo.sampleCount)
        Assert.Equal(4000000 - 2, Window.LAStartPoint.Maximum)
        Dim oSerial As SerialDecode = Field(Window, "oSerialDecode")
        ' The window's own serial decoder has already run over the simulated lane.
        Assert.Equal(AscW("T"c), oSerial.Results(0).serialData)
        ' Lane 3 draws the serial trace: a high sample is 5 V, the line idles high.
        Assert.Equal(5, data.Traces(2).Value(0).Val)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramNameAndVersion()
        Dim oAbout As AboutBox = MyProject.Forms.AboutBox
        oAbout.Show()
        Assert.Equal("XML Data Viewer", oAbout.lblTitle.Text)
        ' The version shown is the assembly version as Version.ToString prints it.
        Assert.Equal("Version " & GetType(ViewingWindow).Assembly.GetName().Version.ToString, oAbout.lblVersion.Text)
        oAbout.Close()
    End Sub
End Class
