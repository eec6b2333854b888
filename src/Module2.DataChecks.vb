' Checks the loaded tipping tables before use. CheckRail, CheckRoad and Check2WheelRail walk every
' index combination of their table. For each entry, CheckDataError compares the recorded gradient,
' cant and slew with the slot the entry sits in and builds a message naming that slot. Each walker
' stops at the first failing entry and returns its message, or returns an empty string when every
' entry passes.
Option Strict Off

Partial Public Module Module2

    ''' <summary>
    ''' Treats the central length as a hypotenuse and each offset as one leg: central 5 with L 3
    ''' gives MLeft 4. An offset longer than the central length makes Math.Sqrt return NaN.
    ''' </summary>
    Public Sub CalcZBoomDims()

        dblZBoomLSquared = dblZBoomL * dblZBoomL
        dblZBoomRSquared = dblZBoomR * dblZBoomR
        dblZBoomMLeft = Math.Sqrt(dblZBoomCentral * dblZBoomCentral - dblZBoomLSquared)
        dblZBoomMRight = Math.Sqrt(dblZBoomCentral * dblZBoomCentral - dblZBoomRSquared)
    End Sub

    ''' <summary>
    ''' Returns an empty string when the entry fits its slot. Each failed check overwrites the
    ''' message before it, so only the last failure is reported, and a zero TypedLoad outranks all
    ''' of them. Example: Cant 1.0 at rail index 3 gives "BAD CANT 1.0° AT RAIL LOCKED, 1 WHEEL TIP,
    ''' CANT 150mm, GRAD 1:30 SLEW …".
    ''' </summary>
    Private Function CheckDataError(ByVal TW As TippingCS, ByVal blnRoadDuty As Boolean, ByVal AxleLock As enumAxleLockState, ByVal CantIdx As Integer, ByVal GradientIdx As Integer, ByVal SlewR As Integer, ByVal Wheel As Integer) As String
        Dim strErr As String = ""

        ' Road entries get no cant, gradient or slew check; only the TypedLoad test below applies
        ' to them.
        If blnRoadDuty = False Then
            Dim blnBad As Boolean
            ' Gradient index 0 holds negative gradients and index 1 holds zero or positive ones.
            If TW.Grad < 0 Then
                blnBad = (GradientIdx <> 0)
            Else
                blnBad = (GradientIdx <> 1)
            End If
            If blnBad Then
                strErr = "BAD GRAD " & Format(TW.Grad, "0.0°") & " AT "
            End If

            ' The bands overlap between 3 and 4 degrees either side, so such an entry may sit in
            ' either neighbouring slot: -3.5 passes at index 0 or 1, and 3.2 at 2 or 3.
            If TW.Cant <= -4 Then
                blnBad = (CantIdx <> 0)
            ElseIf TW.Cant <= -3 Then
                blnBad = (CantIdx <> 0) And (CantIdx <> 1)
            ElseIf TW.Cant < 0 Then
                blnBad = (CantIdx <> 1)
            ElseIf TW.Cant < 3 Then
                blnBad = (CantIdx <> 2)
            ElseIf TW.Cant < 4 Then
                blnBad = (CantIdx <> 2) And (CantIdx <> 3)
            Else
                blnBad = (CantIdx <> 3)
            End If
            If blnBad Then
                strErr = "BAD CANT " & Format(TW.Cant, "0.0°") & " AT "
            End If

            ' The recorded slew must lie within 5 degrees of the slot's nominal angle.
            If Math.Abs(TW.Slew - SlewR * WelderCut10) >= 5 Then
                strErr = "BAD SLEW " & Format(TW.Slew, "0.0°") & " AT "
            End If
        End If

        If TW.TypedLoad = 0 Then
            strErr = "DATA INCOMPLETE AT "
        End If

        If strErr <> "" Then
            If blnRoadDuty Then
                strErr &= "ROAD "
            Else
                strErr &= "RAIL "
            End If
            Select Case AxleLock
                Case enumAxleLockState.AllUnlocked
                    strErr &= "UNLOCKED, "
                Case enumAxleLockState.AllLocked
                    strErr &= "LOCKED, "
                Case enumAxleLockState.FrontLockedRearUnlocked
                    strErr &= "FRONT LOCKED/REAR UNLOCKED, "
                Case enumAxleLockState.FrontUnlockedRearLocked
                    strErr &= "FRONT UNLOCKED/REAR LOCKED, "
            End Select
            strErr &= CStr(Wheel)
            strErr &= " WHEEL TIP,"
            If Not blnRoadDuty Then
                ' Cant indexes 0 to 3 are shown as -150, -50, 50 and 150 mm.
                strErr = strErr & " CANT " & CStr(-150 + CantIdx * 100) & "mm,"
                If GradientIdx = 0 Then
                    strErr &= " GRAD -1:30"
                Else
                    strErr &= " GRAD 1:30"
                End If
            End If
            strErr = strErr & " SLEW " & CStr(SlewR * WelderCut10) & "°"
        End If

        CheckDataError = strErr
    End Function

    Public Function CheckRail(ByVal RailAxleLockLength As Integer) As String
        Dim AxleLock As enumAxleLockState
        Dim strErr As String = ""

        Try
            Dim intCant As Integer
            Dim intGrad As Integer
            Dim TW As TippingCS
            Dim intSlew As Integer
            ' The range is inclusive, so RailAxleLockLength is the last index, not a count. Exit
            ' Try leaves all four loops at once and keeps the failing message in strErr.
            For AxleLock = 0 To RailAxleLockLength
                For intCant = 0 To 3
                    For intGrad = 0 To 1
                        For intSlew = 0 To MAXSLEWIDX
                            TW = TippingCRl1W(AxleLock, intCant, intGrad, intSlew)
                            strErr = CheckDataError(TW, False, AxleLock, intCant, intGrad, intSlew, 1)
                            ' A TypedLoad of 1 exempts the entry: its message is discarded and the
                            ' scan goes on.
                            If TW.TypedLoad = 1 Then
                                strErr = ""
                            ElseIf strErr <> "" Then
                                Exit Try
                            End If
                        Next
                    Next
                Next
            Next
        Finally
        End Try

        Return strErr
    End Function

    Public Function CheckRoad() As String
        Dim TW As TippingCS
        Dim AxleLock As enumAxleLockState
        Dim strErr As String = ""

        Try
            ' Only the unlocked and locked states are scanned. Cant and gradient are fixed values
            ' here because road checks ignore them.
            For AxleLock = enumAxleLockState.AllUnlocked To enumAxleLockState.AllLocked
                Dim intCant As Integer = 2
                Dim intGrad As Integer = 1
                For intSlew As Integer = 0 To MAXSLEWIDX
                    TW = TippingCRd(AxleLock, intSlew)
                    strErr = CheckDataError(TW, True, AxleLock, intCant, intGrad, intSlew, 1)
                    If TW.TypedLoad = 1 Then
                        strErr = ""
                    ElseIf strErr <> "" Then
                        Exit Try
                    End If
                Next
            Next
        Finally
        End Try

        Return strErr
    End Function

    Public Function Check2WheelRail() As String
        Dim TW As TippingCS
        Dim strErr As String = ""

        Try
            For intCant As Integer = 0 To 3
                For intGrad As Integer = 0 To 1
                    For intSlew As Integer = 0 To MAXSLEWIDX
                        TW = TippingCRl2W(intCant, intGrad, intSlew)
                        ' This table has no axle lock dimension, so its messages always say LOCKED
                        ' and 2 WHEEL TIP.
                        strErr = CheckDataError(TW, False, enumAxleLockState.AllLocked, intCant, intGrad, intSlew, 2)
                        If TW.TypedLoad = 1 Then
                            strErr = ""
                        ElseIf strErr <> "" Then
                            Exit Try
                        End If
                    Next
                Next
            Next
        Finally
        End Try

        Return strErr
    End Function

    ''' <summary>
    ''' Moves angles above 180 into the negative half before subtracting, so a step across zero
    ''' stays small: slew 10 with slewPrev 350 gives 10 - (-10) = 20.
    ''' </summary>
    Public Function GetSlewDiff(ByVal slew As Double, ByVal slewPrev As Double) As Double
        If slew > 180 Then
            slew -= 360
        End If
        If slewPrev > 180 Then
            slewPrev -= 360
        End If
        Return slew - slewPrev
    End Function

End Module
