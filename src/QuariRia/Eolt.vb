' Names the numeric codes for EOLT commands and responses, message types, priorities and
' identifiers, along with enums that select a transport, read type, input mode, input state or
' erase scope. Several enums give two names the same number. Only the value is stored, so those
' names cannot be told apart after conversion, and Enum.ToString on such a value returns just one
' of them.
Namespace QuariRia
'this is for enums so that instead of messing around with changing numbers we can look at the name and it tells us what the number is. Also makes it foolproof so that we don't make a mistake
Public Enum EoltCommands
    ''' <summary>
    ''' Commands up to &amp;H40 fit in one byte, while &amp;H8032, &amp;HFF00 and the &amp;HF0xx
    ''' block need 16 bits.
    ''' </summary>
    READ_PROTOCOL_VERSION = &H0
    READ_SERIAL_NUMBER = &H1
    AUTHORIZE_CODE_1 = &H2
    READ_LOC_CODE = &H3
    READ_STG_INPUT = &H4
    READ_STB_INPUT = &H5
    READ_CONFIG_INPUT = &H6
    SET_CONFIG_INPUT = &H7
    READ_FREQ_INPUT = &H9
    SET_ON_OFF_OUT_DRV = &HB
    READ_MAX_NUM_STB_INPS = &HE 'Added
    READ_MAX_NUM_STG_INPS = &HF 'Added
    READ_MAX_NUM_CONFIG_INPS = &H10 'Added
    READ_MAX_NUM_ON_OFF_DRV_OUTPS = &H15
    READ_OUT_DRIVER_DIAGS = &H17
    READ_KEY_SW_INP = &H19
    'this is how you were able to lock the key on/off into the on or off position
    KEY_SW_OVERRIDE = &H1A
    SET_BACKLIGHT_CH_ON_OFF = &H23
    READ_MAX_NUM_BACKLIGHT_CHS = &H24
    AUTO_POWER_ON_TEST = &H25
    READ_ANALOG_INPUT = &H2C
    READ_MAX_NUM_ANALOG_VOLT_INPUTS = &H2D
    SET_INT_INDICATOR = &H2E
    READ_MAX_NUM_INT_INDICATORS = &H2F
    READ_INT_BUTTON_STATUS = &H30
    READ_MAX_NUM_INT_BUTTONS = &H31
    TEST_INT_DISPLAY = &H32
    'new for pre 10
    TEST_INT_DISPLAY_PATTERN = &H8032
    READ_INT_BUTTON_STATUS_2 = &H33
    GAUGE_COMMAND_DEFLECTION = &H37
    READ_EOLT_VERSION_ASCII = &H38
    READ_SW_CHECKSUM_VALUE = &H39
    RS232_CAN_MSG_ECHO = &H40
    AUTHORIZE_OBSATO_TEST = &HFF00

    'NEW HARDWARE COMMANDS
    TEST_NVMEM = &HF000
    READ_SM_CAL_TABLE = &HF001
    WRITE_SM_CAL_TABLE = &HF002
    READ_TEMP_SENSOR = &HF003
    WRITE_SER_NUM = &HF004
    WRITE_PART_NUM = &HF005
    READ_SER_NUM = &HF006
    READ_PART_NUM = &HF007
    GAUGE_COMMAND_HI_RES = &HF008
    ENABLE_LCD_HEATER = &HF009
    SET_BACKLIGHT_DIM_LEVEL = &HF00A
    SET_CONTRAST = &HF00B
    SET_LCD_CONTROL_STATE = &HF00C
    SM_CHARACTERIZE_RTZ = &HF00D
    ERASE_NVMEM = &HF00E
    SAVE_DEFAULT_DATA_OEM = &HF00F
    WRITE_HW_ID_1_OEM = &HF010
    WRITE_HW_ID_2_OEM = &HF011
    WRITE_HW_PN_1_OEM = &HF012
    WRITE_HW_PN_2_OEM = &HF013
    WRITE_HW_SN_1_OEM = &HF014
    WRITE_HW_SN_2_OEM = &HF015
    READ_HW_SN_1_OEM = &HF016
    READ_HW_SN_2_OEM = &HF017
    READ_HW_ID_1_OEM = &HF018
    READ_HW_ID_2_OEM = &HF019
    READ_HW_PN_1_OEM = &HF01A
    READ_HW_PN_2_OEM = &HF01B
    WRITE_OEM_SETTING = &HF01C
    ''' <summary>
    ''' Shares &amp;HF01C with WRITE_OEM_SETTING.
    ''' </summary>
    TEST_USB = &HF01C
    READ_RTC = &HF01D
    SET_CONFIG_INPUT_MODE = &HF01E
    TEST_VMEM = &HF01F
    READ_MAX_NUM_ANALOG_RES_INPUTS = &HF030
    READ_ANALOG_RES_INPUT = &HF031
    SET_HEATER_STATE = &HF032
    READ_HEATER_STATE = &HF033
    READ_TIME_OF_DAY = &HF034
    FORMAT_FILE_SYSTEM = &HF035
    'final commands
    FINAL_CAN_MSG_ECHO = &HF040
    FINAL_CAN_MSG_POINTERS = &HF041
    FINAL_CAN_TERMINATE = &HF050
    NULL_COMMAND = &HFFFF

End Enum

''' <summary>
''' UNKNOWN_OR_UNSUPPORTED_COMMAND has the same value as ErrorResponse.NACK, so either name matches
''' a &amp;H43 reply.
''' </summary>
Public Enum EoltResponse
    OK = &H3
    TRANSPORT_PROTOCOL_NA = &H4
    COMMAND_NOT_AUTHORIZED = &H8
    INVALID_IO = &H11
    INVALID_DATA = &H13
    UNKNOWN_OR_UNSUPPORTED_COMMAND = &H43
End Enum

Public Enum ErrorResponse
    NACK = &H43
End Enum

''' <summary>
''' None is 0, the value of any unassigned ProtocolInterface; the rest count up implicitly: PCAN 1,
''' Serial 2, DPA 3.
''' </summary>
Public Enum ProtocolInterface
    None
    PCAN
    Serial
    DPA
End Enum

''' <summary>
''' AIN_FIN is 0 and DIN_FIN is 1 by implicit numbering.
''' </summary>
Public Enum ReadTypeFrequency
    AIN_FIN
    DIN_FIN
