''' <summary>
''' A round knob with a pointer at cur_ang degrees, measured clockwise from straight down. The
''' values 1 to 10 map linearly onto min_ang to max_ang, value 1 at min_ang. Dragging the knob
''' turns it and raises ValueChanged; setting value from code only moves the pointer. With
''' haslimits the value stays within 1 to 10.
''' </summary>
Public Class RotaryKnob
    Inherits Control

    Private Const MinValue As Integer = 1
    Private Const MaxValue As Integer = 10

    Private mCurAng As Integer
    Private mMinAng As Integer
    Private mMaxAng As Integer = 360
    Private mHasLimits As Boolean
    Private mValue As Integer = MinValue

    Public Event ValueChanged(ByVal newValue As Integer)

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property cur_ang() As Integer
        Get
            Return mCurAng
        End Get
        Set(ByVal value As Integer)
            mCurAng = value
            Invalidate()
        End Set
    End Property

    Public Property min_ang() As Integer
        Get
            Return mMinAng
        End Get
        Set(ByVal value As Integer)
            mMinAng = value
        End Set
    End Property

    Public Property max_ang() As Integer
        Get
            Return mMaxAng
        End Get
        Set(ByVal value As Integer)
            mMaxAng = value
        End Set
    End Property

    Public Property haslimits() As Boolean
        Get
            Return mHasLimits
        End Get
        Set(ByVal value As Boolean)
            mHasLimits = value
        End Set
    End Property

    Public Property value() As Integer
        Get
            Return mValue
        End Get
        Set(ByVal intValue As Integer)
            If mHasLimits Then intValue = Math.Max(MinValue, Math.Min(MaxValue, intValue))
            mValue = intValue
            cur_ang = CInt(AngleOf(intValue))
        End Set
    End Property

    Private Function AngleOf(ByVal intValue As Integer) As Double
        Return mMinAng + (intValue - MinValue) * (mMaxAng - mMinAng) / (MaxValue - MinValue)
    End Function

    ''' <summary>
    ''' Turns the knob to the value nearest the mouse direction and reports a change. An angle in
    ''' the gap between max_ang and min_ang goes to the nearer end.
    ''' </summary>
    Private Sub TurnTo(ByVal e As MouseEventArgs)
        Dim angle As Double = Math.Atan2(Width / 2 - e.X, e.Y - Height / 2) * 180 / Math.PI
        If angle < 0 Then angle += 360
        If angle > mMaxAng AndAlso angle - mMaxAng > (mMinAng + 360 - angle) Then angle -= 360
        Dim newValue As Integer = CInt(Math.Round(MinValue + (angle - mMinAng) * (MaxValue - MinValue) / (mMaxAng - mMinAng)))
        If mHasLimits Then newValue = Math.Max(MinValue, Math.Min(MaxValue, newValue))
        If newValue <> mValue Then
            value = newValue
            RaiseEvent ValueChanged(mValue)
        End If
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button = MouseButtons.Left Then TurnTo(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If e.Button = MouseButtons.Left Then TurnTo(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim radius As Single = Math.Min(Width, Height) / 2.0F - 2
        Dim cx As Single = Width / 2.0F
        Dim cy As Single = Height / 2.0F
        Dim radians As Double
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.FillEllipse(Brushes.DimGray, cx - radius, cy - radius, radius * 2, radius * 2)
        e.Graphics.FillEllipse(Brushes.Gainsboro, cx - radius * 0.8F, cy - radius * 0.8F, radius * 1.6F, radius * 1.6F)
        ' One tick a value around the rim, then the pointer.
        For tick As Integer = MinValue To MaxValue
            radians = AngleOf(tick) * Math.PI / 180
            e.Graphics.DrawLine(Pens.White, CSng(cx - Math.Sin(radians) * radius * 0.85), CSng(cy + Math.Cos(radians) * radius * 0.85), CSng(cx - Math.Sin(radians) * radius), CSng(cy + Math.Cos(radians) * radius))
        Next
        radians = mCurAng * Math.PI / 180
        Using pointer As New Pen(Color.IndianRed, 4)
            e.Graphics.DrawLine(pointer, cx, cy, CSng(cx - Math.Sin(radians) * radius * 0.75), CSng(cy + Math.Cos(radians) * radius * 0.75))
        End Using
    End Sub
End Class
