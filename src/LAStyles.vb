''' <summary>
''' Decoding applied to a logic-analyser lane; the values are the indexes of the LAInputSettings
''' signal type list.
''' </summary>
Public Enum LAStyles As Integer
    None = 0
    Serial = 1
    I2C = 2
End Enum
