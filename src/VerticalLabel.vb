''' <summary>
''' A Label whose text is drawn turned 90 degrees, reading from bottom to top.
''' </summary>
Public Class VerticalLabel
    Inherits Label

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Using textBrush As New SolidBrush(ForeColor)
            e.Graphics.TranslateTransform(0, Height)
            e.Graphics.RotateTransform(-90)
            e.Graphics.DrawString(Text, Font, textBrush, 0, 0)
            e.Graphics.ResetTransform()
        End Using
    End Sub
End Class
