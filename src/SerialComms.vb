' Frames and unframes ASCII messages on a serial port. A background thread created in the
' constructor reads bytes one at a time. A manual-reset event gates it: Start sets the event and
' Stop clears it. The thread collects each STX…ETX frame in a working buffer, then copies it to an
' output buffer and raises a ready flag. Read takes that copy under the same lock, strips STX, the
' checksum characters and ETX, and checks the two-hex-digit checksum, while Send builds the same
' frame for writing.
Option Strict On
Option Explicit On
Class SerialComms
    Implements IDisposable

    ' To detect redundant calls
    Private disposedValue As Boolean = False

    Private WithEvents Port As IO.Ports.SerialPort

    Private m_ProcessThread As System.Threading.Thread
    ''' <summary>
    ''' While this event is unset, the reader thread blocks in WaitOne, so no bytes are read until
    ''' Start is called.
    ''' </summary>
    Private m_RequestRun As System.Threading.EventWaitHandle

    Private m_RunThread As Boolean
    ''' <summary>
    ''' ProcessThread fills this working buffer; m_ReadBufferOut holds the last complete frame for
    ''' Read.
    ''' </summary>
    Private m_ReadBuffer() As Byte
    Private m_ReadBufferIdx As Integer = 0
    Private m_ReadBufferOut() As Byte

    Private m_RxMessageAvailable As Boolean = False
    Private m_MaxMessageLength As Integer

    Private m_Lock As Object

    ''' <summary>
    ''' Read timeout in milliseconds. It bounds how long ReadByte blocks, so the reader rechecks
    ''' m_RunThread at least this often, and Stop waits this long.
    ''' </summary>
    Private Const m_ClosePeriod As Integer = 150

    Private Const STX As Byte = 2
    Private Const ETX As Byte = 3

    Friend Sub New(ByVal ePort As enumPort, ByVal BaudRate As Integer, ByVal StopBits As IO.Ports.StopBits, ByVal MaxMessageLength As UInt16)


        ' Open COM port

        Port = New IO.Ports.SerialPort

        Select Case ePort
            Case enumPort.Main
                Port.PortName = "COM2" 'Only change this is we really change the port assignments
            Case enumPort.Safety
                Port.PortName = "COM1" 'Only change this is we really change the port assignments
            Case enumPort.Aux
                Port.PortName = "COM3" 'Only change this is we really change the port assignments
            Case Else
                Throw New InvalidConfiguration("Invalid Port")
        End Select

        Port.BaudRate = BaudRate
        Port.StopBits = StopBits
        Port.ReadTimeout = m_ClosePeriod

        ' Room for STX, the payload, two checksum characters and ETX. With MaxMessageLength 10,
        ' the buffer holds 14 bytes.
        ReDim m_ReadBuffer(MaxMessageLength - 1 + 4)

        ReDim m_ReadBufferOut(MaxMessageLength - 1 + 4)

        m_ReadBufferIdx = 0

        m_MaxMessageLength = MaxMessageLength

        m_Lock = New Object

        Dim ts As New System.Threading.ThreadStart(AddressOf Me.ProcessThread)
        m_ProcessThread = New System.Threading.Thread(ts)
        m_ProcessThread.IsBackground = False
        m_ProcessThread.Priority = Threading.ThreadPriority.Normal
        m_RequestRun = New Threading.EventWaitHandle(False, Threading.EventResetMode.ManualReset)
        m_RunThread = True
        ' The thread starts before the port opens, but it waits on the unset event, so it reads
        ' nothing yet.
        m_ProcessThread.Start()

        Try
            Port.Open()
        Catch ex As Exception
            ' The thread must be ended here. Clearing the run flag and setting the event lets it
            ' fall through a failed read and leave its loop.
            m_RunThread = False
            m_RequestRun.Set()
            m_ProcessThread.Join(1500)
            Port.Dispose()
            Throw New InvalidConfiguration(If(ex.InnerException Is Nothing, ex.Message, ex.InnerException.ToString))
        End Try

    End Sub

    Friend Sub Start()
        m_RequestRun.Set()
    End Sub

    Friend Sub [Stop]()
        m_RequestRun.Reset()
        ' Gives a ReadByte already in progress time to run out its timeout after the event is
        ' cleared.
        System.Threading.Thread.Sleep(m_ClosePeriod)
    End Sub

    Friend Enum ReadStatus
        NoData
        ChecksumFailed
        Success
    End Enum

    Friend Function Read(ByRef Out() As Byte) As ReadStatus

        Dim ReadStatus As ReadStatus = ReadStatus.NoData
        Dim idx As Integer

        idx = 0
        Dim checksum As Byte = 0

        SyncLock (m_Lock)

            If m_RxMessageAvailable Then

                ' Starts at index 1 to skip STX and copies up to and including ETX, or up to the
                ' buffer end.
                Do
                    idx += 1
                    ReDim Preserve Out(idx - 1)
                    Out(idx - 1) = m_ReadBufferOut(idx)
                Loop While Not (idx >= m_ReadBufferOut.Length - 1 Or m_ReadBufferOut(idx) = ETX)

                If Out.Length >= 4 Then

                    ' The two characters before ETX are the hex checksum. For a 13-byte Out, these
                    ' are indices 10 and 11.
                    Dim sChecksum As String = System.Text.Encoding.ASCII.GetString(Out, Out.Length - 3, 2)

                    If Not sChecksum Is Nothing Then
                        If sChecksum.Length = 2 Then
                            Try
                                ' If the text will not parse, checksum stays 0, so the frame
                                ' passes only when the payload also sums to 0 modulo 256.
                                checksum = Convert.ToByte(sChecksum.Substring(0, 2), 16)
                            Catch ex As Exception
                            End Try
                        End If
                    End If

                    ' Drops the checksum characters and ETX, so 13 bytes become the 10-byte
                    ' payload that the checksum covers.
                    ReDim Preserve Out(Out.Length - 4)

                    If checksum = ComputeChecksum(Out) Then
                        ReadStatus = ReadStatus.Success

                    Else
                        ReadStatus = ReadStatus.ChecksumFailed
                    End If
                End If
            End If

            ' The frame is consumed even when it fails, so each received frame is reported once.
            m_RxMessageAvailable = False
        End SyncLock

        Read = ReadStatus
    End Function

    Friend Sub Send(ByVal Message As String)

        Dim Data(Message.Length - 1 + 4) As Byte
        ' The STX, checksum and ETX slots stay zero while summing, so the checksum covers only the
        ' message bytes, matching what Read recomputes.
        Data(0) = 0

        Data(Data.Length - 1) = 0
        Data(Data.Length - 2) = 0
        Data(Data.Length - 3) = 0

        Array.Copy(UnicodeStringToBytes(Message), 0, Data, 1, Message.Length)
        Dim bChecksum As Byte = ComputeChecksum(Data)
        Dim sChecksum As String = Hex(bChecksum)
        Dim chars() As Char = sChecksum.ToCharArray()

        ' Hex omits leading zeros, so a sum below 16 gets a '0' pad; for example, 10 is sent as
        ' "0A".
        If chars.Length = 1 Then
            Data(Data.Length - 3) = &H30
            Data(Data.Length - 2) = Convert.ToByte(chars(0))
        Else
            Data(Data.Length - 3) = Convert.ToByte(chars(0))
            Data(Data.Length - 2) = Convert.ToByte(chars(1))
        End If

        Data(0) = STX
        Data(Data.Length - 1) = ETX

        Try
            Port.Write(Data, 0, Data.Length)

        Catch ex As Exception
            Throw New InvalidConfiguration(If(ex.InnerException Is Nothing, ex.Message, ex.InnerException.ToString))
        End Try

    End Sub

    Private Function UnicodeStringToBytes(ByVal str As String) As Byte()
        ' Convert Unicode String to Byte Array using 
        ' the System.Text namespace for ease

        Return System.Text.Encoding.ASCII.GetBytes(str)
    End Function

    Private Sub ProcessThread()
        Dim NextByte As Integer

        Do While m_RunThread = True

            m_RequestRun.WaitOne()

            Try
                ' Blocks for up to the read timeout. A timeout throws into the catch, and the loop
                ' then rechecks the run flag and the event.
                NextByte = Port.ReadByte()

                SyncLock (m_Lock)
                    ' STX restarts the frame and discards any partial one.
                    If NextByte = STX Then 'Got STX 
                        m_ReadBufferIdx = 0
                    End If

                    If m_ReadBufferIdx < (m_ReadBuffer.Length) Then
                        m_ReadBuffer(m_ReadBufferIdx) = CByte(NextByte And &HFF)
                        m_ReadBufferIdx += 1
                    End If

                    If NextByte = ETX Then 'Got ETX - finished
                        ' Copies the whole buffer, including bytes past ETX left from earlier
                        ' frames; Read stops at ETX.
                        Array.Copy(m_ReadBuffer, 0, m_ReadBufferOut, 0, m_ReadBufferOut.Length)
                        m_RxMessageAvailable = True
                    Else
                        ' A frame longer than the buffer wraps back to index 0 instead of writing
                        ' past the end.
                        If m_ReadBufferIdx > (m_ReadBuffer.Length - 1) Then
                            m_ReadBufferIdx = 0
                        End If
                    End If
                End SyncLock

            Catch ex As Exception
                System.Threading.Thread.Sleep(1)
            End Try
        Loop

    End Sub

    Private Function ComputeChecksum(ByVal ByteArray() As Byte) As Byte
        Dim idx As Integer, Checksum As Integer = 0

        For idx = 0 To ByteArray.Length - 1

            ' Sum modulo 256. For example, "AB" gives 65+66=131, which is sent as "83".
            Checksum = (Checksum + ByteArray(idx)) And &HFF
        Next

        Return CByte(Checksum)
    End Function


    Friend Class InvalidConfiguration
        Inherits Exception

        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

    End Class

#Region "IDisposable Support"
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Ends the loop and wakes the thread if it is stopped, then waits up to 1.5
                ' seconds before closing the port.
                m_RunThread = False
                m_RequestRun.Set()
                m_ProcessThread.Join(1500)
                Port.Close()
                Port = Nothing

            End If
            m_ProcessThread = Nothing
            m_RequestRun = Nothing
        End If

        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
    Friend Enum enumPort
        Main
        Safety
        Aux
    End Enum

End Class
