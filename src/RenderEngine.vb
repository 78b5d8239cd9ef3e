Public Class RenderEngine


    ''' <summary>
    ''' Draws one vertical bar per pixel column, rising from the bottom edge. The x axis spans 0 to
    ''' half of SampleFrequency across all FFTResults, so 1000 Hz and 500 results give a bin width
    ''' of 1 Hz. Integer division drops the half for an odd rate.
    ''' </summary>
    Public Shared Sub RenderFrequencyDomain(ByRef pictureBox As PictureBox, ByVal SampleFrequency As Integer, ByRef FFTResults() As Double, ByVal Pencolour As Color)

        Dim myBitmap As New Bitmap(pictureBox.Width, pictureBox.Height)
        Dim g As Graphics = Graphics.FromImage(myBitmap)
        Dim myBrush As New SolidBrush(Color.FromArgb(128, 255, 255, 255))
        Dim myPen As New Pen(Color.Aqua)
        Dim myFont As New Font("Arial", 12)

        Dim lenx As Integer = myBitmap.Width
        Dim leny As Integer = myBitmap.Height

        Dim y As Double
        Dim yPos As Integer
        Dim currentY As Double
        Dim ymin As Double = Double.MaxValue
        Dim Ymin_Freq As Double = 0.0
        Dim ymax As Double = Double.MinValue
        Dim Ymax_Freq As Double = 0.0
        Dim totalY As Double = 0
        Dim StepY As Double = 0

        'determine the min and max y values
        Dim StepFFTx As Double = (SampleFrequency \ 2) / FFTResults.Length
        For i As Integer = 0 To FFTResults.Length - 1
            y = FFTResults(i)
            If ymin > y Then
                ' Infinite values are skipped so they cannot set the vertical range.
                If y <> Double.NegativeInfinity Then
                    ymin = y
                    Ymin_Freq = i * StepFFTx
                End If
            End If
            If ymax < y Then
                If y <> Double.PositiveInfinity Then
                    ymax = y
                    Ymax_Freq = i * StepFFTx
                End If
            End If
        Next

        'determine the vertical magnitude
        If ymin < 0 OrElse ymax < 0 Then  'check of the -min or -max values

            If ymin < 0 AndAlso ymax < 0 Then
                totalY = ymax - ymin
            Else
                totalY = Math.Abs(ymin) + ymax
            End If
        Else
            totalY = ymax - ymin
        End If

        ' Value per pixel row, so the span from ymin to ymax fills the height. A flat spectrum
        ' has no span, so it draws no bars.
        StepY = totalY / leny

        For i As Integer = 0 To lenx - 1
            If StepY = 0 Then Exit For
            'move through the X axis 
            'scale the value for the line length on the screen
            currentY = FFTResults(CInt(Math.Truncate(FFTResults.Length / lenx * i)))
            'exclude out of range values
            If currentY = Double.NegativeInfinity OrElse currentY = Double.PositiveInfinity OrElse currentY = Double.MinValue OrElse currentY = Double.MaxValue Then
                currentY = 0.0
            End If

            If currentY < 0 Then   ' -ve
                ' Negative values are placed up from the bottom relative to ymin, positive values
                ' down from the top relative to ymax.
                yPos = CInt(Math.Truncate(leny - ((currentY - ymin) / StepY)))
            Else    '+ve
                yPos = CInt(Math.Truncate(0.0 + (ymax - currentY) / StepY))

            End If

            'cant draw between these values so cap them
            If yPos < 0 Then yPos = 0
            If yPos > leny Then yPos = leny

            myPen.Color = Pencolour
            g.DrawLine(myPen, i, leny, i, yPos)
        Next
        ' Labels give the bin frequency plus or minus one bin width.
        g.DrawString("Min: " & Ymin_Freq.ToString(".#") & " Hz (±" & StepFFTx.ToString(".#") & ") = " & ymin.ToString(".###"), myFont, myBrush, 1, 1)
        g.DrawString("Max: " & Ymax_Freq.ToString(".#") & " Hz (±" & StepFFTx.ToString(".#") & ") = " & ymax.ToString(".###"), myFont, myBrush, 1, 18)

        ' The bitmap now belongs to the picture box; the one it replaces and the drawing objects
        ' are released here.
        Dim oldImage As Image = pictureBox.Image
        pictureBox.Image = myBitmap
        If oldImage IsNot Nothing Then oldImage.Dispose()
        g.Dispose()
        myBrush.Dispose()
        myPen.Dispose()
        myFont.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the samples as a connected line about a centre row. The 32768 divisor maps a signed
    ''' 16-bit range onto half the height each way. Screen y grows downward, so positive samples
    ''' are taken from the centre row to plot above it: height 200 and sample 16384 give y 50.
    ''' </summary>
    Public Sub RenderTimeDomain(ByRef pictureBox As PictureBox, ByRef RawSampleData() As Double)
        Dim myBitmap As New Bitmap(pictureBox.Width, pictureBox.Height)
        Dim g As Graphics = Graphics.FromImage(myBitmap)
        Dim myPen As New Pen(Color.WhiteSmoke)
        Dim BaseY As Double
        Dim y As Integer

        Dim lenx As Integer = myBitmap.Width
        Dim leny As Integer = myBitmap.Height
        Dim lastx As Integer = 0
        Dim lasty As Integer = 0

        BaseY = leny \ 2

        Dim StepY As Double = (0.5 * leny) / 32768
        For i As Integer = 0 To lenx - 1
            y = CInt(Math.Truncate(BaseY - (RawSampleData(CInt(Math.Truncate(RawSampleData.Length / lenx * i)))) * StepY))
            If i = 0 Then
                lastx = 0
                lasty = y
            Else
                'draw the line
                myPen.Color = Color.Green
                g.DrawLine(myPen, lastx, lasty, i, y)
                lastx = i
                lasty = y
            End If

        Next

        Dim oldImage As Image = pictureBox.Image
        pictureBox.Image = myBitmap
        If oldImage IsNot Nothing Then oldImage.Dispose()
        g.Dispose()
        myPen.Dispose()
    End Sub

End Class
