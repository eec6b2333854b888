' Tracks cant and gradient for a front and a rear track-twist sensor, which ReadAll reads together
' into a shared table with one row per sensor. An instance picks its row. Its raw values may have
' cant and grad columns swapped and signs inverted before a calibration offset is added. The
' filtered values move toward the calibrated value by at most 1/FilterCounter per new sample. Raw
' getters throw until ReadAll or the FilteredCalibratedCant setter has run. The shared
' FrontRearInversion flag swaps which reply half fills which row and which error bit each sensor
' reports.
Imports System.IO.Ports
Public Class CantGradAngleSensor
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

    Public Enum eSensor
        TrackTwistFront = 0
        TrackTwistRear = 1
    End Enum

#Region " Class Members "
    ''' <summary>
    ''' Rows are indexed by eSensor. Column 0 holds cant and column 1 holds grad before any swap.
    ''' </summary>
    Private Shared dblRawValues(0 To 1, 0 To 2) As Double
    Private blnInvCant As Boolean = False
    Private blnInvGrad As Boolean = False
    Private blnSwapCantGrad As Boolean = False
    Private dblCalCantAngle As Double = 0
    Private dblCalGradAngle As Double = 0
    Private thisSensor As eSensor
    Private Shared blnIsRead As Boolean = False
    Private Shared arrNewCantAvailable(0 To 1) As Boolean
    Private Shared arrNewGradAvailable(0 To 1) As Boolean
    Private dblFilteredCant As Double = 0
    Private dblFilteredGrad As Double = 0
    ''' <summary>
    ''' With the default of 7, each new sample moves a filtered value by at most 1/7, about 0.143.
    ''' </summary>
    Private dwFilterCnt As Integer = 7
    Private Shared blnFrontRearInvert As Boolean = False
#End Region

#Region " Constructors/Destructors "
    Public Shared Property FrontRearInversion() As Boolean
        Get
            Return blnFrontRearInvert
        End Get
        Set(ByVal value As Boolean)
            blnFrontRearInvert = value
        End Set
    End Property
    Public Sub New(ByVal Sensor As eSensor)
        thisSensor = Sensor
        ' Clears this row's shared new-sample flags, so the first filtered read does not step
        ' until a fresh read arrives.
        arrNewCantAvailable(Sensor) = False
        arrNewGradAvailable(Sensor) = False
    End Sub
#End Region

#Region " Properties "
    Public Property CantInverted() As Boolean
        Get
            Return blnInvCant
        End Get
        Set(ByVal value As Boolean)
            blnInvCant = value
        End Set
    End Property
    Public Property GradInverted() As Boolean
        Get
            Return blnInvGrad
        End Get
        Set(ByVal value As Boolean)
            blnInvGrad = value
        End Set
    End Property
    Public Property CantGradSwapped() As Boolean
        Get
            Return blnSwapCantGrad
        End Get
        Set(ByVal value As Boolean)
            blnSwapCantGrad = value
        End Set
    End Property
    Public Property CantCalibrationOffset() As Double
        Get
            Return dblCalCantAngle
        End Get
        Set(ByVal value As Double)
            dblCalCantAngle = value
        End Set
    End Property
    Public Property GradCalibrationOffset() As Double
        Get
            Return dblCalGradAngle
        End Get
        Set(ByVal value As Double)
            dblCalGradAngle = value
        End Set
    End Property
    Public Property FilterCounter() As Integer
        Get
            Return dwFilterCnt
        End Get
        Set(ByVal value As Integer)
            dwFilterCnt = value
        End Set
    End Property
