' Keeps calibration for one of eight analog inputs whose raw counts sit in shared arrays that
' ReadAllChannels fills for all channels at once over a serial port. An instance binds to a slot
' through Channel. Zeroise then takes the current count as offset, and CalibrateFullyExtended
' derives a gain so the counts between offset and the present reading span MinPressureOrLength to
' MaxPressureOrLength. The calibrated and raw getters throw unless IsAllocated is true and a read
' (ReadAllChannels or the RawValue setter) has happened. Per-slot new-sample flags let the
' filtered value advance once per fresh reading.
Imports System.IO.Ports
Public Class AnalogInputChannel

#Region " Class Members "
    Public Enum PhysicalChannel
        One
        Two
        Three
        Four
        Five
        Six
        Seven
        Eight
    End Enum
    Private Enum SensorGroup
        Main = 0
        Safety = 1
    End Enum
    ''' <summary>
    ''' Margin in raw counts that HasRangeError subtracts from the offset to form its lower bound.
    ''' </summary>
    Private Const RAW_MIN As Integer = 20
    ''' <summary>
    ''' Margin in raw counts that HasRangeError adds above the full-scale count to form its upper
    ''' bound.
    ''' </summary>
    Private Const RAW_MAX As Integer = 20
    ''' <summary>
    ''' Upper raw bound HasRangeError uses when no positive gain has been set.
    ''' </summary>
    Private Const MAX_BITS As Integer = 1023
    Private dwOffset As Integer = 0
    Private dblGain As Double = 0
    Private blnIsAllocated As Boolean = False
    Private ePhysicalChannel As PhysicalChannel
    ''' <summary>
    ''' Shared by every instance and indexed by the PhysicalChannel value (One is 0, Eight is 7).
    ''' The main-group and ID0 reads fill slots 0 to 3, and the safety-group read fills slots 4 to
    ''' 7.
    ''' </summary>
    Private Shared dblRawValues(0 To 7) As Double
    ''' <summary>
    ''' Shared guard for the read-dependent getters. ReadAllChannels and the RawValue setter set it,
    ''' so one read satisfies every instance.
    ''' </summary>
    Private Shared blnIsRead As Boolean = False
    ''' <summary>
    ''' Set when a slot gets a new raw sample and cleared by the FilteredAndCalibratedValue getter,
    ''' so repeated reads between samples do not re-apply the average.
    ''' </summary>
    Private Shared arrNewValueAvailable(0 To 7) As Boolean
    ''' <summary>
    ''' Per-instance running average state. It is kept when Channel changes.
    ''' </summary>
    Private dblFilteredValue As Double = 0
    Private dblMaxLengthOrPressure As Double = 0
    Private dblMinLengthOrPressure As Double = 0
#End Region

#Region " Constructors/Destructors "

#End Region

#Region " Properties "
    Public Property Channel() As PhysicalChannel
        Get
            Return ePhysicalChannel
        End Get
        Set(ByVal value As PhysicalChannel)
            ' Changing the channel discards this instance's calibration. It also zeroes the shared
            ' raw value and new-sample flag of the newly chosen slot, which any other instance
            ' bound to that slot will see.
            ePhysicalChannel = value
            dblRawValues(Channel) = 0
            dwOffset = 0
            dblGain = 0
            arrNewValueAvailable(Channel) = 0
            dblMaxLengthOrPressure = 0
            dblMinLengthOrPressure = 0
        End Set
    End Property
#End Region


