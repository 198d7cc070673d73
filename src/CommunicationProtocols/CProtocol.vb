' Defines the abstract transport contract that the PCAN and serial classes implement, so callers
' can drive either one through the same Initialize, WriteMessage, simpleRead and Uninitialize
' calls. Received frames, sent frames and error texts reach callers only as the Rx, Tx and
' ErrorEvent events, which subclasses raise through RxHandler, TxHandler and ErrorHandler. A
' protected send queue of CanMessage values is kept here for subclasses to use.
Namespace CommunicationProtocols
Public MustInherit Class CProtocol

    Public StartSourceAddress As Integer = 0
    Public CanTool As Integer = 0
    Public sSerialString As String = String.Empty

    Public Event Rx(ByVal MsgId As UInteger, ByVal MsgData() As Byte)
    Public Event Tx(ByVal MsgId As UInteger, ByVal MsgData() As Byte)
    Public Event ErrorEvent(ByVal ErrorMessage As String)

    ''' <summary>
    ''' The PCAN class drains this queue on its send thread while holding a SyncLock on the queue
    ''' object.
    ''' </summary>
    Protected m_MessageToSendQueue As New Queue(Of CanMessage)
    Public Structure CanMessage
        Public Id As UInteger
        Public data() As Byte
    End Structure

    Public MustOverride Function Initialize(ByVal deviceAddress As String, Optional ByRef Baudrate As Peak.Can.Basic.TPCANBaudrate = Peak.Can.Basic.TPCANBaudrate.PCAN_BAUD_250K) As Boolean
    Public MustOverride Function WriteMessage(ByVal messageId As Integer, ByVal message() As Byte) As Boolean
    Public MustOverride Function ClearBuffer() As Boolean
    Public MustOverride Function Uninitialize() As Boolean
    Public MustOverride Function reset() As Boolean
    Public MustOverride Function FilterMessage(ByVal messageId As Integer, ByRef FromID As UInteger, ByRef ToID As UInteger) As Boolean

    ''' <summary>
    ''' The default accepts any configuration and returns True; simpleRead below likewise returns
    ''' True unless a subclass overrides it.
    ''' </summary>
    Public Overridable Function Configuration(config() As String) As Boolean
        Return True
    End Function

    Sub RxHandler(ByVal id As UInteger, ByVal data() As Byte)
        RaiseEvent Rx(id, data)
    End Sub
    Sub TxHandler(ByVal id As UInteger, ByVal data() As Byte)
        RaiseEvent Tx(id, data)
    End Sub
    Sub ErrorHandler(ByVal errorMessage As String)
        RaiseEvent ErrorEvent(errorMessage)
    End Sub

    Public Overridable Function simpleRead(Optional s_Timeout As Integer = 8000) As Boolean
        Return True
    End Function

End Class
End Namespace