#End Region
#Region " Methods "
    Public Sub CalibrateCant(ByVal Offset As Double)
        ' The offset is chosen so UnfilteredCalibratedCant equals Offset right now. Example: raw
        ' 1.5 and target 0 give an offset of -1.5. It throws InputsNotRead before any read.
        dblCalCantAngle = Offset - RawCant
    End Sub
    Public Sub CalibrateGrad(ByVal Offset As Double)
        dblCalGradAngle = Offset - RawGrad
    End Sub
    Public Property RawCant() As Double
        Get
            Dim temp As Double = 0
            If Not blnIsRead Then Throw New InputsNotRead
            ' The swap makes cant come from column 1, and RawGrad then takes column 0.
            If Not blnSwapCantGrad Then
                temp = dblRawValues(thisSensor, 0)
            Else
                temp = dblRawValues(thisSensor, 1)
            End If
            If blnInvCant Then temp = -temp
            Return temp

        End Get
        Set(ByVal value As Double)
            'Cannot set
        End Set
    End Property
    ''' <summary>
    ''' Declared without a type, so it is Object, and it yields the Double sum of raw cant and
    ''' offset.
    ''' </summary>
    Public Property UnfilteredCalibratedCant()
        Get
            UnfilteredCalibratedCant = (RawCant + dblCalCantAngle)
        End Get
        Set(ByVal value)
        End Set
    End Property
    Public Property UnfilteredCalibratedGrad()
        Get
            UnfilteredCalibratedGrad = (RawGrad + dblCalGradAngle)
        End Get
        Set(ByVal value)
        End Set
    End Property
    Public Property RawGrad() As Double
        Get
            Dim temp As Double = 0
            If Not blnIsRead Then Throw New InputsNotRead
            If Not blnSwapCantGrad Then
                temp = dblRawValues(thisSensor, 1)
            Else
                temp = dblRawValues(thisSensor, 0)
            End If
            If blnInvGrad Then temp = -temp
            Return temp
        End Get
        Set(ByVal value As Double)
            'Cannot set
        End Set
    End Property
    Public Property FilteredCalibratedCant() As Double
        Get
            Dim temp As Double = UnfilteredCalibratedCant
            If dwFilterCnt > 0 Then
                If arrNewCantAvailable(thisSensor) Then
                    ' Rate limit: a gap larger than one step moves by exactly one step toward the
                    ' target, and a smaller gap snaps to it. Example: count 7, filtered 0, target
                    ' 1 gives 0.143 after one new sample, reaching 1 after about seven.
                    If (Math.Abs(temp - dblFilteredCant) > (1 / dwFilterCnt)) Then
                        dblFilteredCant += System.Math.Sign(temp - dblFilteredCant) * (1 / dwFilterCnt)
                    Else
                        dblFilteredCant = temp
                    End If
                    arrNewCantAvailable(thisSensor) = False
                End If
            Else
                ' A count of zero or less bypasses the limit and tracks every read directly.
                dblFilteredCant = temp
            End If
            FilteredCalibratedCant = dblFilteredCant
        End Get
        Set(ByVal value As Double)
            ' Back-computes the raw column so that RawCant plus the offset equals value under
            ' either inversion. Example: not inverted, offset 0.5 and value 2 store 1.5. It also
            ' marks a new sample and sets the shared read flag.
            Dim Temp As Double = 0
            dblFilteredCant = value
            Temp = value
            If blnInvCant Then
                Temp = -Temp + dblCalCantAngle
            Else
                Temp -= dblCalCantAngle
            End If
            If Not blnSwapCantGrad Then
                dblRawValues(thisSensor, 0) = Temp
            Else
                dblRawValues(thisSensor, 1) = Temp
            End If
            blnIsRead = True
            arrNewCantAvailable(thisSensor) = True
        End Set
    End Property
    Public Property FilteredCalibratedGrad() As Double
        Get
            Dim temp As Double = UnfilteredCalibratedGrad
            If dwFilterCnt > 0 Then
                If arrNewGradAvailable(thisSensor) Then
                    If (Math.Abs(temp - dblFilteredGrad) > (1 / dwFilterCnt)) Then
                        dblFilteredGrad += System.Math.Sign(temp - dblFilteredGrad) * (1 / dwFilterCnt)
                    Else
                        dblFilteredGrad = temp
                    End If
                    arrNewGradAvailable(thisSensor) = False
                End If
            Else
                dblFilteredGrad = temp
            End If
            FilteredCalibratedGrad = dblFilteredGrad
        End Get
        Set(ByVal value As Double)
            'Cannot set
        End Set
    End Property
    ''' <summary>
    ''' A failure is only reported, and the read flag is set regardless, so previous values stay
    ''' readable.
    ''' </summary>
    Public Shared Sub ReadAll()
        If GetTrackTwistCantGrad() = 0 Then
            ReportSystemError("GetTrackTwistCantGrad(): failed")
        End If
        blnIsRead = True
    End Sub
    Public Property InError() As Boolean
        Get
            ' The front sensor uses bit 1 and the rear bit 2, exchanged when FrontRearInversion is
            ' set. Any other value falls through and returns False.
            Select Case thisSensor
                Case eSensor.TrackTwistFront
                    If blnFrontRearInvert Then
                        Return (dwExtAngleError And 2) = 2
                    Else
                        Return (dwExtAngleError And 1) = 1
                    End If
                Case eSensor.TrackTwistRear
                    If blnFrontRearInvert Then
                        Return (dwExtAngleError And 1) = 1
                    Else
                        Return (dwExtAngleError And 2) = 2
                    End If

            End Select
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
#End Region