#Region " Methods "
    Public Sub Zeroise()
        If Not IsAllocated Then
            Throw New ChannelNotAllocated
        End If
        If Not blnIsRead Then
            Throw New InputsNotRead
        End If
        ' The count is rounded to a whole number on assignment. Afterwards the current reading
        ' maps to MinPressureOrLength in UnfilteredCalibratedValue.
        dwOffset = dblRawValues(ePhysicalChannel)
    End Sub
    ''' <summary>
    ''' Gain is the length or pressure span divided by the counts gained since zeroing. Example: min
    ''' 0, max 500, offset 100, raw 600 gives 500 / 500 = 1.0. A reading at or below the offset
    ''' leaves the gain at 0. Unlike Zeroise, this method does not check allocation or read state.
    ''' </summary>
    Public Sub CalibrateFullyExtended()
        If dblRawValues(ePhysicalChannel) - dwOffset > 0 Then
            dblGain = (dblMaxLengthOrPressure - dblMinLengthOrPressure) / (dblRawValues(ePhysicalChannel) - dwOffset)
        Else
            dblGain = 0
        End If
    End Sub

    Public Property MaxPressureOrLength() As Double
        Get
            Return dblMaxLengthOrPressure
        End Get
        Set(ByVal value As Double)
            dblMaxLengthOrPressure = value
        End Set
    End Property
    Public Property MinPressureOrLength() As Double
        Get
            Return dblMinLengthOrPressure
        End Get
        Set(ByVal value As Double)
            dblMinLengthOrPressure = value
        End Set
    End Property
    Public Property OffsetNumberOfBits() As Integer
        Get
            Return dwOffset
        End Get
        Set(ByVal value As Integer)
            dwOffset = value
        End Set
    End Property
    Public Property Gain() As Double
        Get
            Return dblGain
        End Get
        Set(ByVal value As Double)
            dblGain = value
        End Set
    End Property
    Public Property IsAllocated() As Boolean
        Get
            Return blnIsAllocated
        End Get
        Set(ByVal value As Boolean)
            blnIsAllocated = value
        End Set
    End Property
    Public Property UnfilteredCalibratedValue() As Double
        Get
            If Not IsAllocated Then
                Throw New ChannelNotAllocated
            End If
            If Not blnIsRead Then
                Throw New InputsNotRead
            End If

            ' Example: raw 350, offset 100, gain 1.0, min 0 gives (350 - 100) * 1.0 + 0 = 250.
            Return (dblRawValues(ePhysicalChannel) - dwOffset) * dblGain + dblMinLengthOrPressure
        End Get
        Set(ByVal value As Double)
            ' Stores value / gain + offset as the raw count, or 0 when gain is not positive. It
            ' neither marks a new sample nor sets the read flag.
            If dblGain > 0 Then
                dblRawValues(ePhysicalChannel) = value / dblGain + dwOffset
            Else
                dblRawValues(ePhysicalChannel) = 0
            End If
        End Set
    End Property
    Public Property FilteredAndCalibratedValue() As Double
        Get
            ' Exponential average with weight 1/dwPFilterCnt. Example: a count of 4, previous 100
            ' and new 120 give (100 * 3 + 120) / 4 = 105.
            If dwPFilterCnt > 0 Then
                If arrNewValueAvailable(ePhysicalChannel) Then
                    dblFilteredValue = (dblFilteredValue * (dwPFilterCnt - 1) + UnfilteredCalibratedValue) / dwPFilterCnt
                End If
                FilteredAndCalibratedValue = dblFilteredValue
                ' Clearing the flag means further reads return the same average until the next raw
                ' sample arrives.
                arrNewValueAvailable(ePhysicalChannel) = False
            Else
                ' With a count of zero or less the filter is bypassed, and dblFilteredValue keeps
                ' its last value.
                FilteredAndCalibratedValue = UnfilteredCalibratedValue
            End If
        End Get
        Set(ByVal value As Double)

        End Set
    End Property
    Public Property RawValue() As Double
        Get
            If Not IsAllocated Then
                Throw New ChannelNotAllocated
            End If
            If Not blnIsRead Then
                Throw New InputsNotRead
            End If
            Return dblRawValues(ePhysicalChannel)
        End Get
        Set(ByVal value As Double)
            ' Writes to an unallocated channel are silently dropped. A successful write also sets
            ' the shared read flag, which unlocks the getters of every instance.
            If blnIsAllocated Then
                dblRawValues(ePhysicalChannel) = value
                arrNewValueAvailable(ePhysicalChannel) = True
                blnIsRead = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads the main group (slots 1 to 3), then the safety group (slots 4 to 7), then the ID0
    ''' value (slot 0). A failure is only reported, and the read flag is set regardless, so earlier
    ''' values stay readable.
    ''' </summary>
    Public Shared Sub ReadAllChannels()
        If GetAnalogInputs(0) = 0 Then
            ReportSystemError("GetAnalogInputs(Main): failed")
        End If
        If GetAnalogInputs(1) = 0 Then
            ReportSystemError("GetAnalogInputs(Safety): failed")
        End If
        If GetAnalogInputForID0() = 0 Then
            ReportSystemError("GetAnalogInputForID0(): failed")
        End If
        blnIsRead = True
    End Sub
    Public Property InError() As Boolean
        Get
            ' Channels One to Four test bits 0 to 3 of dwAerror, and Five to Eight test the same
            ' bits of dwASerror. Example: Three tests mask 4.
            Select Case ePhysicalChannel
                Case PhysicalChannel.One
                    Return (dwAerror And 1) = 1
                Case PhysicalChannel.Two
                    Return (dwAerror And 2) = 2
                Case PhysicalChannel.Three
                    Return (dwAerror And 4) = 4
                Case PhysicalChannel.Four
                    Return (dwAerror And 8) = 8
                Case PhysicalChannel.Five
                    Return (dwASerror And 1) = 1
                Case PhysicalChannel.Six
                    Return (dwASerror And 2) = 2
                Case PhysicalChannel.Seven
                    Return (dwASerror And 4) = 4
                Case PhysicalChannel.Eight
                    Return (dwASerror And 8) = 8
                ' Reached only for a value outside the eight enum members.
                Case Else
                    Throw New ChannelNotAllocated
            End Select
        End Get
        Set(ByVal value As Boolean)


        End Set
    End Property
    Public Property HasRangeError() As Boolean
        Get
            ' Bounds in raw counts. The lower bound is the offset minus RAW_MIN, floored at 0. The
            ' upper bound is the full-scale count plus RAW_MAX. Example: offset 100, gain 1, min
            ' 0, max 500 give lower 80 and upper 100 + 500 + 20 = 620. Both bounds count as
            ' errors, so 80 or 620 returns True. An unallocated channel returns False instead of
            ' throwing, and the read flag is not checked.
            Dim lower As Integer = 0
            Dim upper As Integer = 0
            Dim tempOffset As Integer
            If IsAllocated Then
                tempOffset = dwOffset - RAW_MIN
                If tempOffset >= 0 Then
                    lower = tempOffset
                End If
                If dblGain > 0 Then
                    ' The Double result is rounded when it is stored in the Integer.
                    upper = (dblMaxLengthOrPressure - dblMinLengthOrPressure) / dblGain + dwOffset + RAW_MAX
                Else
                    upper = MAX_BITS
                End If

                If (dblRawValues(ePhysicalChannel) <= lower) Or (dblRawValues(ePhysicalChannel) >= upper) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            'Cannot set
        End Set
    End Property
      
