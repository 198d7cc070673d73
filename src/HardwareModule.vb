''' <summary>
''' Names two PCAN channel handles, &amp;H51 and &amp;H52, and three bus speed values.
''' </summary>
Module HardwareModule

    Public Enum PcanAddress
        Calibration = &H51
        Final = &H52
    End Enum

    Public Enum PcanSpeed
        _125K = 125
        _250K = 250
        _500K = 500
    End Enum

End Module
