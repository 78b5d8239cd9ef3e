Module MainProgram

    Enum tracetype
        errorTrace
        processTrace
        detailTrace
    End Enum

    ''' <summary>
    ''' Members take values 0, 1 and 2 in declaration order, so reordering them changes the integers
    ''' they stand for.
    ''' </summary>
    Enum markType
        number
        text
        date_millisecond
    End Enum

    ' Load saved frame size and mark type from registry. The values
    ' are saved in the system registry under HKCU/Software/VB and
    ' VBA program settings/ first program that is opened. The frame
    ' size is new for each program that is opened. Before any is saved, both read as 0.
    Public frameSize As Integer = GetSetting(ProductName(), "Appearance", "frameSize", "0")
    ''' <summary>
    ''' Read once at module initialization from the same Appearance section as frameSize.
    ''' </summary>
    Public userMarkType As Integer = GetSetting(ProductName(), "Appearance", "markType", "0")
    Public currentCache As Integer = 1

End Module
