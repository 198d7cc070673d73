''' <summary>
''' The gauge's parameter list: memory area 1, as ReadParameterList and WriteParameterList lay it out.
''' </summary>
Public Structure sParameterList
    Public J1939Address As Byte
    Public LCDContrast As Byte
    Public BackLightFull As Byte
    Public BacklightDim As Byte
    Public Week As Byte
    Public Year As Byte
    Public UnitSN As UInt16
    Public Flags As Byte
    Public RMainScreenTime As Byte
    Public Units As Byte
    Public ScrollMode As Byte
    ''' <summary>
    ''' Bit n set shows SPN n + 1 on the gauge.
    ''' </summary>
    Public SPNFlags As UInt16
    Public Empty As Byte
    Public Signature As Byte
End Structure

''' <summary>
''' The states of a warning-light zone, in the order of the cmb_LED0x items and of colorLED.
''' </summary>
Public Enum LEDStatus
    Not_Used
    Off
    Green
    Amber
    Red
End Enum

''' <summary>
''' One SPN's warning lights: three zones split by two thresholds, with a hysteresis.
''' </summary>
Public Structure sLEDs
    Public Threshold1 As Integer
    Public Threshold2 As Integer
    Public Zone1 As LEDStatus
    Public Zone2 As LEDStatus
    Public Zone3 As LEDStatus
    Public Hysteresis As Integer

    Public Sub SetLEDs(iThreshold1 As Integer, iThreshold2 As Integer, eZone1 As LEDStatus, eZone2 As LEDStatus, eZone3 As LEDStatus, iHysteresis As Integer)
        Threshold1 = iThreshold1
        Threshold2 = iThreshold2
        Zone1 = eZone1
        Zone2 = eZone2
        Zone3 = eZone3
        Hysteresis = iHysteresis
    End Sub
End Structure

Public Enum ComStat
    Available
End Enum