End Enum

''' <summary>
''' Members take the implicit values 0 to 5 in the listed order, so reordering them changes their
''' numbers.
''' </summary>
Public Enum ReadTypeAnalogIn
    AIN_VIN
    AIN_RIN
    VBAT
    VLVD
    VTMP
    VREF
End Enum

''' <summary>
''' Values overlap: RIN and VIN_5v are both &amp;H2, and VIN_32V and DIG_STB are both &amp;H1, so a
''' value alone does not identify the member.
''' </summary>
Public Enum InputTypeAnalog
    RIN = &H2
    VIN_3V = &H0
    VIN_5v = &H2
    VIN_32V = &H1
    FIN_5V = &H3
    FIN_32V = &H5
    DIG_STG = &H4
    DIG_STB = &H1
End Enum

Public Enum InputState
    OPEN = &H0
    HIGH = &H1
    LOW = &H2
    NU = &H3
End Enum

''' <summary>
''' Declared As Byte, so every member, including EraseAll at &amp;HFF, fits in one byte.
''' </summary>
Public Enum NvMemEraseType As Byte
    EraseHourmeter = &H0
    EraseCalibrations = &H1
    EraseSerialAndPartNumbers = &H2
    EraseCalAndSerialAndPartNumbers = &H3
    EraseAll = &HFF
End Enum

''' <summary>
''' TEST_RESPONSE and IN_2_IN_EEPROM_RESPONSE share the value 7.
''' </summary>
Public Enum MessageType
    EOLT_TEST_COMMAND = 16
    EOLT_TEST_RESPONSE = 17
    EOMA = 19 'new and unknown
    FILLER_BYTE = &HFF

    EOLT_1ByteResponse = 1
    TEST_RESPONSE = 7
    IN_2_IN_EEPROM_RESPONSE = 7
    IN_3_IN_EEPROM_RESPONSE = 8

End Enum

''' <summary>
''' CTS and DATA share &amp;H1C.
''' </summary>
Public Enum MessagePriority
    STANDARD = &HC
    RTS = &H18
    CTS = &H1C
    DATA = &H1C
End Enum

''' <summary>
''' Four values have two names each: &amp;HD7, &amp;HD9, &amp;HEA and &amp;HEE.
''' </summary>
Public Enum MessageIdentifier
    STANDARD_OBSATO_PROPRIETARY_DDBI = &HD7
    DM_15_PROCEED = &H11
    DM_15_COMPLETE = &H19
    DM_15_NOTSURE = &H1B
    MULTI_PACKET_DATA = &HEB
    MULTI_PACKET_CONTROL = &HEC
    ADDRESS_CLAIM = &HEE
    STANDARD_OBSATO_PROPRIETARY = &HEF
    STANDARD_OBSATO_DM16 = &HD7
    STANDARD_OBSATO_PROPRIETARY_DDBI2 = &HD8   ' USED WITH MAXIMUM_NUM_INT_INDICATORS
    STANDARD_OBSATO_DM14 = &HD9             ' USED WITH ENTERING MEMORY & TESTING
    STANDARD_DDBI_Display_PROPRIETARY = &HFE
    DDBIdisplay_Response = &HFA
    BOOT_LOADER1 = &HEE
    BOOT_LOADER2 = &HEA
    STANDARD_OBSATO_EnterMemmory = &HD9
    STANDARD_CRAP = &HEA
End Enum
End Namespace
