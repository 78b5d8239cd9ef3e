Public Class FFTTests

    <Fact>
    Public Sub TransformPeaksAtTheSineFrequencyForAnyLength()
        ' 4097 values as DrawFFT passes them: 4096 samples of a 1 kHz sine over 0.02 s and a 0.
        Dim samples As New List(Of Double)(Captures.Sine(4096, 0.02, 1000))
        samples.Add(0)
        Dim result As FFT.FFTResults = FFT.Transform(samples.ToArray())
        Assert.Equal(2049, result.Magnitude.Length)
        Assert.Equal(2049, result.Decibel.Length)
        Dim peak As Integer = Array.IndexOf(result.Magnitude, result.Magnitude.Max())
        ' Bin k lies at k / 4097 of the 204800 Hz sample rate.
        Assert.InRange(peak * 204800.0 / 4097, 1000 - 50, 1000 + 50)
        Assert.Equal(20 * Math.Log10(result.Magnitude(peak)), result.Decibel(peak), 9)
        ' About half of 4096 samples times the 1.5 V amplitude.
        Assert.InRange(result.Magnitude(peak), 2500, 3100)
    End Sub
End Class
