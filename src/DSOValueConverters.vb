' Converts oscilloscope readings between numbers and engineering-notation strings with an SI
' prefix and a unit. It also turns trigger settings into enums with display text, and splits
' attenuation strings into letters and digits. FormatDSONumber keeps a value as a mantissa
' (mSigDigs) and a power-of-ten exponent (mExponent). Assigning a number and parsing a string both
' go through Normalize, so the exponent lands on a multiple of three. Prefix maps that exponent to
' a letter, and Formatted joins the mantissa, the prefix and the Unit that each subclass supplies.
' The trigger classes keep their display text in step with the stored enum inside the value
' setter.
Imports System.Text.RegularExpressions

Public Class DSOValueConverters

    Public MustInherit Class FormatDSONumber

        Public Sub New()
            ' Goes through the Value property, so Normalize leaves both the mantissa and the
            ' exponent at zero.
            value = 0
        End Sub

        Public Sub New(value As Double)
            Me.value = value
        End Sub

        'initialized by parsing a string of the form "22.5 ms"
        Public Sub New(formatted As String)
            ' Spaces are removed first because the Formatted setter would otherwise keep them with
            ' the prefix characters; "22.5 ms" would then leave " m", two characters, and the
            ' Prefix setter would throw.
            Me.Formatted = formatted.Replace(" ", String.Empty)
        End Sub

        ''' <summary>
        ''' Every key except 1 is a multiple of three. An exponent of 0, or one outside -12..9, has
        ''' no letter. Exponent 1 ("x") is reached only when a parsed string carries that letter.
        ''' </summary>
        Private Shared ReadOnly magToPrefix As New Dictionary(Of Integer, Char)() From {{9, "G"c}, {6, "M"c}, {3, "k"c}, {-3, "m"c}, {-6, "u"c}, {-9, "n"c}, {-12, "p"c}, {1, "x"c}}
        ''' <summary>
        ''' Reverse lookup filled by the shared constructor; the letters are distinct, so no entry
        ''' is overwritten.
        ''' </summary>
        Private Shared ReadOnly prefixToMag As New Dictionary(Of Char, Integer)()

        Shared Sub New()
            For Each kvp In magToPrefix
                prefixToMag(kvp.Value) = kvp.Key
            Next
        End Sub

        ''' <summary>
        ''' Splits value into a mantissa and an exponent that is a multiple of three, so the
        ''' mantissa's magnitude normally falls in [1, 1000). Worked: 0.0225 gives Log10 about
        ''' -1.65, divided by 3 about -0.55, Floor -1, exp -3, sigdigs 22.5. Only the logarithm uses
        ''' Abs, so the sign stays on the mantissa. Zero is handled apart because Log10(0) is
        ''' negative infinity.
        ''' </summary>
        Public Shared Sub Normalize(value As Double, ByRef sigdigs As Double, ByRef exp As Integer)
            If value = 0 Then
                exp = 0
                sigdigs = 0
            Else
                'for values smaller than one, the logarithm will be negative.
                'we want the next 'lower' power of 1000, so in those cases,
                'we want Floor() and not Fix()
                exp = CInt(Math.Floor(Math.Log10(Math.Abs(value)) / 3)) * 3
                sigdigs = value / (10.0 ^ exp)
            End If
        End Sub

        ''' <summary>
        ''' Returns the same text as Formatted, such as "22.5 ms".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Formatted
        End Function

        Private mExponent As Integer
        ''' <summary>
        ''' Setting this directly scales Value by a power of ten without renormalizing the mantissa.
        ''' </summary>
        Public Property Exponent As Integer
            Get
                Return mExponent
            End Get
            Set(value As Integer)
                mExponent = value
            End Set
        End Property

        Public Property Formatted As String
            Get
                Dim p As String = Prefix
                Dim fmt As String
                ' A prefix letter is used when the exponent has one; with no letter and a non-zero
                ' exponent the whole value is shown in e-notation. Three decimals at most, so
                ' 0.0225 s prints as "22.5 ms".
                If p = "" Then
                    If mExponent = 0 Then
                        fmt = "{0:0.###} {2}"
                    Else
                        fmt = "{3:0.###e+0} {2}"
                    End If
                Else
                    fmt = "{0:0.###} {1}{2}"
                End If
                ' Index 3 is Value, the already scaled number, so e-notation shows the whole
                ' quantity. For example, 2E15 Hz normalizes to exponent 15, which has no letter,
                ' and prints as "2e+15 Hz".
                Return String.Format(fmt, mSigDigs, p, Unit, Value)

            End Get
            Set(value As String)
                Dim exp As String = String.Empty
                Dim digits As String = String.Empty
                Dim oth As String = String.Empty
                ' Each character goes to digits (digits and the point), to signs, or to the rest.
                ' A sign anywhere in the text is moved in front of the digits, so "-250mV" parses
                ' as -250 with prefix m, giving Value -0.25.
                For i As Integer = 0 To value.Length - 1
                    Dim c = value.Substring(i, 1)
                    If IsNumeric(c) OrElse c = "." Then
                        digits &= c
                    ElseIf "+-".Contains(c) Then
                        exp &= c
                    Else
                        oth &= c
                    End If
                Next
                ' Prefix must be assigned before SigDigs: it sets the exponent, and SigDigs then
                ' adds the digits' own exponent. For "1500ms": m gives -3, 1500 becomes 1.5 with
                ' +3, so the value is 1.5 s. The unit is matched in either case and the prefix
                ' keeps its case, so M stays mega and m milli. More than one character left after
                ' the unit is stripped makes the Prefix setter throw.
                Prefix = Regex.Replace(oth, Unit, String.Empty, RegexOptions.IgnoreCase)
                ' Double.Parse throws when the text held no digits.
                SigDigs = Double.Parse(exp & digits)
            End Set
        End Property


        'This property should never be set to a string longer than one character
        Public Property Prefix As String
            Get
                Dim c As Char
                ' An exponent with no table entry, including 0, yields an empty prefix, which
                ' Formatted takes as the cue to print without a letter.
                If magToPrefix.TryGetValue(Exponent, c) Then
                    Return c.ToString()
                End If
                Return ""
            End Get
            Set(value As String)
                ' An empty string means exponent 0. A single letter not in the table makes the
                ' dictionary lookup throw KeyNotFoundException.
                Select Case value.Length
                    Case 0
                        mExponent = 0
                    Case 1
                        mExponent = prefixToMag(value(0))
                    Case Else
                        Throw New ArgumentException()
                End Select
            End Set
        End Property

        Private mSigDigs As Double

        ''' <summary>
        ''' Unlike Value, this setter adds the normalized exponent to the current one instead of
        ''' replacing it. With exponent 6 (M) already set, assigning 0.2 normalizes to 200 and -3,
        ''' leaving exponent 3, which prints as "200 k" plus the unit.
        ''' </summary>
        Public Property SigDigs As Double
            Get
                Return mSigDigs
            End Get
            Set(value As Double)
                Dim expTmp As Integer
                Normalize(value, mSigDigs, expTmp)
                mExponent += expTmp
            End Set
        End Property

        ''' <summary>
        ''' The getter rebuilds the number from the mantissa and exponent. The setter replaces both,
        ''' discarding any prefix set earlier.
        ''' </summary>
        Public Property Value As Double
            Get
                Return mSigDigs * (10.0 ^ mExponent)
            End Get
            Set(value As Double)
                Dim expTmp As Integer
                Normalize(value, mSigDigs, expTmp)
                mExponent = expTmp
            End Set
        End Property

        ''' <summary>
        ''' The Formatted setter uses this text as a case-insensitive regex pattern and removes
        ''' every match from the leftover characters.
        ''' </summary>
        MustOverride ReadOnly Property Unit As String
    End Class


    ''' <summary>
    ''' Hertz version of the shared converter; all behaviour comes from the base class.
    ''' </summary>
    Public Class FormatDSOFrequency
        Inherits FormatDSONumber

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(value As Double)
            MyBase.New(value)
        End Sub

        'initialized by parsing a string of the form "800 mHz"
        Public Sub New(formatted As String)
            MyBase.New(formatted)
        End Sub

        Public Overrides ReadOnly Property Unit As String
            Get
                Return "Hz"
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Seconds version of the shared converter; because the unit "s" is a pattern, every "s" in the
    ''' leftover text is removed, so "us" leaves "u".
    ''' </summary>
    Public Class FormatDSOTime
        Inherits FormatDSONumber

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(value As Double)
            MyBase.New(value)
        End Sub

        'initialized by parsing a string of the form "75 us"
        Public Sub New(formatted As String)
            MyBase.New(formatted)
        End Sub

        Public Overrides ReadOnly Property Unit As String
            Get
                Return "s"
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Volts version of the shared converter; all behaviour comes from the base class.
    ''' </summary>
    Public Class FormatDSOVoltage
        Inherits FormatDSONumber

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(value As Double)
            MyBase.New(value)
        End Sub

        'initialized by parsing a string of the form "250 mV"
        Public Sub New(formatted As String)
            MyBase.New(formatted)
        End Sub

        Public Overrides ReadOnly Property Unit As String
            Get
                Return "V"
            End Get
        End Property
    End Class

    Public Class FormatDSOAttenuation

        ''' <summary>
        ''' Splits the raw text character by character: digits go to mValue and everything else to
        ''' mPrefix, in the order met. Formatted puts the letters before the digits, so "10X" gives
        ''' Value 10, Prefix "X" and Formatted "X10".
        ''' </summary>
        Public Sub New(value As String)

            mRaw = value

            Dim TempChar As String
            For cnt As Integer = 0 To mRaw.Length - 1
                TempChar = mRaw.Substring(cnt, 1)
                If IsNumeric(TempChar) Then
                    mValue = mValue & TempChar
                Else
                    mPrefix = mPrefix & TempChar
                End If
            Next

            mFormatted = mPrefix & mValue

        End Sub

        Private mRaw As String

        Private mFormatted As String
        Public ReadOnly Property Formatted As String
            Get
                Return mFormatted
            End Get
        End Property

        Private mValue As String
        Public ReadOnly Property Value As Integer
            Get
                Return CInt(mValue)
            End Get
        End Property

        Private mPrefix As String
        Public ReadOnly Property Prefix As String
            Get
                Return mPrefix
            End Get
        End Property

    End Class

    Public Class FormatDSOtriggerMode


        Public Sub New(Setting As String)

            ' The setting is upper-cased before matching, so "auto" and "Auto" both match.
            ' Assigning through the value property also sets the display text. A setting that
            ' matches no case assigns nothing, leaving value at the enum's default and Formatted
            ' as Nothing.
            Select Case Setting.ToUpper
                Case "AUTO"
                    value = SampleLoader.TriggerMode.AUTO
                Case "NORMAL"
                    value = SampleLoader.TriggerMode.NORM
                Case "SINGLE"
                    value = SampleLoader.TriggerMode.SING
            End Select

        End Sub

        Private mFormat As String
        Public ReadOnly Property Formatted As String
            Get
                Return mFormat
            End Get
        End Property

        ''' <summary>
        ''' Returns the same text as Formatted.
        ''' </summary>
        Public ReadOnly Property ToString As String
            Get
                Return Formatted
            End Get
        End Property

        Private mValue As SampleLoader.TriggerMode
        Public Property value As SampleLoader.TriggerMode
            Get
                Return mValue
            End Get
            Set(value As SampleLoader.TriggerMode)

                mValue = value
                ' Keeps the display text in step with the stored enum; a value outside these three
                ' cases leaves the previous text in place.
                Select Case value

                    Case SampleLoader.TriggerMode.AUTO
                        mFormat = "Auto"
                    Case SampleLoader.TriggerMode.NORM
                        mFormat = "Normal"
                    Case SampleLoader.TriggerMode.SING
                        mFormat = "Single"

                End Select

            End Set
        End Property


    End Class

    Public Class FormatDSOtriggerKind

        Public Sub New(Setting As String)

            ' Matching ignores case. Only EdgeFalling and EdgeRising are accepted; any other
            ' setting leaves value unassigned and Formatted as Nothing.
            Select Case Setting.ToUpper
                Case "EDGEFALLING"
                    value = SampleLoader.TriggerKind.EdgeFalling
                Case "EDGERISING"
                    value = SampleLoader.TriggerKind.EdgeRising
            End Select

        End Sub

        Private mFormat As String
        Public ReadOnly Property Formatted As String
            Get
                Return mFormat
            End Get
        End Property

        Public ReadOnly Property ToString As String
            Get
                Return Formatted
            End Get
        End Property

        Private mValue As SampleLoader.TriggerKind
        Public Property value As SampleLoader.TriggerKind
            Get
                Return mValue
            End Get
            Set(value As SampleLoader.TriggerKind)

                mValue = value
                ' Keeps the display text in step with the stored enum; other values leave the
                ' previous text unchanged.
                Select Case value

                    Case SampleLoader.TriggerKind.EdgeFalling
                        mFormat = "EdgeFalling"
                    Case SampleLoader.TriggerKind.EdgeRising
                        mFormat = "EdgeRising"

                End Select

            End Set
        End Property


    End Class

End Class
