' Holds the settings for one input: the signal type lives in the cmdSignalType selection, while
' the vertical offset and input number are plain fields that start at zero.
Option Strict Off
Option Explicit On

Public Class LAInputSettings
    Dim intyOffset As Integer
    Dim intInput As Integer

    Public Sub New()
        intyOffset = 0
        intInput = 0
        InitializeComponent()
    End Sub

    Public Property SignalType() As Integer
        Get
            ' Reading and writing go straight to the selector's index, so this value changes
            ' whenever the user picks a different entry.
            SignalType = cmdSignalType.SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            cmdSignalType.SelectedIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' Yoffset and Input only store their numbers; nothing here applies them to the form.
    ''' </summary>
    Public Property Yoffset() As Integer
        Get
            Yoffset = intyOffset
        End Get
        Set(ByVal Value As Integer)
            intyOffset = Value
        End Set
    End Property
    Public Property Input() As Integer
        Get
            Input = intInput
        End Get
        Set(ByVal Value As Integer)
            intInput = Value
        End Set
    End Property

End Class
