' Carries CAN-style messages over a serial port. WriteMessage frames each message as a 4-byte
' big-endian ID, an optional length byte, the payload and a trailing &HFF. simpleRead collects a
' fixed number of bytes before a deadline and raises Rx with the ID and eight data bytes.
' m_DataBufferLength ties the two together, deciding whether the length byte is written and how
' long a received frame is. Both methods open the port themselves if it is closed, using the
' settings Initialize last applied.
Imports System.Threading

Namespace CommunicationProtocols
Public Class RS232_HAL
    Inherits CProtocol

    Private m_ComPort As String
    Private m_SerialPort As New IO.Ports.SerialPort()

    ''' <summary>
    ''' 12 means 4 ID bytes plus 8 data bytes per received frame. 14 adds a length byte after the ID
    ''' when writing and moves the read data window to start at byte 5.
    ''' </summary>
    Private m_DataBufferLength As Byte = 12

    Public Overrides Function ClearBuffer() As Boolean
        'clear buffer
        m_SerialPort.ReadExisting()
        Return True
    End Function

    Public Overrides Function Initialize(ByVal deviceAddress As String, Optional ByRef Baudrate As Peak.Can.Basic.TPCANBaudrate = Peak.Can.Basic.TPCANBaudrate.PCAN_BAUD_250K) As Boolean
        Try
            'INITIALIZES THE COM PORT
            If m_SerialPort.IsOpen Then
                m_SerialPort.Close()
            End If

            m_ComPort = deviceAddress

            With m_SerialPort
                .PortName = deviceAddress
                ' The PCAN baud enum's integer value is given to the port as its bit rate, so the
                ' value passed must be one the serial port accepts.
                .BaudRate = CType(Baudrate, Integer)
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Handshake = IO.Ports.Handshake.None
                .DtrEnable = False
                .RtsEnable = False
                .Open()
            End With

            Return True
        Catch ex As Exception
            ErrorHandler("Unhandled Error. Initializing ComPort: " + m_ComPort)
            Return False
        End Try

    End Function

    Public Overrides Function reset() As Boolean
        Return True
    End Function

    Public Overrides Function Uninitialize() As Boolean
        'CLOSES THE COMPORT

        Try
            m_SerialPort.Close()
            Return True
        Catch ex As Exception

            ErrorHandler("Error RS232 closeport: " + ex.ToString())
            Return False

        End Try
    End Function

    ''' <summary>
    ''' The serial link has no filter. The result is the unassigned status compared with
    ''' PCAN_ERROR_OK.
    ''' </summary>
    Public Overrides Function FilterMessage(ByVal messageId As Integer, ByRef startRange As UInteger, ByRef endRange As UInteger) As Boolean
        Dim status As Peak.Can.Basic.TPCANStatus

        Return status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK
    End Function

    Public Overrides Function WriteMessage(ByVal messageId As Integer, ByVal message() As Byte) As Boolean

        ' 0 means not yet set. The first write then fixes it at 4 plus the payload length, e.g. 12
        ' for an 8-byte payload.
        If m_DataBufferLength = 0 Then
            m_DataBufferLength = CByte(4 + message.Length)
        End If

        Dim buffer As New List(Of Byte)
        Dim byteBuffer() As Byte = BitConverter.GetBytes(messageId)

        Try
            If Not m_SerialPort.IsOpen Then
                m_SerialPort.Open()
            End If
            ' Stale input is dropped before sending, so the next simpleRead sees only bytes that
            ' arrive after this write.
            ClearBuffer()
            ' BitConverter returns the ID's bytes in machine order. Taking index 3 first sends the
            ' most significant byte first on a little-endian machine, so &H18EF0010 goes out as 18
            ' EF 00 10.
            buffer.Add(byteBuffer(3))
            buffer.Add(byteBuffer(2))
            buffer.Add(byteBuffer(1))
            buffer.Add(byteBuffer(0))

            'if the buffer is 14 long then a length bit is required
            If m_DataBufferLength = 14 Then
                buffer.Add(CByte(message.Length))
            End If

            For a = 0 To message.Length - 1
                buffer.Add(message(a))
            Next
            buffer.Add(CByte(&HFF))
            m_SerialPort.Write(buffer.ToArray, 0, buffer.Count)

            TxHandler(CType(messageId, UInt32), message)

            Return True
        Catch ex As Exception
            ErrorHandler("Unhandled ComPort Error: " + ex.ToString())
            Return False
        End Try
    End Function

    Public Overrides Function simpleRead(Optional s_Timeout As Integer = 8000) As Boolean
        Dim canId As UInt32
        Dim canData() As Byte
        Dim canBuf(m_DataBufferLength - 1) As Byte
        Dim s_time As Date

        ' One deadline covers the whole frame, not each byte. Once it passes the method returns
        ' False, and bytes already read are lost.
        s_time = Now.AddMilliseconds(s_Timeout)
        If Not m_SerialPort.IsOpen Then
            m_SerialPort.Open()
        End If

        System.Threading.Thread.Sleep(10)

        'The data stream here assumes an 4 byte ID and the rest are data bytes to equal a total 
        ' of 12 bytes
        For a = 0 To canBuf.Length - 1
            If Now > s_time Then
                Return False
            End If
            While m_SerialPort.BytesToRead = 0
                If Now > s_time Then
                    Return False
                End If
                System.Windows.Forms.Application.DoEvents()
                Thread.Sleep(10)
            End While
            canBuf(a) = CType(m_SerialPort.ReadByte(), Byte)

        Next

        ' Rebuilds the ID most significant byte first, e.g. bytes 18 EF 00 10 give &H18EF0010.
        canId = (CUInt(canBuf(0))) * &H100 * &H100 * &H100 + (CInt(canBuf(1))) * &H100 * &H100 + (CInt(canBuf(2))) * &H100 + CInt(canBuf(3))

        ' With 14, byte 4 is skipped as the length byte and the data comes from bytes 5 to 12;
        ' otherwise the data is bytes 4 to 11. The copy always takes 8 bytes, so a buffer length
        ' below 12 throws here.
        If m_DataBufferLength = 14 Then
            ReDim canData(7)
            Array.Copy(canBuf, 5, canData, 0, 8)
        Else
            ReDim canData(7)
            Array.Copy(canBuf, 4, canData, 0, 8)

        End If

        RxHandler(canId, canData)

        Return True


    End Function

End Class
End Namespace
