' Stand-in for PEAK's PCAN-Basic .NET API (namespace Peak.Can.Basic), which is not served here and
' needs a PCAN adapter. It holds only the calls galvoRio makes. Channels &H51 to &H58 open onto one
' simulated bus, and the stand-in gauge (StandInGauge.vb) is the other node on it.
Namespace Peak.Can.Basic

    Public Enum TPCANStatus As UInteger
        PCAN_ERROR_OK = &H0
        PCAN_ERROR_QRCVEMPTY = &H20
        PCAN_ERROR_ILLHW = &H1400
        PCAN_ERROR_ILLPARAMTYPE = &H4000
        PCAN_ERROR_INITIALIZE = &H4000000
    End Enum

    Public Enum TPCANBaudrate As UShort
        PCAN_BAUD_500K = &H1C
        PCAN_BAUD_250K = &H11C
        PCAN_BAUD_125K = &H31C
    End Enum

    Public Enum TPCANType As Byte
        PCAN_TYPE_ISA = &H1
    End Enum

    Public Enum TPCANDevice As Byte
        PCAN_USB = &H5
    End Enum

    Public Enum TPCANParameter As Byte
        PCAN_DEVICE_NUMBER = &H1
        PCAN_MESSAGE_FILTER = &H4
        PCAN_CHANNEL_CONDITION = &HD
    End Enum

    Public Enum TPCANMode As Byte
        PCAN_MODE_STANDARD = &H0
        PCAN_MODE_EXTENDED = &H2
    End Enum

    Public Enum TPCANMessageType As Byte
        PCAN_MESSAGE_STANDARD = &H0
        PCAN_MESSAGE_EXTENDED = &H2
    End Enum

    Public Structure TPCANMsg
        Public ID As UInteger
        Public MSGTYPE As TPCANMessageType
        Public LEN As Byte
        Public DATA As Byte()
    End Structure

    Public NotInheritable Class PCANBasic
        Public Const PCAN_CHANNEL_AVAILABLE As UInteger = &H1
        Public Const PCAN_CHANNEL_OCCUPIED As UInteger = &H2

        ''' <summary>
        ''' The gauge on the bus that every channel opens onto.
        ''' </summary>
        Public Shared ReadOnly Gauge As New StandInGauge

        Private Class Channel
            Public Baudrate As TPCANBaudrate
            Public ReadOnly Received As New Queue(Of TPCANMsg)
            ''' <summary>
            ''' Accepted ID ranges; Nothing while the filter is fully open.
            ''' </summary>
            Public Filters As List(Of UInteger())
        End Class

        Private Shared ReadOnly Channels As New Dictionary(Of Byte, Channel)

        ''' <summary>
        ''' The bit rate the bus was last opened with, as the adapter would report it.
        ''' </summary>
        Public Shared ReadOnly Property LastBaudrate As TPCANBaudrate

        Public Shared Function Initialize(ByVal Channel As Byte, ByVal Btr0Btr1 As TPCANBaudrate, ByVal HwType As TPCANType, ByVal IOPort As UInteger, ByVal Interrupt As UShort) As TPCANStatus
            SyncLock Channels
                If Channel < &H51 OrElse Channel > &H58 Then Return TPCANStatus.PCAN_ERROR_ILLHW
                If Channels.ContainsKey(Channel) Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
                Channels(Channel) = New Channel With {.Baudrate = Btr0Btr1}
                _LastBaudrate = Btr0Btr1
                Return TPCANStatus.PCAN_ERROR_OK
            End SyncLock
        End Function

        Public Shared Function Uninitialize(ByVal Channel As Byte) As TPCANStatus
            SyncLock Channels
                Return If(Channels.Remove(Channel), TPCANStatus.PCAN_ERROR_OK, TPCANStatus.PCAN_ERROR_INITIALIZE)
            End SyncLock
        End Function

        ''' <summary>
        ''' Empties the channel's receive queue.
        ''' </summary>
        Public Shared Function Reset(ByVal Channel As Byte) As TPCANStatus
            SyncLock Channels
                If Not Channels.ContainsKey(Channel) Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
                Channels(Channel).Received.Clear()
                Return TPCANStatus.PCAN_ERROR_OK
            End SyncLock
        End Function

        Public Shared Function GetValue(ByVal Channel As Byte, ByVal Parameter As TPCANParameter, ByRef Buffer As UInteger, ByVal BufferLength As UInteger) As TPCANStatus
            SyncLock Channels
                Select Case Parameter
                    Case TPCANParameter.PCAN_CHANNEL_CONDITION
                        Buffer = If(Channels.ContainsKey(Channel), PCAN_CHANNEL_OCCUPIED, PCAN_CHANNEL_AVAILABLE)
                    Case TPCANParameter.PCAN_DEVICE_NUMBER
                        If Not Channels.ContainsKey(Channel) Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
                        Buffer = Channel And &HFUI
                    Case Else
                        Return TPCANStatus.PCAN_ERROR_ILLPARAMTYPE
                End Select
                Return TPCANStatus.PCAN_ERROR_OK
            End SyncLock
        End Function

        ''' <summary>
        ''' Only the message filter can be set: 0 closes it, so that no frame passes until
        ''' FilterMessages opens a range.
        ''' </summary>
        Public Shared Function SetValue(ByVal Channel As Byte, ByVal Parameter As TPCANParameter, ByRef Buffer As UInteger, ByVal BufferLength As UInteger) As TPCANStatus
            SyncLock Channels
                If Not Channels.ContainsKey(Channel) Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
                If Parameter <> TPCANParameter.PCAN_MESSAGE_FILTER Then Return TPCANStatus.PCAN_ERROR_ILLPARAMTYPE
                Channels(Channel).Filters = If(Buffer = 0, New List(Of UInteger()), Nothing)
                Return TPCANStatus.PCAN_ERROR_OK
            End SyncLock
        End Function

        Public Shared Function FilterMessages(ByVal Channel As Byte, ByVal FromID As UInteger, ByVal ToID As UInteger, ByVal Mode As TPCANMode) As TPCANStatus
            SyncLock Channels
                If Not Channels.ContainsKey(Channel) Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
                With Channels(Channel)
                    If .Filters IsNot Nothing Then .Filters.Add({FromID, ToID})
                End With
                Return TPCANStatus.PCAN_ERROR_OK
            End SyncLock
        End Function

        ''' <summary>
        ''' Takes the oldest received frame. The gauge is given the chance to send what is due
        ''' first, as it would have while the adapter was not being read.
        ''' </summary>
        Public Shared Function Read(ByVal Channel As Byte, ByRef MessageBuffer As TPCANMsg) As TPCANStatus
            SyncLock Channels
                If Not Channels.ContainsKey(Channel) Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
                Deliver(Gauge.Poll(DateTime.Now))
                With Channels(Channel).Received
                    If .Count = 0 Then Return TPCANStatus.PCAN_ERROR_QRCVEMPTY
                    MessageBuffer = .Dequeue()
                End With
                Return TPCANStatus.PCAN_ERROR_OK
            End SyncLock
        End Function

        ''' <summary>
        ''' Puts the frame on the bus; the gauge's answers reach every open channel.
        ''' </summary>
        Public Shared Function Write(ByVal Channel As Byte, ByRef MessageBuffer As TPCANMsg) As TPCANStatus
            SyncLock Channels
                If Not Channels.ContainsKey(Channel) Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
                Dim data(MessageBuffer.LEN - 1) As Byte
                Array.Copy(MessageBuffer.DATA, data, data.Length)
                Deliver(Gauge.Receive(MessageBuffer.ID, data))
                Return TPCANStatus.PCAN_ERROR_OK
            End SyncLock
        End Function

        Private Shared Sub Deliver(frames As IEnumerable(Of TPCANMsg))
            For Each frame As TPCANMsg In frames
                For Each c As Channel In Channels.Values
                    If c.Filters Is Nothing OrElse c.Filters.Exists(Function(r) frame.ID >= r(0) AndAlso frame.ID <= r(1)) Then
                        c.Received.Enqueue(frame)
                    End If
                Next
            Next
        End Sub
    End Class
End Namespace
