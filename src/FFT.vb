Imports MathNet.Numerics.IntegralTransforms

''' <summary>
''' One-sided spectrum of real samples of any length. Bin k of n samples lies at k / n of the
''' sample rate, so the n \ 2 + 1 bins run from 0 to half the sample rate.
''' </summary>
Public Class FFT

    Public Structure FFTResults
        Dim Magnitude As Double()
        Dim Decibel As Double()     ' 20 * Log10 of the magnitude; a zero bin gives negative infinity.
    End Structure

    Public Shared Function Transform(ByVal samples As Double()) As FFTResults
        Dim real As Double() = CType(samples.Clone(), Double())
        Dim imaginary(samples.Length - 1) As Double
        Dim results As FFTResults
        ' Bluestein's algorithm keeps any length at n log n; Matlab options leave the forward
        ' transform unscaled.
        Fourier.Forward(real, imaginary, FourierOptions.Matlab)
        ReDim results.Magnitude(samples.Length \ 2)
        ReDim results.Decibel(samples.Length \ 2)
        For k As Integer = 0 To samples.Length \ 2
            results.Magnitude(k) = Math.Sqrt(real(k) * real(k) + imaginary(k) * imaginary(k))
            results.Decibel(k) = 20 * Math.Log10(results.Magnitude(k))
        Next
        Return results
    End Function
End Class
