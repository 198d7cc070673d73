' Drives a PCAN channel through the PCAN-Basic library as a CProtocol transport. Initialize
' chooses and opens a channel handle, then starts a background thread that keeps draining the
' inherited send queue through the private Write. WriteMessage calls Write directly, and
' simpleRead takes one frame from the channel and raises Rx. Write, ClearBuffer, FilterMessage,
' reset and Uninitialize all act on the single handle in m_PcanHandle, so Initialize must succeed
' before any of them. reset and Uninitialize stop the send thread, and nothing in the class starts
' it again.
Imports System.Threading

Namespace CommunicationProtocols
Public Class CPcanProtocol
    Inherits CProtocol
#Region "Member Variables"

    ''' <summary>
    ''' Channel names built by FormatChannelName, in the "type channel (XXh)" form that GetDevice
    ''' parses back into a handle.
    ''' </summary>
    Private m_DeviceList As List(Of String)
    ''' <summary>
    ''' Handle of the open channel. It is 0 before Initialize, and during a device-number search it
    ''' holds whichever handle was tried last.
    ''' </summary>
    Private m_PcanHandle As Byte
    ''' <summary>
    ''' Handles that HwRefresh walks; it must be filled before HwRefresh runs.
    ''' </summary>
    Private m_HandlesArray() As Byte

    Private m_AbortFlag As Boolean = False

    Private m_Thread As Thread
    ''' <summary>
    ''' Loop condition for messageHandlerThread. Initialize sets it on success, and reset and
    ''' Uninitialize clear it to end the loop.
    ''' </summary>
    Private m_RunThread As Boolean = False

#End Region

    Public Sub New()
        'CREATE THE CAN BUS THREAD HERE
        m_Thread = New Thread(AddressOf messageHandlerThread)
        m_Thread.IsBackground = True

        ' The base class's field initializer has already created the queue, so this only empties
        ' it.
        m_MessageToSendQueue.Clear()

    End Sub

    ''' <summary>
    ''' Val reads deviceAddress as a decimal number, which selects one of four paths. 81 to 88 (the
    ''' handles &amp;H51 to &amp;H58) open that handle directly. 0 opens the first free channel in
    ''' that range. 1 to 80 and 89 to 254 are taken as a device number to search for, and 255 is
    ''' rejected. Text that Val cannot read gives 0. Values outside 0 to 255 make CByte throw, and
    ''' the Catch turns that into False. Example: "3" searches &amp;H51 to &amp;H58 for the channel
    ''' whose device number is 3.
    ''' </summary>
    Public Overrides Function Initialize(ByVal deviceAddress As String, Optional ByRef Baudrate As Peak.Can.Basic.TPCANBaudrate = Peak.Can.Basic.TPCANBaudrate.PCAN_BAUD_250K) As Boolean
        Dim status As Peak.Can.Basic.TPCANStatus
        Dim dwBuffer As UInt32
        Try
            'INITIALIZES THE PCAN CARD FOR USE
            m_PcanHandle = CByte(Val(deviceAddress))
            'User
            If m_PcanHandle >= 81 AndAlso m_PcanHandle <= 88 Then
                ' On the direct path the caller's Baudrate is used, and the returned status
                ' decides the result after the Try.
                status = Peak.Can.Basic.PCANBasic.Initialize(m_PcanHandle, Baudrate, Peak.Can.Basic.TPCANType.PCAN_TYPE_ISA, Convert.ToUInt32("0011"), Convert.ToUInt16(3))
            Else
                'Auto Initialization
                If m_PcanHandle = 0 Then
                    ' Takes the first handle whose condition query succeeds and reports either
                    ' PCAN_CHANNEL_AVAILABLE or &H3. This path opens it at the fixed 250K rate,
                    ' whatever Baudrate holds.
                    For Handle As Integer = &H51 To &H58
                        'Get the Channel status
                        status = Peak.Can.Basic.PCANBasic.GetValue(CByte(Handle), Peak.Can.Basic.TPCANParameter.PCAN_CHANNEL_CONDITION, dwBuffer, CType(System.Runtime.InteropServices.Marshal.SizeOf(dwBuffer), UInt32))
                        '' Check the value. If the channel can be used, the value tested will
                        'be PCAN_CHANNEL_AVAILABLE(&H1) for "Plug and Play" hardware
                        ' (USB, PC-Card), or PCAN_CHANNEL_OCCUPIED (&H2) if it already is
                        'being used by another process. If the hardware does not support
                        '"Plug and Play", the status returned will be
                        'PCAN_CHANNEL_UNAVAILABLE (0H) if it´s not installed.
                        '
                        If status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK AndAlso (dwBuffer = CUInt(Peak.Can.Basic.PCANBasic.PCAN_CHANNEL_AVAILABLE) OrElse dwBuffer = &H3UI) Then
                            m_PcanHandle = CByte(Handle)
                            status = Peak.Can.Basic.PCANBasic.Initialize(m_PcanHandle, Peak.Can.Basic.TPCANBaudrate.PCAN_BAUD_250K, Peak.Can.Basic.TPCANType.PCAN_TYPE_ISA, Convert.ToUInt32("0100"), Convert.ToUInt16(4))
                            ' Exit Try skips the failure message and carries the Initialize status
                            ' to the check after the Try.
                            Exit Try
                        End If
                    Next

                    ' Reached only when no handle in the range qualified.
                    MsgBox("NO PCAN FOUND")
                    Return False
                ElseIf m_PcanHandle < 255 Then
                    ' Each handle is opened in turn with the caller's Baudrate and asked for its
                    ' device number. A match leaves it open, and a mismatch closes it again before
                    ' the next handle is tried.
                    For Handle As Integer = &H51 To &H58
                        dwBuffer = 0

                        m_PcanHandle = CByte(Handle)
                        status = Peak.Can.Basic.PCANBasic.Initialize(m_PcanHandle, Baudrate, Peak.Can.Basic.TPCANType.PCAN_TYPE_ISA, Convert.ToUInt32("0110"), Convert.ToUInt16(3))
                        If status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK Then
                            'We search for the device with the requested device number
                            '
                            status = Peak.Can.Basic.PCANBasic.GetValue(m_PcanHandle, Peak.Can.Basic.TPCANParameter.PCAN_DEVICE_NUMBER, dwBuffer, CType(System.Runtime.InteropServices.Marshal.SizeOf(dwBuffer), UInt32))
                            'still connected
                            If status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK Then
                                ' Val returns a Double, so the comparison is numeric; "03" and "3"
                                ' both match device number 3.
                                If dwBuffer = Val(deviceAddress) Then
                                    ' Leaves the matched channel open with status OK, which starts
                                    ' the send thread below.
                                    Exit Try
                                Else
                                    'not the device we want to talk to
                                    status = Peak.Can.Basic.PCANBasic.Uninitialize(m_PcanHandle)
                                End If
                            End If
                        End If
                    Next
                    ' No channel carries the requested device number.
                    status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_INITIALIZE
                Else
                    ErrorHandler("Invalid PCAN Address")
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try

        If status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK Then
            m_RunThread = True
            ' A Thread object can be started only once. A second successful Initialize on the same
            ' instance therefore throws here, outside the Try.
            m_Thread.Start()
            Return True
        Else
            ErrorHandler("PCAN Failed to initialize: " + status.ToString())
            Return False
        End If
    End Function

    Public Overrides Function WriteMessage(ByVal messageId As Integer, ByVal message() As Byte) As Boolean
        ' Sends at once on the caller's thread instead of going through the send queue.
        Return Write(messageId, message)

    End Function

    ''' <summary>
    ''' Issues the same library Reset as reset, but leaves the send thread running.
    ''' </summary>
    Public Overrides Function ClearBuffer() As Boolean
        Try
            Dim status As Peak.Can.Basic.TPCANStatus
            status = Peak.Can.Basic.PCANBasic.Reset(m_PcanHandle)

            If status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK Then
                Return True
            Else
                ErrorHandler("PCAN Failed to clear buffer: " + status.ToString())
                Return False
            End If

        Catch ex As Exception
            ErrorHandler("Unhandle PCAN Error: Clearing buffer")
            Return False
        End Try
    End Function

    Public Overrides Function Uninitialize() As Boolean
        ' Clearing the flag ends messageHandlerThread's loop. Join waits up to one second for it,
        ' and the channel is closed afterwards even if the thread is still running.
        m_RunThread = False
        If m_Thread.IsAlive Then m_Thread.Join(1000) 'Time for thread to 'die'

        Try
            Dim status As Peak.Can.Basic.TPCANStatus
            status = Peak.Can.Basic.PCANBasic.Uninitialize(m_PcanHandle)

            If status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK Then
                Return True
            Else
                ErrorHandler("PCAN Failed to Uninitialize: " + status.ToString())
                Return False
            End If

        Catch ex As Exception
            ErrorHandler("Unhandle PCAN Error: Clearing buffer")
            Return False
        End Try
    End Function

    Public Overrides Function reset() As Boolean
        ' Stops the send thread before the library Reset and leaves it stopped, so queued messages
        ' are no longer sent after this.
        m_RunThread = False
        If m_Thread.IsAlive Then m_Thread.Join(1000) 'Time for thread to 'die'

        Try
            Dim status As Peak.Can.Basic.TPCANStatus
            status = Peak.Can.Basic.PCANBasic.Reset(m_PcanHandle)

            If status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK Then
                Return True
            Else
                ErrorHandler("PCAN Failed to reset: " + status.ToString())
                Return False
            End If

        Catch ex As Exception
            ErrorHandler("Unhandle PCAN Error: Clearing buffer")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the channel's message-filter parameter to 0, waits 100 ms, then admits standard ID 0
    ''' and the extended range startRange to endRange. Each step runs only if the one before
    ''' returned OK, and the result is True only when all of them did.
    ''' </summary>
    Public Overrides Function FilterMessage(ByVal messageId As Integer, ByRef startRange As UInteger, ByRef endRange As UInteger) As Boolean
        Dim status As Peak.Can.Basic.TPCANStatus
        Dim Buffer As UInteger = 0

        ' Len of a UInteger is 4, matching the size of Buffer.
        status = Peak.Can.Basic.PCANBasic.SetValue(m_PcanHandle, Peak.Can.Basic.TPCANParameter.PCAN_MESSAGE_FILTER, Buffer, Convert.ToUInt32(Len(Buffer)))
        System.Threading.Thread.Sleep(100)

        'Programmer must set filters in "correct" order
        If (status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK) Then
            ' ID  = 0
            status = Peak.Can.Basic.PCANBasic.FilterMessages(m_PcanHandle, 0, 0, Peak.Can.Basic.TPCANMode.PCAN_MODE_STANDARD)
            If (status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK) Then
                status = Peak.Can.Basic.PCANBasic.FilterMessages(m_PcanHandle, startRange, endRange, Peak.Can.Basic.TPCANMode.PCAN_MODE_EXTENDED)
            End If
        End If

        Return status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK
    End Function

    ''' <summary>
    ''' Sleeps 10 ms and pumps the Windows message queue, so a caller polling in a loop keeps its UI
    ''' responsive, then takes one frame from the receive queue. Only an OK read with exactly 8 data
    ''' bytes raises Rx and returns True. A shorter frame is consumed and dropped, and an error
    ''' status also gives False.
    ''' </summary>
    Public Overrides Function simpleRead(Optional s_timeout As Integer = 8000) As Boolean
        Dim canMsg As New Peak.Can.Basic.TPCANMsg
        Dim returnStatus As Peak.Can.Basic.TPCANStatus
        Thread.Sleep(10)
        System.Windows.Forms.Application.DoEvents()
        returnStatus = Peak.Can.Basic.PCANBasic.Read(m_PcanHandle, canMsg)

        If (returnStatus = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK) AndAlso canMsg.LEN = 8 Then
            RxHandler(canMsg.ID, canMsg.DATA)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies the payload into a new 8-byte array and sends it as an extended-ID frame whose LEN is
    ''' the payload length. A 3-byte message goes out with LEN 3 and the rest of DATA zero. A
    ''' payload over 8 bytes overruns DATA in the copy loop and throws, since nothing here catches
    ''' it. Tx is raised only after the library accepts the frame.
    ''' </summary>
    Private Function Write(ByVal messageId As Integer, ByVal message() As Byte) As Boolean
        Dim canMsg As New Peak.Can.Basic.TPCANMsg
        Dim returnStatus As Peak.Can.Basic.TPCANStatus = Nothing
        Dim data() As Byte = New Byte(7) {}

        ' CUInt throws for a negative messageId.
        canMsg.ID = CUInt(messageId)
        canMsg.MSGTYPE = Peak.Can.Basic.TPCANMessageType.PCAN_MESSAGE_EXTENDED
        canMsg.LEN = CByte(message.Length)
        canMsg.DATA = data

        For a As Integer = 0 To message.Length - 1
            canMsg.DATA(a) = message(a)
        Next

        returnStatus = Peak.Can.Basic.PCANBasic.Write(m_PcanHandle, canMsg)

        If returnStatus = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK Then
            TxHandler(CUInt(messageId), message)
            Return True
        Else
            ErrorHandler("PCAN Failed to write: " + returnStatus.ToString())
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends at most one queued message per call. The lock is held through Write, so code that
    ''' enqueues under the same lock waits for the send to finish.
    ''' </summary>
    Private Sub ProcessSendQueue()
        SyncLock (m_MessageToSendQueue)
            If m_MessageToSendQueue.Count > 0 Then
                Dim temp As CanMessage = m_MessageToSendQueue.Dequeue()
                Write(CInt(temp.Id), temp.data)
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Calls ProcessSendQueue back to back with no sleep, polling the queue until m_RunThread turns
    ''' False.
    ''' </summary>
    Private Sub messageHandlerThread()
        While m_RunThread
            ProcessSendQueue()
        End While
    End Sub

    ''' <summary>
    ''' Rebuilds m_DeviceList from m_HandlesArray. Handles up to &amp;H31 are listed without a
    ''' query, and higher handles are listed only when the channel-condition query returns OK. A
    ''' missing PCANBasic.dll shows a message box and ends the process with exit code -1.
    ''' </summary>
    Private Sub HwRefresh()

        Dim devId As UInteger
        Dim status As Peak.Can.Basic.TPCANStatus

        m_DeviceList.Clear()

        Try
            ' We get the parameters of all PCAN channels being used by this process
            '
            For i As Integer = 0 To m_HandlesArray.Length - 1

                ' Includes All no-Plug&Play Handles
                '
                If m_HandlesArray(i) <= &H31 Then
                    m_DeviceList.Add(FormatChannelName(m_HandlesArray(i)))
                Else

                    'Includes only Plug&Play Handles
                    '
                    status = Peak.Can.Basic.PCANBasic.GetValue(m_HandlesArray(i), Peak.Can.Basic.TPCANParameter.PCAN_CHANNEL_CONDITION, devId, CType(System.Runtime.InteropServices.Marshal.SizeOf(devId), UInt32))
                    ' Only the call's status is tested here, not the condition value returned in
                    ' devId.
                    If status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK Then
                        ' The device is connected
                        m_DeviceList.Add(FormatChannelName(m_HandlesArray(i)))
                    End If
                End If
            Next
        Catch ex As DllNotFoundException
            MessageBox.Show("Unable to find the library: PCANBasic.dll !", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Environment.Exit(-1)
        End Try
    End Sub

    ''' <summary>
    ''' Splits a handle into its high nibble, cast to TPCANDevice, and its low nibble as the channel
    ''' number. Example: &amp;H51 gives 5 and 1 and is formatted as the enum's text for 5, then "1
    ''' (51h)".
    ''' </summary>
    Private Function FormatChannelName(ByVal handle As Byte) As String
        Dim devtype As Peak.Can.Basic.TPCANDevice
        Dim chan As Byte

        ' Gets the owner device and channel for a PCAN-Basic handle
        '
        devtype = CType((handle >> 4), Peak.Can.Basic.TPCANDevice)
        chan = CByte(handle And &HF)

        ' Constructs the PCAN-Basic Channel name and return it
        '
        Return String.Format("{0} {1} ({2:X2}h)", devtype, chan, handle)
    End Function

    ''' <summary>
    ''' Takes the two hex digits after "(" in the first list entry and parses them back into the
    ''' handle, so "... (51h)" gives &amp;H51. The list must hold at least one entry.
    ''' </summary>
    Private Sub GetDevice()
        Dim tmp As String = m_DeviceList(0)
        tmp = tmp.Substring(tmp.IndexOf("("c) + 1, 2)
        m_PcanHandle = Convert.ToByte(tmp, 16)
    End Sub

End Class
End Namespace
