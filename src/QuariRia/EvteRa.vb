' Drives a device over a CAN link through a pluggable transport. Initialize picks a PCAN or serial
' CProtocol, and that protocol's Rx event fills the rxData queue, which read() drains, so the
' request/response methods send with m_Protocol.WriteMessage and then pull replies one frame at a
' time through read. Frame identifiers are 29-bit values whose PDU-format byte is byte 2 of
' BitConverter.GetBytes(id), and most receive paths dispatch on that byte. The message IDs stay
' zero until buildMessageIds runs from WaitForAddressClaim, SetupAnalog or the address setters, so
' Initialize and then one of those must come before sending. Payloads over eight bytes use an
' RTS/CTS/end-of-message handshake in both directions.
Imports System.Text.RegularExpressions
Imports galvoRio.CommunicationProtocols.CProtocol
Namespace QuariRia
Public Class EvteRa
    ''' <summary>
    ''' Milliseconds. read() always hands this class constant to simpleRead, whatever wait its
    ''' caller asked for; it also bounds each packet wait in ProcessMultiPacketMessage and the whole
    ''' of ReadDMRMessage.
    ''' </summary>
    Public Const TIMEOUT = 8000
    ''' <summary>
    ''' Created in InitializeInterface; every send, buffer clear and ID build goes through it, so
    ''' any call before a successful Initialize hits Nothing.
    ''' </summary>
    Dim m_Protocol As galvoRio.CommunicationProtocols.CProtocol
    Dim m_ProtocolInterface As ProtocolInterface
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' CanBusId
    '' Source Address & Destination Address
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private m_ServerSourceAddress As Integer = &HFA        '' Source address (default=FA)
    ''' <summary>
    ''' Public field: assigning it directly skips buildMessageIds, unlike the DestinationAddress
    ''' property, so the stored IDs keep the old destination until something rebuilds them.
    ''' </summary>
    Public m_ClientDestinationAddress As Integer = &H17    ''Destination address (default=17)
    Const BROADCAST_SOURCE_ADDRESS = &HFF           ''  used when multi message and fill space is required.
    Const PGN = 61184
    ''' <summary>
    ''' Milliseconds slept in every polling loop here.
    ''' </summary>
    Const POLL_INTERVAL = 10

    ''' <summary>
    ''' Used as the source byte (low byte) of the two display IDs in buildMessageIds.
    ''' </summary>
    Const CLIENT_SOURCE_ADDRESS = &HC8
    Dim StartSourceAddress As UInt32 = 0

    ''' <summary>
    ''' Filled by RxHandler from the protocol's Rx event and emptied only by read(), oldest frame
    ''' first; it is created in Initialize before the transport is hooked up.
    ''' </summary>
    Dim rxData As Queue(Of CanMessage)

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' MESSAGE_ID
    '' server id = 0 x FA                           (default)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Dim MESSAGE_ID_MULTI_PACKET_EOMA As UInt32
    ''' <summary>
    ''' These IDs hold zero until buildMessageIds fills them from the addresses and the protocol's
    ''' StartSourceAddress and CanTool.
    ''' </summary>
    Dim MESSAGE_ID_MULTI_PACKET_DATA As UInt32
    Dim MESSAGE_ID_MULTI_PACKET_CTS As UInt32
    Dim CLIENT_MESSAGE_ID_MULTI_PACKET_RTS As UInt32
    Dim MESSAGE_ID_ADDRESS_CLAIM As UInt32
    Dim MESSAGE_ID_STANDARDDDBI As UInt32
    Dim MESSAGE_ID_STANDARD As UInt32
    Dim MESSAGE_ID_MULTI_PACKET_RTS As UInt32
    Dim MESSAGE_ID_DDBI_ENTERMEMMORY As UInt32
    Dim MESSAGE_ID_MEMORY_RESPONSE As UInt32
    Dim MESSADE_ID_BIN_DATA_TRANSFER As UInt32
    Dim MESSAGE_ID_DDBI_Display_AnalogIN As UInt32
    Dim MESSAGE_ID_Diplay_Message As UInt32
    Dim MESSAGE_ID_DispalyDDBI_ENTERMEMMORY As UInt32
    Dim MESSAGE_ID_ADDRESS_CLAIM_Programmed As UInt32
    ''' <summary>
    ''' Overwritten on each WriteCommandDirect call from the caller's hex header, not built by
    ''' buildMessageIds.
    ''' </summary>
    Dim MESSAGE_ID_DirectDDBIWrite As Integer = 0
    Dim MESSAGE_ID_BootLoader1 As UInt32
    Dim MESSAGE_ID_BootLoader2 As UInt32
    Dim MESSAGE_ID_DISPLAY_EPROM As UInt32


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' CanBusData
    '' Message Type
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    
    Dim m_MessageType_Command As Byte = &H9A
    ''' <summary>
    ''' The property setters below change these fields, but WriteCommand compares replies with
    ''' MessageType.EOLT_TEST_RESPONSE directly, so only the RTS, CTS, EOMA and filler fields affect
    ''' framing.
    ''' </summary>
    Dim m_MessageType_Response As Byte = MessageType.EOLT_TEST_RESPONSE
    Dim m_MessageType_EOMA As Byte = MessageType.EOMA
    Dim m_MessageType_FillerByte As Byte = MessageType.FILLER_BYTE
    Dim m_MessageType_RTS As Byte = &H10
    Dim m_MessageType_CTS As Byte = &H11


    Public Event ErrorEvent(ByVal ErrorMessage As String)
    ''' <summary>
    ''' Raised after the frame is queued, on whatever thread the protocol raises Rx, so handlers see
    ''' every frame even when no read() consumes it.
    ''' </summary>
    Public Event RX(ByVal MsgId As UInt32, ByVal MsgData() As Byte)
    Public Event TX(ByVal MsgId As UInt32, ByVal MsgData() As Byte)

    ''' <summary>
    ''' The queue is built before the transport, so RxHandler already has a queue when frames start
    ''' arriving; any exception, including one from the transport, comes back as False.
    ''' </summary>
    Public Function Initialize(ByVal protocolInterface As ProtocolInterface, ByVal deviceAddress As String, Optional ByVal Baudratesetting As Integer = 0) As Boolean
        Try
            rxData = New Queue(Of CanMessage)
            m_ProtocolInterface = protocolInterface
            Return InitializeInterface(deviceAddress, Baudratesetting)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Both transport cases attach the same three handlers before calling the protocol's
    ''' Initialize, so frames and errors raised during start-up are already relayed; an interface
    ''' value with no Case returns the Boolean default, False.
    ''' </summary>
    Private Function InitializeInterface(ByVal deviceAddress As String, ByVal Baudratesetting As Integer) As Boolean
        ' Other PCAN settings than 125, 250 and 500, including the default 0, keep 250 kbit/s; the
        ' serial path gets the value unchanged.
        Dim btr As Peak.Can.Basic.TPCANBaudrate = Peak.Can.Basic.TPCANBaudrate.PCAN_BAUD_250K
        Select Case m_ProtocolInterface
            Case ProtocolInterface.None
                Return False
            Case ProtocolInterface.PCAN
                If Baudratesetting = 125 Then
                    btr = Peak.Can.Basic.TPCANBaudrate.PCAN_BAUD_125K
                ElseIf Baudratesetting = 250 Then
                    btr = Peak.Can.Basic.TPCANBaudrate.PCAN_BAUD_250K
                ElseIf Baudratesetting = 500 Then
                    btr = Peak.Can.Basic.TPCANBaudrate.PCAN_BAUD_500K
                End If
                m_Protocol = New galvoRio.CommunicationProtocols.CPcanProtocol
                AddHandler m_Protocol.Rx, AddressOf RxHandler
                AddHandler m_Protocol.Tx, AddressOf TxHandler
                AddHandler m_Protocol.ErrorEvent, AddressOf ErrorHandler
                Return m_Protocol.Initialize(deviceAddress, btr)

            Case ProtocolInterface.Serial
                m_Protocol = New galvoRio.CommunicationProtocols.RS232_HAL
                AddHandler m_Protocol.Rx, AddressOf RxHandler
                AddHandler m_Protocol.Tx, AddressOf TxHandler
                AddHandler m_Protocol.ErrorEvent, AddressOf ErrorHandler
                Return m_Protocol.Initialize(deviceAddress, Baudratesetting)
        End Select
    End Function

    ''' <summary>
    ''' Pumps UI messages for about 200 ms in 10 ms steps before closing the transport, which lets
    ''' handlers and UI work already queued run first.
    ''' </summary>
    Public Function Uninitialize() As Boolean
        Dim WaitTime As DateTime
        Dim Status As Boolean = False
        WaitTime = Now.AddMilliseconds(200)
     
            Do
                Application.DoEvents()
                Threading.Thread.Sleep(POLL_INTERVAL)
            Loop Until Now > WaitTime
        Try
            If m_Protocol IsNot Nothing Then
                ' Status marks failure, so the result is True when no protocol exists, when its
                ' Uninitialize succeeds, or when it throws, since the exception is swallowed with
                ' Status still False.
                If m_Protocol.Uninitialize = False Then Status = True
            End If
        Catch ex As Exception
        End Try
        Return Not Status
    End Function
    ''' <summary>
    ''' Follows the same pattern as Uninitialize, for the protocol reset, except that an exception
    ''' gives False.
    ''' </summary>
    Public Function reset() As Boolean
        Dim WaitTime As DateTime
        Dim Status As Boolean = False
        WaitTime = Now.AddMilliseconds(200)

        Do
            Application.DoEvents()
            Threading.Thread.Sleep(POLL_INTERVAL)
        Loop Until Now > WaitTime
        Try
            If m_Protocol IsNot Nothing Then
                If m_Protocol.reset = False Then Status = True
            End If
        Catch ex As Exception
            Status = True
        End Try
        Return Not Status
    End Function

    Public Function Configuration(ByVal config() As String) As Boolean
        ' Passes the strings straight to the transport, so Initialize must have succeeded first.
        Return m_Protocol.Configuration(config)
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' Handles a new recived message
    '' The Rx event of the CProtocol-Class is handled here
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub RxHandler(ByVal MsgId As UInt32, ByVal MsgData() As Byte)
        Dim rxMsg As New CanMessage
        rxMsg.Id = MsgId
        rxMsg.data = MsgData
        rxData.Enqueue(rxMsg)
        RaiseEvent RX(MsgId, MsgData)
    End Sub
    Private Sub TxHandler(ByVal MsgId As UInt32, ByVal MsgData() As Byte)
        RaiseEvent TX(MsgId, MsgData)
    End Sub
    Private Sub ErrorHandler(ByVal ErrorMessage As String)
        RaiseEvent ErrorEvent(ErrorMessage)
    End Sub


    ''' <summary>
    ''' Returns the claimant's address as two hex digits followed by a six-digit serial, or "Fail"
    ''' after s_Timeout ms; a zero or negative s_Timeout waits with no overall limit, and each read
    ''' inside may itself wait up to s_Timeout.
    ''' </summary>
    Public Function WaitForAddressClaim(ByVal s_Timeout As Integer) As String
        Dim MsgId As UInt32 = 0
        Dim MsgData(7) As Byte
        Dim wStartTime As DateTime = Now

        Dim byteHexBinaryString As String
     
     
        ' Flushes the transport so the wait starts from new traffic; rxData is a private field of
        ' this class, so frames already queued there are still read first.
        m_Protocol.ClearBuffer()

        While True

            ' A failed read leaves the last ID, which matched nothing, so the wait goes on.
            read(MsgId, MsgData, s_Timeout)
            If MsgId = MESSAGE_ID_ADDRESS_CLAIM Then
                Exit While
            ElseIf MsgId = MESSAGE_ID_ADDRESS_CLAIM_Programmed Then
                Exit While
            ElseIf MsgId > 200000000 And MsgId <> &H18FEFC00 Then
                Exit While
            End If

            If s_Timeout > 0 AndAlso wStartTime.AddMilliseconds(s_Timeout) < Now Then
                Return "Fail"
            End If
            Threading.Thread.Sleep(POLL_INTERVAL)
        End While


        ' Takes the low byte of the ID as the source address. Example: 0x18EEFF17 becomes
        ' "18eeff17", Mid(…,7,2) gives "17", so StartSourceAddress = 23, and buildMessageIds then
        ' bases the DDBI IDs on that address.
        m_Protocol.StartSourceAddress = Convert.ToInt32(Mid(Convert.ToString(MsgId, 16).PadLeft(8, "0"), 7, 2), 16)
        buildMessageIds()
        ' The serial is the low five bits of byte 2, then byte 1, then byte 0, which makes 21
        ' bits. Example: bytes {07, 3A, E5}: E5 is "11100101", Substring(3,5) is "00101", which is
        ' 5 or "05", so the serial is "053a07" (lowercase hex).
        Dim binaryString As String = Convert.ToString(MsgData(2), 2).PadLeft(8, "0"c)
        Dim firstFiveBits As String = binaryString.Substring(3, 5)
        ' Convert the five bits to hex
        Dim firstFiveBitsinInt As Integer = Convert.ToInt32(firstFiveBits, 2)
        Dim hexvalue As String = Convert.ToString(firstFiveBitsinInt, 16).PadLeft(2, "0"c)
        Dim hexvalue1 As String = Convert.ToString(MsgData(1), 16).PadLeft(2, "0"c)
        Dim hexvalue2 As String = Convert.ToString(MsgData(0), 16).PadLeft(2, "0"c)
        m_Protocol.sSerialString = hexvalue + hexvalue1 + hexvalue2
        ' With address 23 and the serial above, the result is "17053a07".
        byteHexBinaryString = Convert.ToString(m_Protocol.StartSourceAddress, 16).PadLeft(2, "0"c)

        Return byteHexBinaryString + m_Protocol.sSerialString

    End Function
    ''' <summary>
    ''' Skips the claim wait by fixing the start address at 23 (0x17), then rebuilds the IDs that
    ''' depend on it.
    ''' </summary>
    Public Function SetupAnalog() As Boolean
        m_Protocol.StartSourceAddress = 23
        buildMessageIds()
        Return True
    End Function
    Private Function ReadCommandDDBI_DM14(ByVal commandData As Byte(), ByRef returnDataBuffer As Byte(), ByRef DM15Return As String) As Boolean
        Dim tryCount As Integer = 0

        Dim statusBuffer As Byte() = New Byte(7) {}
        m_Protocol.ClearBuffer()
        If m_Protocol.WriteMessage(MESSAGE_ID_DDBI_ENTERMEMMORY, commandData) = False Then Return False
        While True
            Threading.Thread.Sleep(POLL_INTERVAL)
            If statusBuffer(0) <> &H11 Then
            Else
                If statusBuffer(1) <> Convert.ToInt32(DM15Return, 16) Then
                Else
                    If statusBuffer(0) <> commandData(0) Then
                    Else
                        returnDataBuffer = statusBuffer
                        DM15Return = "19"
                        If statusBuffer(0) <> &H11 Then
                        Else
                            If statusBuffer(1) <> Convert.ToInt32(DM15Return, 16) Then
                            Else

                                Return True
                            End If
                        End If
                    End If
                End If
            End If

            tryCount += 1
            If tryCount > 2 OrElse statusBuffer(1) = ErrorResponse.NACK Then
                Return False
            End If
        End While
    End Function

    ''' <summary>
    ''' Resends the frame on each pass, up to three passes, and accepts a DM15 reply whose byte 0 is
    ''' 0x07 or 0xE5 and whose byte 1 is either the hex value in DM15Return ("19" means 0x19) or
    ''' 0xFE. The fourth argument selects this public overload; the three-argument one below is a
    ''' separate private method.
    ''' </summary>
    Public Function WriteCommandDDBI_DM16(ByVal commandData As Byte(), ByRef returnDataBuffer As Byte(), ByRef DM15Return As String, ByVal EOTEST_RESPONSE As Byte) As Boolean
        Dim SerialString As String = String.Empty
        Dim tryCount As Integer = 0

        Dim statusBuffer As Byte() = New Byte(7) {}

        m_Protocol.ClearBuffer()
        While True
            If m_Protocol.WriteMessage(MESSAGE_ID_STANDARDDDBI, commandData) = False Then Return False
            Threading.Thread.Sleep(POLL_INTERVAL)

            If ReadDM15Message(SerialString, statusBuffer) = False Then
            ElseIf statusBuffer(0) <> &H7 AndAlso statusBuffer(0) <> &HE5 Then
            ElseIf statusBuffer(1) <> Convert.ToInt32(DM15Return, 16) AndAlso statusBuffer(1) <> &HFE Then
            Else
                returnDataBuffer = statusBuffer
                Return True
            End If

            tryCount += 1
            If tryCount > 2 OrElse statusBuffer(1) = ErrorResponse.NACK Then
                Return False
            End If

        End While
    End Function
    Public Function ClearMyBuffer() As Boolean
        ' Clears only the transport's buffer; rxData keeps any frames RxHandler has already
        ' queued.
        m_Protocol.ClearBuffer()
        Return True
    End Function
    ''' <summary>
    ''' Sends one frame and returns without reading a reply, so returnDataBuffer comes back as
    ''' passed.
    ''' </summary>
    Private Function WriteCommandDirect(ByVal HeaderData As String, ByVal commandData As Byte(), ByRef returnDataBuffer As Byte()) As Boolean
        If m_Protocol IsNot Nothing Then
            m_Protocol.ClearBuffer()
            ' HeaderData holds eight hex digits packed big-endian into the ID. Example: "18EF17FA"
            ' gives 0x18<<24 + 0xEF<<16 + 0x17<<8 + 0xFA = 0x18EF17FA.
            MESSAGE_ID_DirectDDBIWrite = (Convert.ToInt32(Mid(HeaderData, 1, 2), 16) << 24) + (Convert.ToInt32(Mid(HeaderData, 3, 2), 16) << 16) + (Convert.ToInt32(Mid(HeaderData, 5, 2), 16) << 8) + Convert.ToInt32(Mid(HeaderData, 7, 2), 16)
            If m_Protocol.WriteMessage(MESSAGE_ID_DirectDDBIWrite, commandData) = False Then
                Return False
            End If

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sends a command and waits for a matching test response. commandData must have at least four
    ''' bytes, because bytes 2 and 3 must come back echoed in the reply. additionaltimeoutwait
    ''' applies only to the single-frame path.
    ''' </summary>
    Private Function WriteCommand(ByVal commandData As Byte(), ByRef returnDataBuffer As Byte(), Optional ByVal additionaltimeoutwait As Integer = 0) As Boolean
        Dim returnID As Integer
        Dim tryCount As Integer = 0
        Dim statusBuffer As Byte() = New Byte(7) {}

        m_Protocol.ClearBuffer()
        If commandData.Length > 8 Then
            Dim totalln As Integer

            Dim totalmsgs As Integer
            Dim PGNbytes As Byte()

            Dim rtsData As Byte()

            PGNbytes = BitConverter.GetBytes(PGN)
            totalln = commandData.Length
            ' Seven payload bytes per data packet. Example: 20 bytes give Ceiling(20/7) = 3
            ' packets, so the RTS carries length 20 in byte 1 and 3 in both byte 3 (total) and
            ' byte 4 (packets per CTS); the length must fit in one byte.
            totalmsgs = Math.Ceiling(commandData.Length / 7)
            rtsData = New Byte(7) {}
            rtsData(0) = m_MessageType_RTS
            rtsData(1) = totalln
            rtsData(2) = &H0
            rtsData(3) = totalmsgs
            rtsData(4) = totalmsgs
            ' BitConverter gives PGN 61184 little-endian as {00, EF, 00, 00}, so bytes 5..7 become
            ' 00 EF 00.
            rtsData(5) = PGNbytes(2)
            rtsData(6) = PGNbytes(1)
            rtsData(7) = PGNbytes(0)



            m_Protocol.ClearBuffer()
            m_Protocol.WriteMessage(MESSAGE_ID_MULTI_PACKET_RTS, rtsData)
            ' The reply must be a CTS granting exactly totalmsgs packets, with 0xFF in bytes 3 and
            ' 4 and the same PGN bytes; the ID it came on is not checked.
            If read(returnID, statusBuffer, TIMEOUT) = False Then Return False

            If statusBuffer(0) <> m_MessageType_CTS Then
                Return False
            End If
            If statusBuffer(1) <> totalmsgs Then
                Return False
            End If
            Dim msgsofar As Byte = statusBuffer(2)
            If statusBuffer(3) <> &HFF Then
                Return False
            End If
            If statusBuffer(4) <> &HFF Then
                Return False
            End If
            If statusBuffer(5) <> PGNbytes(2) Then
                Return False
            End If

            If statusBuffer(6) <> PGNbytes(1) Then
                Return False
            End If
            If statusBuffer(7) <> PGNbytes(0) Then
                Return False
            End If
            Dim packet As Byte
            Dim placeindex As Byte
            ' Each data frame carries its sequence number in byte 0. In the 20-byte example,
            ' packet 3 holds command bytes 14..19 and then one 0xFF at slot 7, because index 20 is
            ' past the end.
            For packet = 1 To totalmsgs
                rtsData(0) = packet
                For placeindex = 0 To 6
                    If (placeindex + (7 * (packet - 1))) > (commandData.Length - 1) Then
                        rtsData(placeindex + 1) = &HFF
                    Else
                        rtsData(placeindex + 1) = commandData(placeindex + (7 * (packet - 1)))
                    End If
                Next
                m_Protocol.WriteMessage(MESSAGE_ID_MULTI_PACKET_DATA, rtsData)
            Next
        Else
            ' Single-frame commands are sent once; the loop below only reads again, it never
            ' resends.
            m_Protocol.WriteMessage(MESSAGE_ID_STANDARD, commandData)
            tryCount = 0
            Threading.Thread.Sleep(additionaltimeoutwait)

        End If
        While True

            Threading.Thread.Sleep(POLL_INTERVAL)
            If ReadMessage(statusBuffer) = False Then

            ElseIf statusBuffer(0) = m_MessageType_EOMA Then
                Continue While

            ElseIf statusBuffer(0) <> MessageType.EOLT_TEST_RESPONSE Then
                ' Any reply that is read but does not match ends the call at once with False, with
                ' no retry.
                Return False
            ElseIf statusBuffer(1) <> EoltResponse.OK Then
                Return False
            ElseIf statusBuffer(2) <> commandData(2) Then
                Return False
            ElseIf statusBuffer(3) <> commandData(3) Then
                Return False
            Else
                returnDataBuffer = statusBuffer
                Return True
            End If

            tryCount += 1
            If tryCount > 4 OrElse statusBuffer(1) = ErrorResponse.NACK Then
                Return False
            End If
            Threading.Thread.Sleep(20)
        End While
    End Function


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' Multi packet messages are used to send more than 8Byte 
    '' The message requires some responses from the client device
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function ProcessMultiPacketMessage(ByRef data() As Byte) As Boolean
        Dim totalByteCount As Byte = data(1)
        Dim totalMsgCount As Byte = data(3)
        Dim rtsMsgCount As Byte = data(4)
        Dim PGNBytes() As Byte = {data(5), data(6), data(7)}
        Dim currMsgCount As UInt32


        ' This exact 8-byte RTS pattern is refused before any CTS is sent.
        If data(0) = &HFF AndAlso _
            data(1) = &H3 AndAlso _
            data(2) = &HFF AndAlso _
            data(3) = &HFF AndAlso _
            data(4) = &HFF AndAlso _
            data(5) = &H0 AndAlso _
            data(6) = &HF1 AndAlso _
            data(7) = &H0 Then Return False

        Dim headerData() As Byte = New Byte(7) {}

        'Send CTS
        Dim ctsData() As Byte = New Byte(7) {}
        ctsData(0) = m_MessageType_CTS
        ' The first CTS grants as many packets as the sender's byte 4 allows and asks to start at
        ' packet 1, echoing the PGN bytes in the order they arrived.
        ctsData(1) = rtsMsgCount
        ctsData(2) = &H1
        ctsData(3) = &H0
        ctsData(4) = &H0
        ctsData(5) = PGNBytes(0)
        ctsData(6) = PGNBytes(1)
        ctsData(7) = PGNBytes(2)
        m_Protocol.WriteMessage(MESSAGE_ID_MULTI_PACKET_CTS, ctsData)

        Dim packetData As List(Of Byte) = New List(Of Byte)

        'Receive all packets
        For packet As Integer = 1 To totalMsgCount Step 1

            ' Other traffic is read past: packets come as data transfer (PF 0xEB) and an abort as
            ' connection management (PF 0xEC), both within TIMEOUT.
            Dim wDeadline As DateTime = Now.AddMilliseconds(TIMEOUT)
            Do
                ' Each packet gets its own TIMEOUT deadline; frames with other PDU formats are
                ' skipped rather than failing the transfer.
                If read(currMsgCount, headerData, TIMEOUT) = False OrElse Now > wDeadline Then
                    Return False
                End If
            Loop Until BitConverter.GetBytes(currMsgCount)(2) = MessageIdentifier.MULTI_PACKET_DATA OrElse BitConverter.GetBytes(currMsgCount)(2) = MessageIdentifier.MULTI_PACKET_CONTROL

            ' A control frame with this exact payload stops the transfer with False, and no EOMA
            ' is sent.
            If headerData(0) = &HFF AndAlso _
               headerData(1) = &H3 AndAlso _
               headerData(2) = &HFF AndAlso _
               headerData(3) = &HFF AndAlso _
               headerData(4) = &HFF AndAlso _
               headerData(5) = &H0 AndAlso _
               headerData(6) = &HEF AndAlso _
               headerData(7) = &H0 Then Return False


            ' Byte 0 (the sequence number) is dropped and is not checked, so packets are appended
            ' in arrival order, seven bytes each.
            For byteInPacket As Integer = 1 To headerData.Length - 1
                packetData.Add(headerData(byteInPacket))
            Next
            'Send next CTS for next group of data
            If packet Mod rtsMsgCount = 0 Then
                If packet <> totalMsgCount Then
                    ctsData(0) = m_MessageType_CTS
                    If (totalMsgCount - packet > rtsMsgCount) Then
                        ctsData(1) = rtsMsgCount
                    Else
                        ctsData(1) = totalMsgCount - packet
                    End If
                    ctsData(2) = packet + 1
                    ctsData(3) = m_MessageType_FillerByte
                    ctsData(4) = m_MessageType_FillerByte
                    ctsData(5) = PGNBytes(0)
                    ctsData(6) = PGNBytes(1)
                    ctsData(7) = PGNBytes(2)
                    m_Protocol.WriteMessage(MESSAGE_ID_MULTI_PACKET_CTS, ctsData)
                End If
            End If
        Next

        ' Send Message complete response
        ctsData(0) = m_MessageType_EOMA
        ' The count is 7 × totalMsgCount, trailing fill included; for example, 2 packets report
        ' and return 14 bytes even when the RTS announced 10.
        ctsData(1) = packetData.Count
        ctsData(2) = 0
        ctsData(3) = totalMsgCount
        ctsData(4) = m_MessageType_FillerByte
        ctsData(5) = PGNBytes(0)
        ctsData(6) = PGNBytes(1)
        ctsData(7) = PGNBytes(2)
        m_Protocol.WriteMessage(MESSAGE_ID_MULTI_PACKET_EOMA, ctsData)

        Array.Resize(data, packetData.Count - 1)
        ' data is ByRef, so ReadMessage's buffer now holds the reassembled payload instead of the
        ' RTS frame.
        data = packetData.ToArray
        Return True
    End Function

    ''' <summary>
    ''' Waits for a DM15 frame (PF 0xD8) and discards the others. Frames with PF 0xFE or 0 count
    ''' toward the limit of 3, and so does a failed read, which gives ID 0. On success ReadReturnID
    ''' is "d8".
    ''' </summary>
    Private Function ReadDM15Message(ByRef ReadReturnID As String, ByRef dataBuffer As Byte()) As Boolean
        Dim responseByte As Integer
        Dim byteBuffer As Byte() = New Byte(4) {}
        Dim bufferData As Byte() = New Byte(7) {}
        Dim tryCount As Integer
        Do
            responseByte = 0
            ' Each try may wait up to TIMEOUT and is followed by 15 ms; frames with any PDU format
            ' other than D8, FE or 0 are skipped without using a try, so only those limit the
            ' loop.
            read(responseByte, bufferData, TIMEOUT)
            Threading.Thread.Sleep(15)
            byteBuffer = BitConverter.GetBytes(responseByte)
            If byteBuffer(2) = &HFE Or byteBuffer(2) = 0 Then
                tryCount = tryCount + 1
                If tryCount = 3 Then
                    Return False
                End If
            End If
        Loop Until byteBuffer(2) = &HD8
        dataBuffer = bufferData
        ReadReturnID = Convert.ToString(byteBuffer(2), 16)
        Return True
    End Function
    ''' <summary>
    ''' Waits for a frame whose PDU format is STANDARD_OBSATO_DM16, with the same three-strike rule
    ''' as ReadDM15Message plus one TIMEOUT deadline over the whole wait.
    ''' </summary>
    Private Function ReadDMRMessage(ByRef ReadReturnID As String, ByRef dataBuffer As Byte()) As Boolean
        Dim responseByte As Integer
        Dim byteBuffer As Byte() = New Byte(4) {}
        Dim bufferData As Byte() = New Byte(7) {}
        Dim tryCount As Integer
        Dim wDeadline As DateTime
        wDeadline = Now.AddMilliseconds(TIMEOUT)
        Do
            ' responseByte is not reset, so a failed read keeps the previous frame's ID; it counts
            ' as a strike only if that ID's PDU format was FE or 0.
            read(responseByte, bufferData, TIMEOUT)
            byteBuffer = BitConverter.GetBytes(responseByte)
            If byteBuffer(2) = &HFE Or byteBuffer(2) = 0 Then
                tryCount = tryCount + 1
                If tryCount = 3 Then

                    Return False
                End If
            End If
            If Now > wDeadline Then
                ' When the deadline passes, the caller's buffer is zeroed in place and the ID
                ' string is emptied before returning False.
                Array.Clear(dataBuffer, 0, dataBuffer.Length)
                ReadReturnID = ""
                Return False
            End If
        Loop Until byteBuffer(2) = MessageIdentifier.STANDARD_OBSATO_DM16

        dataBuffer = bufferData
        ReadReturnID = Convert.ToString(byteBuffer(2), 16)
        Return True
    End Function

    ''' <summary>
    ''' Dispatches on the PF byte of the received ID. 0xEB and 0xEF frames are copied out, and 0xEC
    ''' frames starting with the RTS type are reassembled first. Any other PF returns False and
    ''' leaves dataBuffer as it was.
    ''' </summary>
    Private Function ReadMessage(ByRef dataBuffer As Byte()) As Boolean

        Dim responseByte As Integer
        Dim byteBuffer As Byte() = New Byte(4) {}
        Dim bufferData As Byte() = New Byte(7) {}

        If read(responseByte, bufferData, TIMEOUT) = False Then
            Return False
        End If
        byteBuffer = BitConverter.GetBytes(responseByte)
        Select Case byteBuffer(2)
            Case MessageIdentifier.MULTI_PACKET_DATA, MessageIdentifier.STANDARD_OBSATO_PROPRIETARY
                dataBuffer = bufferData
            ' Control frames other than RTS, such as the device's own EOMA, are passed through
            ' unchanged, which is how WriteCommand gets to see and skip them.
            Case MessageIdentifier.MULTI_PACKET_CONTROL
                If bufferData(0) = m_MessageType_RTS Then    'RTS
                    If ProcessMultiPacketMessage(bufferData) = False Then
                        Return False
                    End If
                End If
                dataBuffer = bufferData
            Case Else
                Return False
        End Select
        Return True
    End Function


    ''' <summary>
    ''' The parameter shadows the class constant: simpleRead always gets EvteRa.TIMEOUT, while the
    ''' queue wait uses the caller's value. The loop runs at least once, so a zero wait still checks
    ''' the queue one time after the 10 ms sleep.
    ''' </summary>
    Private Function read(ByRef readId As Integer, ByRef readMsg As Byte(), ByVal TIMEOUT As Integer) As Boolean

        Dim wStartTime As DateTime = Now.AddMilliseconds(TIMEOUT)
        Dim rxMessage As CanMessage = New CanMessage

        ' If the transport reports no frame, the call returns False and leaves readId and readMsg
        ' untouched; callers rely on this (WaitForAddressClaim, ReadDMRMessage).
        If m_Protocol.simpleRead(EvteRa.TIMEOUT) = False Then Return False

        Threading.Thread.Sleep(POLL_INTERVAL)
        Do
            Application.DoEvents()
            If Threading.Thread.VolatileRead(rxData.Count) > 0 Then
                SyncLock rxData
                    ' Frames come out oldest first, so frames queued before a ClearBuffer call are
                    ' returned ahead of newer ones.
                    rxMessage = rxData.Dequeue()
                    readId = rxMessage.Id
                    readMsg = rxMessage.data
                    Return True
                End SyncLock
            End If
        Loop Until Now > wStartTime
        Return False
    End Function

    ''' <summary>
    ''' An endValue of 0 filters a single ID, startValue to startValue; filterType is never
    ''' assigned, so the transport always gets 0. The result is a Boolean boxed as Object.
    ''' </summary>
    Public Function setFilter(ByVal startValue As UInt32, Optional ByVal endValue As UInt32 = 0) As Object
        Dim filterType As Integer
        If endValue = 0 Then
            endValue = startValue
        End If
        If Not m_Protocol.FilterMessage(filterType, startValue, endValue) Then
            Return False
        Else
            Return True
        End If
    End Function

   
    Public Property SourceAddress() As Byte
        Get
            Return CType(m_ServerSourceAddress, Byte)
        End Get
        Set(ByVal value As Byte)
            ' The setter rebuilds every ID, so the new address takes effect at once; that rebuild
            ' reads m_Protocol, so Initialize must come first.
            Me.m_ServerSourceAddress = value
            buildMessageIds()
        End Set
    End Property

    Public Property DestinationAddress() As Byte
        Get
            Return CType(m_ClientDestinationAddress, Byte)
        End Get
        Set(ByVal value As Byte)
            Me.m_ClientDestinationAddress = value
            buildMessageIds()
        End Set
    End Property

    Public Property MessageType_Command() As Byte
        Get
            Return m_MessageType_Command
        End Get
        Set(ByVal value As Byte)
            m_MessageType_Command = value
        End Set
    End Property

    Public Property MessageType_Response() As Byte
        Get
            Return m_MessageType_Response
        End Get
        Set(ByVal value As Byte)
            m_MessageType_Response = value
        End Set
    End Property

    Public Property MessageType_EOMA() As Byte
        Get
            Return m_MessageType_EOMA
        End Get
        Set(ByVal value As Byte)
            m_MessageType_EOMA = value
        End Set
    End Property

    Public Property MessageType_FillerByte() As Byte
        Get
            Return m_MessageType_FillerByte
        End Get
        Set(ByVal value As Byte)
            m_MessageType_FillerByte = value
        End Set
    End Property

    ''' <summary>
    ''' Changes the byte WriteCommand puts first in its RTS and the byte ReadMessage checks to
    ''' decide whether to reassemble a control frame.
    ''' </summary>
    Public Property MessageType_RTS() As Byte
        Get
            Return m_MessageType_RTS
        End Get
        Set(ByVal value As Byte)
            m_MessageType_RTS = value
        End Set
    End Property

    ''' <summary>
    ''' Changes the byte WriteCommand expects first in the device's CTS and the byte
    ''' ProcessMultiPacketMessage puts first in the CTS frames it sends.
    ''' </summary>
    Public Property MessageType_CTS() As Byte
        Get
            Return m_MessageType_CTS
        End Get
        Set(ByVal value As Byte)
            m_MessageType_CTS = value
        End Set
    End Property

    ''' <summary>
    ''' IDs follow priority|PF|destination|source. With the defaults (destination 0x17, source
    ''' 0xFA), MESSAGE_ID_STANDARD = 0x0CEF0000 + 0x1700 + 0xFA = 0x0CEF17FA. The client RTS swaps
    ''' the two address bytes, and the EOMA and CTS IDs come out identical.
    ''' </summary>
    Private Sub buildMessageIds()
        MESSAGE_ID_STANDARD = &HCEF0000 + (m_ClientDestinationAddress * &H100) + m_ServerSourceAddress
        MESSAGE_ID_MULTI_PACKET_RTS = &H18EC0000 + (m_ClientDestinationAddress * &H100) + m_ServerSourceAddress
        MESSAGE_ID_MULTI_PACKET_EOMA = &H1CEC0000 + (m_ClientDestinationAddress * &H100) + m_ServerSourceAddress
        MESSAGE_ID_MULTI_PACKET_DATA = &H1CEB0000 + (m_ClientDestinationAddress * &H100) + m_ServerSourceAddress
        MESSAGE_ID_MULTI_PACKET_CTS = &H1CEC0000 + (m_ClientDestinationAddress * &H100) + m_ServerSourceAddress

        CLIENT_MESSAGE_ID_MULTI_PACKET_RTS = &H18EC0000 + (m_ServerSourceAddress * &H100) + m_ClientDestinationAddress

        MESSAGE_ID_ADDRESS_CLAIM = &H18EEFF00 + m_ClientDestinationAddress
        ' The DDBI IDs put the claimed start address in the destination byte and the protocol's
        ' CanTool in the source byte. Example: start 0x17 gives 0x18D717 followed by the CanTool
        ' byte.
        MESSAGE_ID_STANDARDDDBI = &H18D70000 + (m_Protocol.StartSourceAddress << 8) + m_Protocol.CanTool
        MESSAGE_ID_DDBI_ENTERMEMMORY = &H18D90000 + (m_Protocol.StartSourceAddress << 8) + m_Protocol.CanTool
        ' These three use this class's own StartSourceAddress field, not
        ' m_Protocol.StartSourceAddress; no code in this class changes that field from 0.
        MESSAGE_ID_DispalyDDBI_ENTERMEMMORY = &H18FF0000 + (StartSourceAddress << 8) + m_Protocol.CanTool
        MESSAGE_ID_DDBI_Display_AnalogIN = &H18FE0000 + (StartSourceAddress << 8) + CLIENT_SOURCE_ADDRESS
        MESSAGE_ID_Diplay_Message = &H18FE0000 + (StartSourceAddress << 8) + CLIENT_SOURCE_ADDRESS
        MESSAGE_ID_ADDRESS_CLAIM_Programmed = &H1CEEFF00 + m_Protocol.CanTool
        MESSAGE_ID_BootLoader1 = &H18EEFF00 + (m_ServerSourceAddress)
        MESSAGE_ID_BootLoader2 = &H18EAFF00 + (m_ServerSourceAddress)

    End Sub

    ''' <summary>
    ''' Message is a hex string with two characters per byte, so "A1B2" gives {0xA1, 0xB2};
    ''' HeaderData forms the ID as described for WriteCommandDirect.
    ''' </summary>
    Public Function DirectDDBIWrite(ByVal HeaderData As String, ByVal Message As String) As Boolean
        Dim DM14Commanddata As Byte()
        Dim returnData As Byte()
        Dim Messagelen As Integer
        Messagelen = Message.Count / 2
        ReDim DM14Commanddata(Messagelen - 1)
        returnData = New Byte(7) {}
        For i = 0 To Messagelen - 1
            DM14Commanddata(i) = Convert.ToInt32(Mid(Message, (i * 2) + 1, 2), 16)
        Next
        If WriteCommandDirect(HeaderData, DM14Commanddata, returnData) = False Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' On each of up to three passes it resends the DM14 frame, waits 15 ms, needs one DM15 frame
    ''' and then one DM16-format frame, and returns the latter as 16 lowercase hex characters; for
    ''' example, {01, AB, …} starts "01ab…".
    ''' </summary>
    Public Function WriteCommandDM14(ByVal commandData() As Byte, ByRef returnDataBuffer As String, ByRef DM15Return As String, ByVal EOLT_TEST_RESPONSE As Byte) As Boolean
        Dim SerialString As String = String.Empty

        Dim tryCount As Integer = 0
        Dim DM15Buffer As Byte() = New Byte(7) {}

        m_Protocol.ClearBuffer()
        While True


            m_Protocol.WriteMessage(MESSAGE_ID_DDBI_ENTERMEMMORY, commandData)
            Threading.Thread.Sleep(15)
            If ReadDM15Message(SerialString, DM15Buffer) = False Then

            Else

                Threading.Thread.Sleep(15)

                If ReadDMRMessage(SerialString, DM15Buffer) = False Then
                Else
                    returnDataBuffer = String.Empty
                    For index As Integer = 0 To 7
                        returnDataBuffer += Convert.ToString(DM15Buffer(index), 16).PadLeft(2, "0")

                    Next

                    Return True

                End If
            End If
            tryCount += 1
            ' DM15Buffer holds the last frame either reader stored, so the NACK check looks at
            ' that frame's byte 1.
            If tryCount > 2 OrElse DM15Buffer(1) = ErrorResponse.NACK Then
                Return False
            End If
        End While
    End Function


    Public Function WriteCommandDM14WG(ByVal commandData() As Byte, ByRef returnDataBuffer As String, ByRef DM15Return As String, ByVal EOLT_TEST_RESPONSE As Byte) As Boolean

        Dim SerialString As String = String.Empty
        Dim tryCount As Integer = 0
        Dim trycount2 As Byte = 0
        Dim DM15Buffer As Byte() = New Byte(7) {}
        m_Protocol.ClearBuffer()
        While True
            m_Protocol.WriteMessage(MESSAGE_ID_DDBI_ENTERMEMMORY, commandData)
            trycount2 = 0
            ' Drains DM15 replies until a read fails; none, or 15 successful reads in a row, count
            ' as a failed attempt.
            Do While ReadDM15Message(SerialString, DM15Buffer) = True AndAlso trycount2 < 15
                trycount2 += 1
            Loop
            If trycount2 = 15 OrElse trycount2 = 0 Then
            Else
                trycount2 = 0
                Threading.Thread.Sleep(15)

                ' The DM16-format replies are drained the same way; success needs at least one but
                ' fewer than 15 reads, and the string is built from DM15Buffer as it stands when
                ' this loop stops.
                Do While ReadDMRMessage(SerialString, DM15Buffer) = True AndAlso trycount2 < 15
                    trycount2 += 1

                Loop
                If trycount2 <> 15 AndAlso trycount2 > 0 Then
                    trycount2 = 0
                    returnDataBuffer = String.Empty
                    For index As Integer = 0 To 7
                        returnDataBuffer += Convert.ToString(DM15Buffer(index), 16).PadLeft(2, "0")

                    Next
                    Return True
                End If
            End If

            tryCount += 1
            If tryCount > 2 OrElse DM15Buffer(1) = ErrorResponse.NACK Then
                Return False
            End If
        End While
    End Function
End Class
#Region "DM16 Message"
Partial Public Class EvteRa
    ''' <summary>
    ''' Pads Message with 'F' to 14 hex characters (7 bytes) and puts MessageLength in byte 0.
    ''' Example: length 3 with "0A0B0C" sends {03, 0A, 0B, 0C, FF, FF, FF, FF}; characters past the
    ''' fourteenth are ignored.
    ''' </summary>
    Public Function WriteDM16Message(ByVal MessageLength As Byte, ByVal Message As String, ByVal EOLT_TEST_RESPONSE As Byte) As Boolean
        Dim DM16Buffer As Byte()

        Dim DM16Commanddata As Byte()
        Dim DM15Returnedstring As String
        Message = Message.PadRight(14, "F")
        DM16Commanddata = New Byte(7) {}

        DM16Buffer = New Byte(7) {}

        ' The reply's byte 1 must be 0x19 (or 0xFE) for WriteCommandDDBI_DM16 to accept it.
        DM15Returnedstring = "19"
        DM16Commanddata(0) = MessageLength
        DM16Commanddata(1) = Convert.ToInt32(Mid(Message, 1, 2), 16)
        DM16Commanddata(2) = Convert.ToInt32(Mid(Message, 3, 2), 16)

        DM16Commanddata(3) = Convert.ToInt32(Mid(Message, 5, 2), 16)
        DM16Commanddata(4) = Convert.ToInt32(Mid(Message, 7, 2), 16)
        DM16Commanddata(5) = Convert.ToInt32(Mid(Message, 9, 2), 16)
        DM16Commanddata(6) = Convert.ToInt32(Mid(Message, 11, 2), 16)
        DM16Commanddata(7) = Convert.ToInt32(Mid(Message, 13, 2), 16)
        ' Four arguments, so this reaches the public overload, which resends and reads DM15
        ' replies.
        If WriteCommandDDBI_DM16(DM16Commanddata, DM16Buffer, DM15Returnedstring, EOLT_TEST_RESPONSE) = False Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Function WriteCommandDDBI_DM16(ByVal commandData As Byte(), ByRef returnDataBuffer As Byte(), ByRef DM15Return As String) As Boolean

        Dim tryCount As Integer = 0

        Dim statusBuffer As Byte() = New Byte(7) {}

        m_Protocol.ClearBuffer()
        If m_Protocol.WriteMessage(MESSAGE_ID_STANDARDDDBI, commandData) = False Then    Return False
        While True


            If statusBuffer(0) <> &H7 Then

            Else
                If statusBuffer(1) <> Convert.ToInt32(DM15Return, 16) Then
                Else

                    returnDataBuffer = statusBuffer
                    Return True

                End If
            End If

            tryCount += 1
            If tryCount > 2 OrElse statusBuffer(1) = ErrorResponse.NACK Then
                Return False
            End If
            ' The wait between passes grows with byte 0: 6 ms per unit, so a length of 10 waits 60
            ' ms.
            Threading.Thread.Sleep(commandData(0) * 6)
        End While
    End Function
    ''' <summary>
    ''' Broadcasts a request from the fixed ID 0x18EAFFFA (PF 0xEA, destination 0xFF, source 0xFA),
    ''' which does not follow the SourceAddress property; the requested PGN in bytes 0..2, low byte
    ''' first, is 00 EE 00. WaitForAddressClaim then collects the replies.
    ''' </summary>
    Public Function RequestAddressClaim() As Boolean
        Dim PGNbytes As Byte()
        Dim messageData(7) As Byte

        PGNbytes = BitConverter.GetBytes(&HEE)
        messageData(0) = &H0
        messageData(1) = PGNbytes(0)
        messageData(2) = &H0
        messageData(3) = &H0
        messageData(4) = &H0
        messageData(5) = &H0
        messageData(6) = &H0
        messageData(7) = &H0
        Return m_Protocol.WriteMessage(&H18EAFFFA, messageData)
    End Function
End Class
#End Region
End Namespace