#Region " Helper Routines "
    Private Shared Function GetTrackTwistCantGrad() As Integer
        Dim tempC As Double = 0
        Dim tempG As Double = 0
        ' When dwNoHardware is exactly 1, all rows are marked new without changing their values,
        ' so the filters keep stepping toward the current table.
        If dwNoHardware = 1 Then
            blnIsRead = True
            arrNewCantAvailable(0) = True
            arrNewGradAvailable(0) = True
            arrNewCantAvailable(1) = True
            arrNewGradAvailable(1) = True
            GetTrackTwistCantGrad = 1
            Exit Function
        End If
        ' When DoAny returns 0, this returns 0 and leaves the table and flags unchanged.
        dwBytesToWrite = 3
        outputBuffer(1) = &H21 'move group number into o/p buffer
        outputBuffer(2) = 5 'no of bytes to return
        dwBytesToRead = 12 'size of return packet
        If DoAny() = 0 Then Return 0
        ' Each angle is a whole byte minus 90 plus a hundredths byte. Example: 92 and 50 give 2.5,
        ' while 88 and 25 give -2 + 0.25 = -1.75.
        tempC = (dbBytesRed(3) - 90)
        tempC += (dbBytesRed(4) / 100)
        tempG = (dbBytesRed(5) - 90)
        tempG += (dbBytesRed(6) / 100)
        ' The first pair goes to the front row unless inversion is set, in which case it goes to
        ' the rear row.
        If Not blnFrontRearInvert Then
            dblRawValues(0, 0) = tempC
            dblRawValues(0, 1) = tempG
            arrNewCantAvailable(0) = True
            arrNewGradAvailable(0) = True
        Else
            dblRawValues(1, 0) = tempC
            dblRawValues(1, 1) = tempG
            arrNewCantAvailable(1) = True
            arrNewGradAvailable(1) = True
        End If
        ' The second pair always fills the row the first pair did not.
        tempC = (dbBytesRed(7) - 90)
        tempC += (dbBytesRed(8) / 100)
        tempG = (dbBytesRed(9) - 90)
        tempG += (dbBytesRed(10) / 100)
        If blnFrontRearInvert Then
            dblRawValues(0, 0) = tempC
            dblRawValues(0, 1) = tempG
            arrNewCantAvailable(0) = True
            arrNewGradAvailable(0) = True
        Else
            dblRawValues(1, 0) = tempC
            dblRawValues(1, 1) = tempG
            arrNewCantAvailable(1) = True
            arrNewGradAvailable(1) = True
        End If
        GetTrackTwistCantGrad = 1
    End Function
#End Region

End Class
