''' <summary>
''' Computes a stub-angle limit and a stability state from module-level readings of slew angle,
''' cant, height, load and stub angle, using public thresholds whose defaults Initialise sets.
''' MaxStubAngle picks one of four limits from whether the rounded slew lies strictly between
''' dwSlewMinus and dwSlewPlus, or whether 360 minus slew does, and from the sign and size of the
''' cant. It adds a margin under heavy load. StabilityState reduces the stub angle by a load margin
''' and compares it with the same limits through IsUpCantStable and IsDownCantStable, returning
''' which slew direction to cut. Below the exclusion height, MaxStubAngle returns dblStubMax and
''' StabilityState returns Stable.
''' </summary>
Public Class AngleBackStability
    Public dwUpCant As Integer
    Public dwDownCant As Integer
    Public dwStubMargin1 As Integer
    Public dwStubMargin2 As Integer
    Public dwForeMLimit As Integer
    Public dwSlewMinus As Integer
    Public dwSlewPlus As Integer
    Public dblExclusionZone As Double
    Public dwLoadLimit1 As Integer
    Public dwLoadLimit2 As Integer
    ''' <summary>
    ''' Index 0 is up-cant beyond dwUpCant, 1 is up-cant within it, 2 is down-cant within
    ''' dwDownCant, and 3 is down-cant at or beyond it.
    ''' </summary>
    Public dblLimits(0 To 3) As Double

    Private Sub Initialise()
        dwUpCant = 2
        dwDownCant = 2
        dwStubMargin1 = 10
        dwStubMargin2 = 10
        dwForeMLimit = 0
        dwSlewMinus = 70
        dwSlewPlus = 110
        dblExclusionZone = 1.0
        dwLoadLimit1 = 3000
        dwLoadLimit2 = 3000
        dblLimits(0) = 38
        dblLimits(1) = 60
        dblLimits(2) = 65
        dblLimits(3) = 90

    End Sub
    Public Sub New()
        Initialise()
    End Sub
    Public ReadOnly Property MaxStubAngle() As Integer
        Get
            Dim dblReturn As Double
            Dim slewTemp As Integer
            ' Returned unchanged when the height is not above the zone or the slew lies outside
            ' both windows.
            dblReturn = dblStubMax
            If dblHeight / 1000 > dblExclusionZone Then
                ' The slew is rounded by CInt and both window ends are excluded. Example: slew 90
                ' and cant +3, which exceeds dwUpCant 2, give dblLimits(0) = 38.
                If CInt(dblSlewAngle) > dwSlewMinus And CInt(dblSlewAngle) < dwSlewPlus Then  ' must be between - to +
                    If dblFCantAngle > 0 Then          ' check for +ve upcant
                        If Math.Abs(dblFCantAngle) > dwUpCant Then
                            dblReturn = dblLimits(0)
                        Else
                            dblReturn = dblLimits(1)
                        End If
                    Else
                        If (Math.Abs(dblFCantAngle) >= dwDownCant) Then
                            dblReturn = dblLimits(3)
                        Else
                            dblReturn = dblLimits(2)
                        End If
                    End If
                End If
                ' Mirrored window with the cant sign meaning reversed: positive cant uses the
                ' down-cant limits. Example: slew 270 gives 90, and cant +3 (at least 2) gives
                ' dblLimits(3) = 90. When this window matches, it overrides the first.
                slewTemp = (360 - Math.Round(dblSlewAngle))
                If slewTemp > dwSlewMinus And slewTemp < dwSlewPlus Then ' must be between - to +
                    If dblFCantAngle > 0 Then          ' check for +ve upcant
                        If Math.Abs(dblFCantAngle) >= dwDownCant Then
                            dblReturn = dblLimits(3)
                        Else
                            dblReturn = dblLimits(2)
                        End If
                    Else
                        If Math.Abs(dblFCantAngle) > dwUpCant Then
                            dblReturn = dblLimits(0)
                        Else
                            dblReturn = dblLimits(1)
                        End If
                    End If
                End If

                ' Example: limit 38 and load 3500 above 3000 give 48. Only dwStubMargin1 is added
                ' here, unlike StabilityState.
                If dblMl > dwLoadLimit1 Then   'check for load then increase stub margin
                    dblReturn += dwStubMargin1
                End If
            End If
            MaxStubAngle = dblReturn
        End Get
    End Property
    Public ReadOnly Property StabilityState() As eStablityState
        Get
            Dim isNotStable As Boolean = False
            Dim usedSTUB As Double
            Dim tempSlew As Integer
            StabilityState = eStablityState.Stable
            ' The margins are nested: above dwLoadLimit2 only dwStubMargin2 is subtracted,
            ' otherwise dwStubMargin1 above dwLoadLimit1. With the equal defaults of 3000, a load
            ' of 3500 subtracts 10.
            usedSTUB = dblFPreBoomA
            If dblMl > dwLoadLimit1 Then
                If dblMl > dwLoadLimit2 Then
                    usedSTUB -= dwStubMargin2
                Else
                    usedSTUB -= dwStubMargin1
                End If
            End If
            If (CInt(dblSlewAngle) > dwSlewMinus) And (CInt(dblSlewAngle) < dwSlewPlus) Then ' must be between - to +
                If dblFCantAngle > 0 Then          ' check for +ve upcant
                    ' The helpers return True when the stub exceeds the chosen limit, and that
                    ' result is taken as not stable.
                    isNotStable = IsUpCantStable(usedSTUB, dwUpCant, dblLimits(0), dblLimits(1))
                Else
                    isNotStable = IsDownCantStable(usedSTUB, dwDownCant, dblLimits(2), dblLimits(3))
                End If
                If isNotStable Then
                    ' The window midpoint is (110 - 70) / 2 + 70 = 90. Example: slew 80 gives
                    ' CutRightSlew, and 100 gives CutLeftSlew.
                    If CInt(dblSlewAngle) < (((dwSlewPlus - dwSlewMinus) / 2) + dwSlewMinus) Then
                        StabilityState = eStablityState.CutRightSlew
                    Else
                        StabilityState = eStablityState.CutLeftSlew

                    End If
                End If
            End If
            tempSlew = 360 - Math.Round(dblSlewAngle)
            If tempSlew > dwSlewMinus And tempSlew < dwSlewPlus Then
                If dblFCantAngle > 0 Then ' check for +ve cant
                    isNotStable = IsDownCantStable(usedSTUB, dwDownCant, dblLimits(2), dblLimits(3))
                Else
                    isNotStable = IsUpCantStable(usedSTUB, dwUpCant, dblLimits(0), dblLimits(1))
                End If
                If isNotStable Then
                    ' The mirrored window swaps the cut directions. Example: slew 280 gives 80,
                    ' below 90, so CutLeftSlew.
                    If tempSlew < (((dwSlewPlus - dwSlewMinus) / 2) + dwSlewMinus) Then
                        StabilityState = eStablityState.CutLeftSlew

                    Else
                        StabilityState = eStablityState.CutRightSlew
                    End If
                End If
            End If
            ' Forces Stable only when the height is strictly below the zone. At exact equality the
            ' state stands, while MaxStubAngle already returns dblStubMax.
            If (dblHeight / 1000) < (dblExclusionZone) Then StabilityState = eStablityState.Stable
        End Get

    End Property
    ''' <summary>
    ''' Compares against stubUpCantAbove when the absolute cant exceeds cantAboveLim, otherwise
    ''' against stubUpCantBelow. Both comparisons are strict.
    ''' </summary>
    Private Function IsUpCantStable(ByVal StubChk As Double, ByVal cantAboveLim As Integer, ByVal stubUpCantAbove As Double, ByVal stubUpCantBelow As Double) As Boolean
        IsUpCantStable = False
        If Math.Abs(dblFCantAngle) > cantAboveLim Then 'check cant > upcant
            If (StubChk > stubUpCantAbove) Then 'stub > stubupcant
                IsUpCantStable = True
            End If
        Else
            If (StubChk > stubUpCantBelow) Then 'stub > stubupcant
                IsUpCantStable = True
            End If
        End If

    End Function
    ''' <summary>
    ''' At or beyond cantBelowLim the stub is compared with the fourth argument, otherwise with the
    ''' third. The callers pass dblLimits(2) and dblLimits(3) in that order.
    ''' </summary>
    Private Function IsDownCantStable(ByVal StubChk As Double, ByVal cantBelowLim As Integer, ByVal stubDnCantAbove As Double, ByVal stubDnCantBelow As Double) As Boolean
        IsDownCantStable = False
        If Math.Abs(dblFCantAngle) >= cantBelowLim Then 'check cant >= downcant
            If (StubChk > stubDnCantBelow) Then 'check stub > stubdowncant
                IsDownCantStable = True

            End If
        Else
            If (StubChk > stubDnCantAbove) Then
                IsDownCantStable = True
            End If
        End If

    End Function
    Public Enum eStablityState
        Stable
        CutLeftSlew
        CutRightSlew
    End Enum

End Class
