''' <summary>
''' Saves a fully set ConfigData through ConfigLoader to a temporary file and loads it back,
''' expecting the loaded record to match the saved one field for field, with colours unset before
''' saving coming back as Color.Empty. A missing path and a sine capture file must both load with
''' ValidData false.
''' </summary>
Public Class ConfigLoaderTests

    <Fact>
    Public Sub SavedConfigurationLoadsBackUnchanged()
        Dim saved As New ConfigData
        saved.Filename = "/tmp/capture.xml"
        saved.Offset = 230
        saved.Position = 1000
        saved.LAZoom = 12
        saved.TimeRangeIndex = 3
        saved.InputRangeMultiplier = 7
        saved.ScopeCursorXend = 640
        saved.DrawTrace1 = True
        saved.DrawLA3 = True
        saved.LADecodeType1 = LAStyles.I2C
        saved.ScopeColour1 = Color.Lime
        saved.LAColour2 = Color.FromArgb(128, 255, 128)
        ' An alpha below 255 must survive the round trip as well as the colour channels.
        saved.FFTColour4 = Color.FromArgb(64, 1, 2, 3)
        Dim strFilename As String = Path.GetTempFileName()
        Dim loaded As ConfigData
        Using oLoader As New ConfigLoader
            oLoader.SaveConfigFile(strFilename, saved)
            loaded = oLoader.LoadConfigFile(strFilename)
        End Using
        Assert.True(loaded.ValidData)
        ' The saved record is marked valid only so the whole-record comparison can match the
        ' loaded copy, which reports ValidData true.
        saved.ValidData = True
        Assert.Equal(saved, loaded)
        Assert.Equal(Color.Empty, loaded.ScopeColour2)
    End Sub

    <Fact>
    Public Sub AFileThatIsNotAConfigurationLoadsInvalid()
        Using oLoader As New ConfigLoader
            Assert.False(oLoader.LoadConfigFile(Path.Combine(Path.GetTempPath(), "missing", "DefaultConfig.xml")).ValidData)
            Assert.False(oLoader.LoadConfigFile(Captures.WriteSine(100, 0.001, 1000)).ValidData)
        End Using
    End Sub
End Class
