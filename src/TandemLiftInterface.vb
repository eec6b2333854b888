Option Strict On
Option Explicit On
''' <summary>
''' There is a single shared instance, reached through Instance. In emulation (dwEmulation not 0) no
''' SerialComms exists, so every port call is guarded by dwEmulation = 0.
''' </summary>
Public Class TandemLiftInterface
    Implements IDisposable


    ' To detect redundant calls
    Private disposedValue As Boolean = False

    Private SerialComms As SerialComms
    Private InTandemLiftMode As Boolean = False
    Private ReadResult As SerialComms.ReadStatus = SerialComms.ReadStatus.NoData
    Private LastValidMessageTicks As Integer = 0

#Region "Public Properties"
    Private _HasRFLink As Boolean = False
    Private _Load As Double = 0.0
    Private _Indicator As Integer = 0
    Private _IsOverloaded As Boolean = False
    Private _IsPaired As Boolean = False

    ''' <summary>
    ''' The payload layout is the same both ways: byte 0 is a "1"/"0" flag, bytes 1-6 the load in
    ''' tonnes, bytes 7-8 the indicator 00-12, and byte 9 an overload "1"/"0".
    ''' </summary>
    Private Const MESSAGELENGTH As Integer = 10
    ''' <summary>
    ''' This is the number of TickCount milliseconds without a valid frame before HasTimedOut
    ''' reports true.
    ''' </summary>
    Private Const TIMEOUT As Integer = 500

    Private Sub New()
        If dwEmulation = 0 Then
            SerialComms = New SerialComms(SerialComms.enumPort.Aux, 2400, IO.Ports.StopBits.Two, MESSAGELENGTH)
        End If
    End Sub

    Public Shared ReadOnly Property Instance() As TandemLiftInterface
        Get
            Static Inst As New TandemLiftInterface
            Return Inst
        End Get
    End Property

    'Allow the user to set the state of the RFlink 
    'If not true then ignore the safety circuit RFlink stuff
    Public Property HasRFLink() As Boolean
        Get
            Return _HasRFLink
        End Get
        Set(ByVal newValue As Boolean)
            _HasRFLink = newValue
        End Set
    End Property

    ' Handle the setting and getting of the InTandemLift Variable
    ' handle the starting and stopping of the Interface to the safety circuit when required
    Public Property InTandemLift() As Boolean
        Get
            Return InTandemLiftMode
        End Get
        Set(ByVal newValue As Boolean)
            ' Without live hardware and an RF link, only the flag changes and the reader is never
            ' started.
            If dwEmulation = 0 And _HasRFLink Then 'This must be used in general and live
                ' This acts only on transitions, so repeated sets neither restart the reader nor
                ' wait again in Stop.
                If newValue = True And InTandemLiftMode = False Then
                    ' The timestamp is reset so the link gets TIMEOUT ms to deliver a first frame.
                    LastValidMessageTicks = System.Environment.TickCount And &H7FFFFFFF
                    SerialComms.Start()
                ElseIf newValue = False And InTandemLiftMode = True Then
                    SerialComms.Stop()
                End If
            End If
            InTandemLiftMode = newValue
        End Set
    End Property

    ' Handle the setting and getting of whether we have timed out in communication
    Public Property HasTimedOut() As Boolean
        Get
            Return ((CLng(System.Environment.TickCount()) - CLng(LastValidMessageTicks)) And &H7FFFFFFFL) > TIMEOUT
        End Get
        Set(ByVal newValue As Boolean)
            If newValue = True Then
                ' This sets the timestamp far in the past: at TickCount 1000 the difference is
                ' 10999, above TIMEOUT.
                LastValidMessageTicks = -9999
            Else
                LastValidMessageTicks = System.Environment.TickCount
            End If
        End Set
    End Property

    ' Handle the setting and getting of whether or not there has been a checksum var in the communication stream
    Public Property HasCheckSumErrors() As Boolean
        Get
            ' ReadResult is overwritten on every GetLoadandIndicator, so a poll with no new frame
            ' clears this.
            Return (ReadResult = SerialComms.ReadStatus.ChecksumFailed)
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                ReadResult = SerialComms.ReadStatus.ChecksumFailed
            Else
                ReadResult = SerialComms.ReadStatus.NoData
            End If

        End Set
    End Property

    ' Return whether or not there are errors with in the communications link
    Public ReadOnly Property HasErrors() As Boolean
        Get
            Return ((HasCheckSumErrors Or HasTimedOut))
        End Get
    End Property

    ' Return whether or not the two machines are Rf paired and IsPairedVar is true
    Public Property IsPaired() As Boolean
        Get
            ' The partner's paired flag counts only in tandem mode with no link errors.
            If Not _IsPaired OrElse Not InTandemLift OrElse HasErrors() = True Then
                Return False
            End If
            Return True
        End Get
        Set(ByVal newValue As Boolean)
            _IsPaired = newValue
        End Set
    End Property

    ' Handle the setting and getting of the _Load variable
    Public Property Load() As Double
        Get
            Return _Load
        End Get
        Set(ByVal newValue As Double)
            _Load = newValue
        End Set
    End Property

    ' Handle the setting and getting of the indicator variable
    Public Property Indicator() As Integer
        Get
            Return _Indicator
        End Get
        Set(ByVal newValue As Integer)
            _Indicator = newValue
        End Set
    End Property

    ' Return whether or not the master machine is overloaded
    Public Property IsOverloaded() As Boolean
        Get
            ' An overload is reported only while paired.
            If _IsOverloaded = False OrElse IsPaired() = False Then
                Return False
            End If
            Return True
        End Get
        Set(ByVal newValue As Boolean)
            _IsOverloaded = newValue
        End Set
    End Property
