' Stand-in for the J1939 gauge, the device at the other end of the PCAN adapter's bus. It keeps its
' memory areas and answers galvoRio's DM14/DM16 memory access from them, announces itself with its
' address claim every 10 ms, and stores what boot-loader frames carry into its program memory.
Imports Peak.Can.Basic

Public Class StandInGauge
    ''' <summary>
    ''' The gauge's J1939 source address.
    ''' </summary>
    Public Const Address As Byte = &H17
    ''' <summary>
    ''' The J1939 NAME sent with the address claim; bytes 0 to 2 carry the identity number.
    ''' </summary>
    Public ReadOnly Name As Byte() = {&H12, &H34, &HA5, &H0, &H0, &H82, &H0, &H80}

    ''' <summary>
    ''' Memory areas by pointer extension: 0 information (software version bytes 0-3, part number
    ''' 4-6, table version 7), 1 parameter list, 2 SPN records and analog tables, 3 splash.
    ''' </summary>
    Public ReadOnly Memory As New Dictionary(Of Byte, Byte()) From {
        {0, New Byte() {4, 3, 2, 1, 56, 34, 12, 3, 0, 0, 0, 0, 0, 0}},
        {1, New Byte(&H14) {}},
        {2, New Byte(&H7FF) {}},
        {3, New Byte(&H2FF) {}}}

    ''' <summary>
    ''' What the boot loader has stored, by address.
    ''' </summary>
    Public ReadOnly ProgramMemory As New Dictionary(Of UInteger, Byte)

    ''' <summary>
    ''' False takes the gauge off the bus: it neither hears nor sends.
    ''' </summary>
    Public Property OnBus As Boolean = True

    ''' <summary>
    ''' True makes the gauge refuse the data of every memory write.
    ''' </summary>
    Public Property WriteProtected As Boolean

    Private Const DM14 As Byte = &HD9, DM15 As Byte = &HD8, DM16 As Byte = &HD7, BOOT_LOADER As Byte = &HEA
    Private Const READ_COMMAND As Byte = &H13, WRITE_COMMAND As Byte = &H15
    Private Const PROCEED As Byte = &H11, COMPLETE As Byte = &H19, NACK As Byte = &H43

    Private nextClaim As DateTime
    ''' <summary>
    ''' The area and address of the write request whose data is awaited; Nothing without one.
    ''' </summary>
    Private pendingWrite As Integer()

    ''' <summary>
    ''' What the gauge sends of its own accord by the time given: its address claim, every 10 ms.
    ''' </summary>
    Public Function Poll(now As DateTime) As List(Of TPCANMsg)
        Dim frames As New List(Of TPCANMsg)
        If OnBus AndAlso now >= nextClaim Then
            frames.Add(Frame(&H18EEFF00UI Or Address, Name))
            nextClaim = now.AddMilliseconds(10)
        End If
        Return frames
    End Function

    ''' <summary>
    ''' Hears one frame from the bus and returns the gauge's answers.
    ''' </summary>
    Public Function Receive(id As UInteger, data As Byte()) As List(Of TPCANMsg)
        Dim answers As New List(Of TPCANMsg)
        Dim pf As Byte = CByte((id >> 16) And &HFF), da As Byte = CByte((id >> 8) And &HFF), sa As Byte = CByte(id And &HFF)
        If Not OnBus OrElse (da <> Address AndAlso da <> &HFF) Then Return answers
        Select Case pf
            Case DM14
                Dim area As Byte = data(5), addr As Integer = data(2) Or (CInt(data(3)) << 8)
                Dim known As Boolean = (data(1) = READ_COMMAND OrElse (data(1) = WRITE_COMMAND AndAlso area <> 0)) AndAlso
                    Memory.ContainsKey(area) AndAlso addr + 7 <= Memory(area).Length
                If Not known Then
                    answers.Add(Reply(DM15, sa, {7, NACK}))
                    Return answers
                End If
                pendingWrite = If(data(1) = WRITE_COMMAND, {area, addr}, Nothing)
                Dim row(7) As Byte
                row(0) = 7
                Array.Copy(Memory(area), addr, row, 1, 7)
                answers.Add(Reply(DM15, sa, {7, PROCEED}))
                answers.Add(Reply(DM16, sa, row))
            Case DM16
                If pendingWrite Is Nothing OrElse WriteProtected Then
                    answers.Add(Reply(DM15, sa, {7, NACK}))
                Else
                    Array.Copy(data, 1, Memory(CByte(pendingWrite(0))), pendingWrite(1), 7)
                    pendingWrite = Nothing
                    answers.Add(Reply(DM15, sa, {7, COMPLETE}))
                End If
            Case BOOT_LOADER
                ' Bytes 0-3 are where the data goes (most significant first), the rest the data.
                Dim target As UInteger = (CUInt(data(0)) << 24) Or (CUInt(data(1)) << 16) Or (CUInt(data(2)) << 8) Or data(3)
                For i = 4 To data.Length - 1
                    ProgramMemory(target + CUInt(i - 4)) = data(i)
                Next
        End Select
        Return answers
    End Function

    Private Function Reply(pf As Byte, destination As Byte, bytes As Byte()) As TPCANMsg
        Dim data As Byte() = {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
        Array.Copy(bytes, data, bytes.Length)
        Return Frame(&H18000000UI Or (CUInt(pf) << 16) Or (CUInt(destination) << 8) Or Address, data)
    End Function

    Private Shared Function Frame(id As UInteger, data As Byte()) As TPCANMsg
        Return New TPCANMsg With {.ID = id, .MSGTYPE = TPCANMessageType.PCAN_MESSAGE_EXTENDED, .LEN = 8, .DATA = CType(data.Clone(), Byte())}
    End Function
End Class
