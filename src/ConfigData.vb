Public Enum Binary As Integer
    ''' <summary>
    ''' High is 0, so a Binary that is never assigned reads as High; Low is 1.
    ''' </summary>
    High = 0
    Low
End Enum

<Serializable()> _
Public Structure ConfigData
    ''' <summary>
    ''' A new ConfigData starts with this False, so default settings count as invalid until it is
    ''' set.
    ''' </summary>
    Public ValidData As Boolean               ' The Xml config file is only valid if this value is true.

    Public Filename As String
    Public Offset As Integer                  ' The offset into the input file, in samples.
    Public Position As Integer                ' The cursor position, in samples.

    Public LAZoom As Integer                  ' The Logic Analyser zoom level.
    Public LAPosition As Integer              ' The Logic Analyser (LA) offset as a percentage (0-99) of the memory depth.
    Public TimeRangeIndex As Integer          ' The current setting of the timebase.
    Public TimeMultiplier As Integer          ' The current timebase x times multiplier.
    Public InputRangeIndex As Integer         ' The current voltage vertical range for all channels.
    Public InputRangeMultiplier As Integer    ' The current input x times multiplier.

    Public ScopeCursorXstart As Integer
    Public ScopeCursorXend As Integer
    Public ScopeCursorYstart As Integer
    Public ScopeCursorYend As Integer

    ''' <summary>
    ''' Each channel 1 to 4 has a trace flag and a logic analyser flag, both False by default.
    ''' </summary>
    Public DrawTrace1 As Boolean
    Public DrawLA1 As Boolean
    Public DrawTrace2 As Boolean
    Public DrawLA2 As Boolean
    Public DrawTrace3 As Boolean
    Public DrawLA3 As Boolean
    Public DrawTrace4 As Boolean
    Public DrawLA4 As Boolean

    Public LADecodeType1 As Integer
    Public LADecodeType2 As Integer
    Public LADecodeType3 As Integer
    Public LADecodeType4 As Integer

    ''' <summary>
    ''' Colours never assigned hold Color.Empty.
    ''' </summary>
    Public ScopeColour1 As Color
    Public LAColour1 As Color
    Public FFTColour1 As Color
    Public ScopeColour2 As Color
    Public LAColour2 As Color
    Public FFTColour2 As Color
    Public ScopeColour3 As Color
    Public LAColour3 As Color
    Public FFTColour3 As Color
    Public ScopeColour4 As Color
    Public LAColour4 As Color
    Public FFTColour4 As Color
End Structure