#End Region

    Public Sub GetLoadandIndicator()
        Dim Data() As Byte = Nothing

        If dwEmulation = 0 Then
            ReadResult = SerialComms.Read(Data)
            ' Frames of other lengths are ignored and do not refresh the timestamp, so they end in
            ' a timeout.
            If ReadResult = SerialComms.ReadStatus.Success AndAlso Data.Length = MESSAGELENGTH Then
                Try
                    ' 0x31 is "1", and any other byte reads as false.
                    _IsPaired = Data(0) = CByte(&H31)
                    _Load = CDbl(System.Text.Encoding.ASCII.GetString(Data, 1, 6))
                    _Indicator = CInt(System.Text.Encoding.ASCII.GetString(Data, 7, 2))
                    _IsOverloaded = Data(9) = CByte(&H31)
                Catch ex As Exception
                    _Load = 0.0
                    _Indicator = 0
                    _IsPaired = False
                Finally
                    ' This runs after a parse failure too, so any checksum-valid 10-byte frame
                    ' keeps the link alive.
                    LastValidMessageTicks = System.Environment.TickCount And &H7FFFFFFF
                End Try
            End If
        End If
    End Sub

    Public Sub Send()

        Dim msg As String, indicator As Integer

        If HasErrors() = False Then
            msg = "1"
        Else
            msg = "0"
        End If

        'The load is transmitted in tonnes, so if we are at 65 tonnes then transmit 065.00

        If Module2.dblMl < 0.0 Then
            msg &= "000.00"
        ElseIf Module2.dblMl > 99999 Then
            msg &= "999990" '0 are added purely for an equal split into three bytes
        Else
            ' Up to 99999 this stays six characters (99999 gives "100.00"), which keeps the frame
            ' at MESSAGELENGTH.
            msg &= String.Format("{0:000.00}", (Module2.dblMl / 1000.0))
        End If

        'The connected machines are runnong on the old source code and are not mystically giving us the percentage full scale
        'So if they do not provide this then we will need to cacl it based on the rated capacity and mimic the same post scaled method

        If dblRatedCap = 0 Then
            indicator = 0
        Else
            ' The scale is 12 steps, so dblMl 30000 with dblRatedCap 60000 gives 6, sent as "06".
            indicator = CInt(Limited(dblMl / dblRatedCap * 12, 0, 12))
        End If

        ' This keeps the field at two digits whatever the scaling returns.
        If indicator < 0 Then
            msg &= "00"
        ElseIf indicator > 12 Then 'This is 12 LEDs
            msg &= "12"
        Else
            msg &= String.Format("{0:00}", indicator)
        End If

        ' The flag is set only strictly above rated capacity, and with dblRatedCap 0 any positive
        ' load sets it.
        msg &= If((dblMl > dblRatedCap), "1", "0")

        ' In emulation the message is built but not sent.
        If dwEmulation = 0 Then

            SerialComms.Send(msg)
        End If

    End Sub

#Region "IDisposable Support"
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                InTandemLiftMode = False
                ' SerialComms exists only when not in emulation.
                If dwEmulation = 0 Then
                    SerialComms.Dispose()
                End If
                SerialComms = Nothing

            End If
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

End Class
