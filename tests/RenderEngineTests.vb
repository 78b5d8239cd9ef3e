''' <summary>
''' Draws into bare PictureBox controls and checks single pixels of the resulting bitmap. A flat
''' spectrum must leave the red bar colour off the lower middle, and a constant positive trace must
''' be painted green above the vertical centre.
''' </summary>
Public Class RenderEngineTests

    <Fact>
    Public Sub FrequencyDomainDrawsNoBarsForAFlatSpectrum()
        ' A silent capture: every magnitude is 0 and every decibel value negative infinity.
        For Each flat As Double() In {New Double(49) {}, Enumerable.Repeat(Double.NegativeInfinity, 50).ToArray()}
            Using box As New PictureBox With {.Width = 100, .Height = 80}
                RenderEngine.RenderFrequencyDomain(box, 1000, flat, Color.Red)
                Assert.NotEqual(Color.Red.ToArgb(), CType(box.Image, Bitmap).GetPixel(50, 70).ToArgb())
            End Using
        Next
    End Sub

    <Fact>
    Public Sub TimeDomainPlotsPositiveSamplesAboveTheCentre()
        Using box As New PictureBox With {.Width = 100, .Height = 200}
            ' 16384 is half of 32768, which fits a trace a quarter of the height above the centre,
            ' at row 50 of 200.
            Dim samples As Double() = Enumerable.Repeat(16384.0, 400).ToArray()
            Dim oRender As New RenderEngine
            oRender.RenderTimeDomain(box, samples)
            Assert.Equal(Color.Green.ToArgb(), CType(box.Image, Bitmap).GetPixel(50, 50).ToArgb())
            ' Fewer samples than half the width still reach the last column.
            samples = Enumerable.Repeat(16384.0, 10).ToArray()
            oRender.RenderTimeDomain(box, samples)
            Assert.Equal(Color.Green.ToArgb(), CType(box.Image, Bitmap).GetPixel(99, 50).ToArgb())
        End Using
    End Sub
End Class