#End Region

#Region " Helper Routines "
    Private Shared Function GetAnalogInputs(ByVal Group As SensorGroup) As Integer
        Dim temp As Double
        ' When dwNoHardware is nonzero, success is returned and the shared arrays are left
        ' untouched.
        If dwNoHardware <> 0 Then
            GetAnalogInputs = 1
            Exit Function
        End If
        ReportSystemError("GetAnalogInputs")
        ' The counter starts at -1 and is incremented before each read, so tries are numbered 0 to
        ' 3. A failure on try 3 ends with 0, which allows four attempts in all.
        timeout = -1
        Do
            ' The port is cleared before each request so bytes left from an earlier attempt are
            ' not taken as the reply.
            ClearCommPort(hPortA)
            dwBytesToWrite = 2
            ' The safety-group request carries a third byte and expects a reply one byte longer
            ' (12 instead of 11).
            If Group = 1 Then
                dwBytesToWrite = 3
            End If
            outputBuffer(0) = &HA0
            If Group = 0 Then
                outputBuffer(1) = &HC0
            Else
                outputBuffer(1) = &HC1
            End If
            If Group = 1 Then
                outputBuffer(2) = 2
            End If
            WriteToCommPort(hPortA)
            dwBytesToRead = 11
            If Group = 1 Then
                dwBytesToRead = 12
            End If
            timeout = timeout + 1
            ' The no-comms flag is set only when the last try fails to read, and it is cleared by
            ' any successful read.
            If ReadCommPort(hPortA) = 0 Then
                If timeout = 3 Then
                    dwNoCommsA = 1
                    GetAnalogInputs = 0
                    Exit Function
                Else
                    Continue Do
                End If
            Else
                dwNoCommsA = 0
            End If

            ' The first two reply bytes must match the values checked here. Any mismatch retries
            ' the whole exchange until the fourth try.
            If dbBytesRed(0) <> &HA0 Then
                If timeout = 3 Then
                    GetAnalogInputs = 0
                    Exit Function
                Else
                    Continue Do
                End If
            End If
            If dbBytesRed(1) <> &HC0 Then
                If timeout = 3 Then
                    GetAnalogInputs = 0
                    Exit Function
                Else
                    Continue Do
                End If
            End If

            ' Byte 2 must be 9 for the safety group and 8 for the main group. A match is the only
            ' way out of the loop other than failure.
            If Group = 1 Then
                If dbBytesRed(2) <> 9 Then
                    If timeout = 3 Then
                        GetAnalogInputs = 0
                        Exit Function
                    Else
                        Continue Do
                    End If
                Else
                    Exit Do
                End If
            Else
                If dbBytesRed(2) <> 8 Then
                    If timeout = 3 Then
                        GetAnalogInputs = 0
                        Exit Function
                    Else
                        Continue Do
                    End If
                Else
                    Exit Do
                End If

            End If
        Loop
        ' Each value is two bytes, high byte first: high * 256 + low. Example: bytes 3 and 232
        ' give 768 + 232 = 1000. The safety group's four values go to slots 4 to 7.
        If Group = 1 Then
            temp = (dbBytesRed(3) * 256)
            dblRawValues(4) = temp
            dblRawValues(4) += dbBytesRed(4)
            temp = (dbBytesRed(5) * 256)
            dblRawValues(5) = temp
            dblRawValues(5) += dbBytesRed(6)
            temp = (dbBytesRed(7) * 256)
            dblRawValues(6) = temp
            dblRawValues(6) += dbBytesRed(8)
            temp = (dbBytesRed(9) * 256)
            dblRawValues(7) = temp
            dblRawValues(7) += dbBytesRed(10)
            arrNewValueAvailable(4) = True
            arrNewValueAvailable(5) = True
            arrNewValueAvailable(6) = True
            arrNewValueAvailable(7) = True


        Else

            ' The main group's three values go to slots 1 to 3, while new-sample flags are set for
            ' slots 0 to 3.
            temp = (dbBytesRed(3) * 256)
            dblRawValues(1) = temp
            dblRawValues(1) += dbBytesRed(4)
            temp = (dbBytesRed(5) * 256)
            dblRawValues(2) = temp
            dblRawValues(2) += dbBytesRed(6)
            temp = (dbBytesRed(7) * 256)
            dblRawValues(3) = temp
            dblRawValues(3) += dbBytesRed(8)
            arrNewValueAvailable(0) = True
            arrNewValueAvailable(1) = True
            arrNewValueAvailable(2) = True
            arrNewValueAvailable(3) = True
        End If
        GetAnalogInputs = 1

    End Function
    ''' <summary>
    ''' Uses the same four-try pattern as GetAnalogInputs: a two-byte request and a 7-byte reply
    ''' whose byte 2 must be 4. It yields one value, stored in slot 0.
    ''' </summary>
    Private Shared Function GetAnalogInputForID0() As Integer
        If dwNoHardware <> 0 Then
            GetAnalogInputForID0 = 1
            Exit Function
        End If
        ReportSystemError("GetAnalogInputForID0")
        timeout = -1

        Do
            ClearCommPort(hPortA)
            dwBytesToWrite = 2
            outputBuffer(0) = 160
            outputBuffer(1) = 40
            WriteToCommPort(hPortA)
            dwBytesToRead = 7
            timeout = timeout + 1
            If ReadCommPort(hPortA) = 0 Then
                If timeout = 3 Then
                    dwNoCommsA = 1
                    GetAnalogInputForID0 = 0
                    Exit Function
                Else
                    Continue Do
                End If
            Else
                dwNoCommsA = 0
            End If

            If dbBytesRed(0) <> 160 Then
                If timeout = 3 Then
                    GetAnalogInputForID0 = 0
                    Exit Function
                Else
                    Continue Do
                End If
            End If
            If dbBytesRed(1) <> 40 Then
                If timeout = 3 Then
                    GetAnalogInputForID0 = 0
                    Exit Function
                Else
                    Continue Do
                End If
            End If
            If dbBytesRed(2) <> 4 Then
                If timeout = 3 Then
                    GetAnalogInputForID0 = 0
                    Exit Function
                Else
                    Continue Do
                End If
            End If
            Exit Do
        Loop
        Dim temp As Double
        ' Same decoding as GetAnalogInputs: high byte * 256 + low byte.
        temp = (dbBytesRed(3) * 256)
        dblRawValues(0) = temp
        dblRawValues(0) += dbBytesRed(4)
        arrNewValueAvailable(0) = True
        GetAnalogInputForID0 = 1
    End Function
#End Region

#Region " Exceptions "
    ''' <summary>
    ''' Thrown by getters and Zeroise when IsAllocated is false, and by InError for an out-of-range
    ''' channel.
    ''' </summary>
    Public Class ChannelNotAllocated : Inherits System.Exception
        Public Sub New()
            MyBase.new()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.new(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.new(message, inner)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown when a getter or Zeroise runs before any read has set the shared read flag.
    ''' </summary>
    Public Class InputsNotRead : Inherits System.Exception
        Public Sub New()
            MyBase.new()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.new(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.new(message, inner)
        End Sub
    End Class
#End Region

End Class
