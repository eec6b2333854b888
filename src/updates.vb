Option Explicit On

Imports MelviVik.Module2

Public Module updates

    ''' <summary>
    ''' Set by the service screen so DoMismatch can ignore a lost board while it is open and shortly
    ''' after.
    ''' </summary>
    Public blnInServiceScreen As Boolean = False
    Public LeftServiceTicks As Integer = 0

    ''' <summary>
    ''' Nullable so the first DoMismatch call loads the starting values.
    ''' </summary>
    Private LastDateTime As Date?
    Public dwStoppedCounter As Long? = Nothing


#Region "Math Routines"

    ''' <summary>
    ''' anytimerenabled is set back to True afterwards, not to its earlier value.
    ''' </summary>
    Private Sub ReportHere(ByVal lpszMessage As String)
        anytimerenabled = False
        frmMsg.Show(lpszMessage, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        anytimerenabled = True
    End Sub

    ''' <summary>
    ''' Complex multiplication used throughout as a 2-D rotation. Passing (cos θ, sin θ) as one
    ''' factor turns the other point by θ, and (cos θ, -sin θ) turns it back by θ. Example: (1, 0)
    ''' times (0, 1) gives (0, 1), a quarter turn. The inputs are ByVal, so a caller may pass the
    ''' same variable as an output and an input and both results still use the old value.
    ''' </summary>
    Public Sub Imul(ByRef xr As Double, ByRef yr As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
        ' complex multiplication of (x1, y1) by (x2, y2)
        xr = x1 * x2 - y1 * y2
        yr = x1 * y2 + x2 * y1
    End Sub

    Public Sub DoCog(ByRef mc As Double, ByRef xc As Double, ByRef yc As Double, ByVal m1 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal m2 As Double, ByVal x2 As Double, ByVal y2 As Double)
        ' cog of two masses
        mc = m1 + m2
        ' With zero total mass the first point is kept. Example: 2 at x 0 and 1 at x 3 give mass 3
        ' at x 1.
        xc = x1
        yc = y1
        If mc <> 0 Then
            Try
                xc = (m1 * x1 + m2 * x2) / mc
                yc = (m1 * y1 + m2 * y2) / mc
            Catch
                xc = x1
                yc = y1
            End Try
        End If
    End Sub

    Public Sub SlewTrig()
        Static gradmm As Integer
        Static gradMod As Integer
        ' works out slew trig functions and puts slew into buffer
        'Uses dblFGradAngleR, dblFCantAngleR, dblSlewTarg, dblSlewAngle
        'dwTurretSensor
        'Sets dblTurretA, dblRollA, Assuming dblFGradAngle and dblFCantAngle set already
        'Sets dblCosRoll, dblSinRoll, gradmm, CantMM, preceded by SetGaugeInt and ReadMCS

        dblSlewRad = dblSlewAngle * (Math.PI / 180)
        dblCosSlew = Math.Cos(dblSlewRad)
        dblSinSlew = Math.Sin(dblSlewRad)

        dblTemp = dblSlewTarg * (Math.PI / 180)
        dblCosSlewTarg = Math.Cos(dblTemp)
        dblSinSlewTarg = Math.Sin(dblTemp)

        'Do absolute
        If dwTurretSensor = 1 Then
            ' Treats (grad, cant) as a vector and turns it by the slew. Example: raw grad 2 and
            ' cant 0 at slew 90 give grad 0 and cant 2.
            Imul(dblFGradAngle, dblFCantAngle, dblCosSlew, dblSinSlew, dblFGradAngleR, dblFCantAngleR)
        Else
            dblFGradAngle = dblFGradAngleR
            dblFCantAngle = dblFCantAngleR
        End If
        ' Must follow the grad and cant assignment because DoTurret reads dblFGradAngle and
        ' dblFCantAngle.
        DoTurret()

        dblCantRad = dblFCantAngle * (Math.PI / 180)
        dblSinCant = Math.Sin(dblCantRad)
        dblCosCant = Math.Cos(dblCantRad)
        ' Cant expressed as height difference across the gauge: sin(cant) × dwGauge.
        dblCantmm = dblSinCant * dwGauge

        dblGradRad = dblFGradAngle * (Math.PI / 180)
        dblSinGrad = Math.Sin(dblGradRad)
        dblCosGrad = Math.Cos(dblGradRad)
        ' Rise in parts per thousand. Example: 0.5° gives sin ≈ 0.00873, so gradmm is 9, and 1/tan
        ' ≈ 114.6 rounds to gradMod 115, shown as "1:115".
        gradmm = CInt(1000.0# * dblSinGrad)
        dblTanGrad = Math.Tan(dblGradRad)
        ' Guards the reciprocal near level. gradMod is Static, so it keeps its last value, but
        ' that case always shows LEVEL because |gradmm| rounds to 0.
        If dblTanGrad > 0.0001 Or dblTanGrad < -0.0001 Then
            gradMod = CInt(1.0# / dblTanGrad)
        End If
        ' gradmm from -3 to 3 reads LEVEL. For a downhill grade gradMod is negative, and 0 -
        ' gradMod prints it as a positive ratio after "-1:".
        If gradmm < -3 Then
            strGradmm = "-1:" & Format(0 - gradMod, "##0")
        ElseIf gradmm < 4 Then
            strGradmm = "LEVEL"
        Else
            strGradmm = "1:" & Format(gradMod, "##0")
        End If
    End Sub

    ''' <summary>
    ''' Turns the frame grad and cant back by the slew. When SlewTrig first turned the raw values
    ''' forward by the slew (turret sensor 1), dblTurretA and dblRollA come back equal to the raw
    ''' dblFGradAngleR and dblFCantAngleR, up to rounding.
    ''' </summary>
    Public Sub DoTurret()
        ' This computes turret rotation and its rate of change
        'Sets; dblTurretA, dblTurretRad, CosTurret, SinTurret, dblRollRad, CosRoll, SinRoll
        'Based on; CosSlew, SinSlew, dblFGradAngleR, dblFCantAngleR

        Imul(dblTurretA, dblRollA, dblCosSlew, -dblSinSlew, dblFGradAngle, dblFCantAngle)
        dblTurretRad = dblTurretA * (Math.PI / 180)
        dblCosTurret = Math.Cos(dblTurretRad)
        dblSinTurret = Math.Sin(dblTurretRad)
        dblRollRad = dblRollA * (Math.PI / 180)
        dblCosRoll = Math.Cos(dblRollRad)
        dblSinRoll = Math.Sin(dblRollRad)
    End Sub

    Public Sub DoHiLowRail()

        If eLowRailInputOptions = enumLowRailInputOptions.DualInput Then
            If dwLowRailIp = 1 And dwLowRailIp2 = 1 Then
                dwLoRail = 1
            Else
                dwLoRail = 0
            End If
        ElseIf eLowRailInputOptions = enumLowRailInputOptions.SingleInput Then
            dwLoRail = dwLowRailIp
        End If
    End Sub

    ''' <summary>
    ''' Builds the arm as a chain of four segments: 1 stub, 2 fore, 3 dipper or alt dipper, 4 quick
    ''' hitch or jib. Each angle is absolute, not relative to the previous segment. It also builds
    ''' the same chain at the target angles and finds the arm COG, hook point, highest and furthest
    ''' points, and the side extents against the walls.
    ''' </summary>
    Public Sub DoArm()
        'Uses

        'dblFGradAngle etc.;
        'dblXbh(i), dblYbh
        'dblFbr,dblDbr,dblDramr,dblDframr,dblFPreBoomA,
        '                dblSb,dblDb,dblFb,dblSbr,dblSfcr,dblSgcr,dblMsc,dblMfc,dblMdc,dblMrdr
        '
        '                dblForeBoomTarg,dblDipperTarg,dblAltDipperTarg,
        '                dblAlpX, dblAlpY, dblAlp2X, dblAlp2Y,
        '                dblHrlt, dblYs, dblYsRl, dblYbRl
        '                dwHookOn,dwWFbOn

        'dblforemin,dblforemax,dblfcbmin,dblfcbmax,dblfdmin,dblfdmax

        'Sets values by instantaneous rotations
        'dblHighestCurr, dblRadiusEnd, dblHgtEnd,
        '                dblArmRadius, dblArmHeight,
        '                dblAf, dblAg, dblRadius, dblHeight,dblRadiusHook, dblheighthook,
        '                dblHighest,
        '                dblFurthest,dblXhook,dblYhook,
        '                dblArmSide, dblArmSideCurr,dblHeightTarg
        'dblMa
        'Explanation for the head coords
        'Head coords are relative to the Head wrt the Rear Link Top pivot. They are at point HeadSB.
        ' The Head is not part of the arm but is located with the Rear Buffer
        'There are three In this version
        ' POINT 1) The Rear Buffer pivot or A
        ' POINT 2) The Dip buffer Pivot or A2,it sits on A.
        ' POINT 3) The High Boom Pivot b or bhl need A brought up to A2 to get them in the right place
        ' POINT 4) The Lower Boom pivot or A andA2 , it sits on A, need to be brought DOWN to get A to its right place. 
        'There are four things within the ARm Itself
        ' 1) The Stub
        ' 2) The Fore
        ' 3) The Dipper
        ' 4)The Altdipper
        'DIPPER ARM FIT
        'This beginning section mirrors the beginning section of the alt dipper fit
        ' The four arm components are relative
        Static segLen(4) As Double
        Static segTail(4) As Double
        Static segMass(4) As Double
        Static segCogF(4) As Double
        Static segCogG(4) As Double
        Static segCos(4) As Double
        Static segSin(4) As Double
        Static segCosTarg(4) As Double
        Static segSinTarg(4) As Double
        Static dblS As Double
        Static dblCosPb, dblSinPb, dblCosFb, dblSinFb, dblCosDb, dblSinDb, dblCosAlt, dblSinAlt As Double
        Static f, j As Integer
        Static dblTemp1, dblTemp2 As Double
        Static hookDx, hookDy, rotX, g, h As Double
        Static g1, g2, g3, g4, g5 As Double
        Dim e As Double
        ' Stub
        segLen(1) = dblSb
        segTail(1) = 0.0#
        segMass(1) = dblMsc
        segCogF(1) = dblSfc
        segCogG(1) = dblSgc
        dblS = dblFPreBoomA * (Math.PI / 180)
        dblCosPb = Math.Cos(dblS)
        segCos(1) = dblCosPb
        dblSinPb = Math.Sin(dblS)
        segSin(1) = dblSinPb
        IncludedAngles(0) = dblFPreBoomA
        MinIncludedAngles(0) = dblStubMin
        MaxIncludedAngles(0) = dblStubMax
        ' Foreboom
        ' NO;2 is the foreboom when not DIP1 fit as detected here
        ' The fore can go to zero and the dipper is then sitting on the pre
        If dblFb <> 0.0# Then 'BOOM EXISTS
            ' Fore
            segLen(2) = dblFb
            segTail(2) = dblFbr
            segMass(2) = dblMfc
            segCogF(2) = dblFfc
            segCogG(2) = dblFgc
            dblS = dblFForeBoomA * (Math.PI / 180)
            dblCosFb = Math.Cos(dblS)
            segCos(2) = dblCosFb
            dblSinFb = Math.Sin(dblS)
            segSin(2) = dblSinFb
            dblHighestCurr = 0.0#
        Else
            ' no fore boom, we need to use this to carry the Dipperperm
            segLen(2) = 0.0#
            segTail(2) = 0.0#
            segMass(2) = 0.0#
            segCogF(2) = 0.0#
            segCogG(2) = 0.0#
            dblCosFb = 1.0#
            segCos(2) = dblCosFb
            dblSinFb = 0.0#
            segSin(2) = 0.0#
            ' With no fore boom, segment 2 has zero length and cos 1, so joint 2 equals joint 1
            ' and the dipper hangs off the stub top. The height search starts from the bend point
            ' turned by the stub angle.
            dblHighestCurr = segCos(1) * dblYBend + segSin(1) * dblXBend
        End If
        ' Included angle between neighbouring segments. Example: stub 60 and fore -30 give 180 -
        ' 30 - 60 = 90.
        IncludedAngles(1) = 180 + dblFForeBoomA - dblFPreBoomA
        MinIncludedAngles(1) = dblForeMin
        MaxIncludedAngles(1) = dblForeMax
        ' Dipper
        If dwAltDipFit = 0 Then 'single lega
            segLen(3) = dblDb
            ' The extension sensor reading is added to the dipper length.
            If AnalogInputChannels(1).IsAllocated Then segLen(3) = segLen(3) + AnalogInputChannels(1).UnfilteredCalibratedValue
            segTail(3) = dblDbr
            segMass(3) = dblMdc
            segCogF(3) = dblDfc
            segCogG(3) = dblDgc
            dblS = dblFDipperA * (Math.PI / 180)
            ' Whether the dipper angle is measured against the fore or the stub is chosen by
            ' dblMf.
            If dblMf <> 0.0# Then
                IncludedAngles(2) = 180 + dblFDipperA - dblFForeBoomA
            Else
                IncludedAngles(2) = 180 + dblFDipperA - dblFPreBoomA
            End If
            MinIncludedAngles(2) = dblDipperMin
            MaxIncludedAngles(2) = dblDipperMax
        Else ' Double Lega
            segLen(3) = dblAltDb
            segTail(3) = dblAltDbr
            segMass(3) = dblAltMdc
            segCogF(3) = dblAltDfc
            segCogG(3) = dblAltDgc
            dblS = dblFAltDipperA * (Math.PI / 180)
            If dblMf <> 0.0# Then
                IncludedAngles(2) = 180 + dblFAltDipperA - dblFForeBoomA
            Else
                IncludedAngles(2) = 180 + dblFAltDipperA - dblFPreBoomA
            End If
            MinIncludedAngles(2) = dblAltDipperMin
            MaxIncludedAngles(2) = dblAltDipperMax
        End If
        dblCosDb = Math.Cos(dblS)
        segCos(3) = dblCosDb
        dblSinDb = Math.Sin(dblS)
        segSin(3) = dblSinDb
        ' AltDipper
        ' This requires the Altdipper COG to be set by the ReadMcs routine
        ' We should handle the jib buffer exits by using an assumed clever buffer XB value
        segLen(4) = 0.0#
        ' Segment 4 defaults to zero length with cos 1 and sin 0, so joint 4 coincides with joint
        ' 3 when nothing is fitted.
        segTail(4) = 0.0#
        segMass(4) = 0.0#
        segCogF(4) = 0.0#
        segCogG(4) = 0.0#
        segCos(4) = 1.0#
        segSin(4) = 0.0#
        ' Hook configuration bit 2 with the single dipper, or bit 32 with the alt fit, adds the
        ' quick hitch length and mass to segment 4.
        If ((dwHookConfig And 2) = 2 And dwAltDipFit = 0) Or ((dwHookConfig And 32) = 32 And dwAltDipFit = 1) Then
            segLen(4) = dblQhDb
            segTail(4) = 0.0#
            segMass(4) = dblQhMd
            segCogF(4) = dblQhDf
            segCogG(4) = dblQhDg
        End If
        If dwAltDipOpt = eSpecialSensorOpt.jib And dwHookOn = 3 And jibAttached Then 'Only display the full arm on an external jib
            ' mismatched this may be out of synchronisation and therefore brought into regs.
            If AnalogInputChannels(3).IsAllocated Then
                segLen(4) = dblAltDb + AnalogInputChannels(3).UnfilteredCalibratedValue
            Else
                segLen(4) = dblAltDb
            End If
            segTail(4) = dblAltDbr
            segMass(4) = dblAltMdc
            segCogF(4) = dblAltDfc
            segCogG(4) = dblAltDgc
            dblS = dblFAltDipperA * (Math.PI / 180)
            dblCosAlt = Math.Cos(dblS)
            segCos(4) = dblCosAlt
            dblSinAlt = Math.Sin(dblS)
            segSin(4) = dblSinAlt
            ' Runs after segMass(4), segCogF(4) and segCogG(4) were copied from dblAltMdc,
            ' dblAltDfc and dblAltDgc above, so moving this line changes which combined values
            ' this cycle uses.
            DoCog(dblAltMdc, dblAltDfc, dblAltDgc, dblAltMd, dblAltDf, dblAltDg, dblAltMrd, segLen(4) + dblAltWFb, dblAltGrd)
            MinIncludedAngles(3) = dblAltDipperMin
            MaxIncludedAngles(3) = dblAltDipperMax
            IncludedAngles(3) = 180 + dblFAltDipperA - dblFDipperA
        End If
        ' The standard arm
        'Targeted Arm Set values
        dblXT(0) = 0.0#
        dblYT(0) = 0.0#
        dblS = dblPreBoomTarg * (Math.PI / 180)
        segCosTarg(1) = Math.Cos(dblS)
        segSinTarg(1) = Math.Sin(dblS)
        If dblFb <> 0.0# Then
            dblS = dblForeBoomTarg * (Math.PI / 180)
            segCosTarg(2) = Math.Cos(dblS)
            segSinTarg(2) = Math.Sin(dblS)
            dblHighest = 0.0#
        Else
            segCosTarg(2) = 1.0#
            segSinTarg(2) = 0.0#
            dblHighest = segCosTarg(1) * dblYBend + segSinTarg(1) * dblXBend
        End If
        dblS = dblDipperTarg * (Math.PI / 180)
        segCosTarg(3) = Math.Cos(dblS)
        segSinTarg(3) = Math.Sin(dblS)
        ' Now for the targeted arm, the altDipper
        segCosTarg(4) = 1.0#
        segSinTarg(4) = 0.0#
        If (dwAltDipOpt = eSpecialSensorOpt.jib And dwHookOn = 3) Then
            dblS = dblAltDipperTarg * (Math.PI / 180)
            segCosTarg(4) = Math.Cos(dblS)
            segSinTarg(4) = Math.Sin(dblS)
        End If
        ' Put arm out
        ' This definitely sets the top of the Stub as 0,0 in space
        If dwRoadDuty = 1 Then ' suspended
            ' Base height by support: road with stabilisers, road, high rail, low rail. The same
            ' choice is repeated for dblHighest further down, and the two must stay in step.
            If dwStabPatt > 0 Then ' stabs deployed
                dblYbase = dblYsStab
            Else ' No stabs
                dblYbase = dblYs
            End If
        ElseIf dwLoRail = 0 Then
            dblYbase = dblYsRl
        Else '
            dblYbase = dblYsLoRl
        End If
        dblX(0) = 0.0#
        dblY(0) = 0.0#
        dblAf = 0.0#
        dblAg = 0.0#
        ' j trails f, so each joint is the previous joint plus length × (cos, sin) of its own
        ' absolute angle. The stub top is joint 0 at (0, 0).
        j = 0
        dblFurthest = 0.0#
        dblHgtEnd = 0.0#
        dblRadiusEnd = 0.0#
        ' 1-4 is the Fore ,Stub and the two dip buffers
        For f = 1 To 4
            ' Do actual arm first
            dblX(f) = dblX(j) + segLen(f) * segCos(f)
            dblY(f) = dblY(j) + segLen(f) * segSin(f)
            '
            If f = 3 AndAlso dwAltDipFit = 0 Then
                ' Dipperperm side and position read
                dblX(3) = dblX(3) - dblDipperYStep * segSin(3)
                ' The dipper step moves the tip at right angles to the dipper. At angle 0, the
                ' step is added to y. The alt step below uses the opposite sign.
                dblY(3) = dblY(3) + dblDipperYStep * segCos(3)
            End If
            '
            If f = 4 And dwHookOn = 3 Then

                ' This moves the pickup point along of the altdip by the position registered on the pot
                ' Moved by the ammount detected by the crowd on the inclinometer which is the program variable dblAltStep
                ' Position step is sensed and lengthwise movement called instantaneously
                dblX(4) = dblX(4) + dblAltStep * segSin(4)
                dblY(4) = dblY(4) - dblAltStep * segCos(4)
            End If
            '
            dblTemp2 = dblY(j)
            dblTemp1 = dblX(j)
            ' ctUpdateArmInfo, too	
            If dblRadiusEnd < dblTemp1 Then
                dblRadiusEnd = dblTemp1
                dblHgtEnd = dblTemp2
            End If
            '
            e = -segTail(f) * segSin(f)
            If dwExactTails = 1 Then
                dblTemp2 = dblY(j) + If(e > 0.0#, e, 0.0#)
            Else
                dblTemp2 = dblY(j) + segTail(f)
            End If
            If f = 3 Then
                dippTailHeight = dblTemp2
            End If
            If dblHighestCurr < dblTemp2 Then dblHighestCurr = dblTemp2
            ' Targeted arm
            dblXT(f) = dblXT(j) + segLen(f) * segCosTarg(f)
            dblYT(f) = dblYT(j) + segLen(f) * segSinTarg(f)
            '
            If f = 3 AndAlso dwAltDipFit = 0 Then
                ' Dipperperm side and position read
                dblXT(3) = dblXT(3) - dblDipperYStep * segSinTarg(3)
                dblYT(3) = dblYT(3) + dblDipperYStep * segCosTarg(3)
            End If
            '
            If f = 4 And dwHookOn = 3 Then

                ' This moves the pickup point along of the altdip by the position registered on the pot
                ' Moved by the ammount detected by the crowd on the inclinometer which is the program variable dblAltStep
                ' Position step is sensed and lengthwise movement called instantaneously
                dblXT(4) = dblXT(4) + dblAltStep * segSinTarg(4)
                dblYT(4) = dblYT(4) - dblAltStep * segCosTarg(4)
            End If
            '
            ' Bottom backbuffer
            ' These move with the arm, relative coords only
            dblXBck(f) = -segTail(f) * segCos(f)
            dblYBck(f) = -segTail(f) * segSin(f)
            ' These don't move they are absolute
            dblXBckT(f) = -segTail(f) * segCosTarg(f)
            dblYBckT(f) = -segTail(f) * segSinTarg(f)
            If dwExactTails = 1 Then
                dblTemp1 = dblXT(j) + If(dblXBck(f) > 0.0#, dblXBck(f), 0.0#)
                dblTemp2 = dblYT(j) + If(dblYBck(f) > 0.0#, dblYBck(f), 0.0#)
            Else
                dblTemp1 = dblXT(j) + segTail(f)
                dblTemp2 = dblYT(j) + segTail(f)
            End If
            If dblHighest < dblTemp2 Then dblHighest = dblTemp2
            If dblFurthest < dblTemp1 Then dblFurthest = dblTemp1
            ' Arm with Instantaneous rot put in, if just targeted arm then rotation is zero

            ' Centres of gravity of the sub parts of the arm
            dblCogX(f) = dblX(j) + segCos(f) * segCogF(f) - segSin(f) * segCogG(f)
            ' COG offsets are along (F) and across (G) the segment and are turned by its angle.
            ' Example: angle 90, F 1000, G 0 put the COG 1000 straight above the joint.
            dblCogY(f) = dblY(j) + segCos(f) * segCogG(f) + segSin(f) * segCogF(f)

            ' Centre of gravity of the arm
            ' ctUpdateArmInfo

            If f = 4 And dwHookOn = 3 Then
                ' This moves the pickup point along of the altdip by the position registered on the pot
                ' Moved by the ammount detected by the crowd on the inclinometer which is the program variable dblAltStep
                ' Position step is sensed and lengthwise movement called instantaneously
                dblCogX(4) = dblCogX(4) + dblAltStep * segSin(4)
                dblCogY(4) = dblCogY(4) - dblAltStep * segCos(4)

            End If
            ' Mass-weighted sums. They become the arm COG only after the division by dblMa below.
            dblAf = dblAf + dblCogX(f) * segMass(f)
            dblAg = dblAg + dblCogY(f) * segMass(f)
            j = f
        Next f
        dippArmHeadHeight = dblYT(3) + dblArmHead
        dblXHook = dblX(3)
        dblYHook = dblY(3)
        ' Hook point by dwHookOn: 0 is the dipper end, 2 and 3 are joint 4, and 1 and 4 take a
        ' lift-point offset turned by the dipper angle from the dipper pivot, joint 2. Example:
        ' offset (1000, 0) with the dipper at -90 puts the hook 1000 straight below the pivot.
        If dwHookOn = 2 Then
            dblXHook = dblX(4)
            dblYHook = dblY(4)
        ElseIf dwHookOn = 1 Then
            If dwAltDipFit = 0 Then
                Imul(hookDx, hookDy, dblAlpX, dblAlpY, segCos(3), segSin(3))
            Else
                Imul(hookDx, hookDy, dblAltDippAlpX, dblAltDippAlpY, segCos(3), segSin(3))
            End If
            dblXHook = dblX(2) + hookDx
            dblYHook = dblY(2) + hookDy
        ElseIf dwHookOn = 4 Then
            If dwAltDipFit = 0 Then
                Imul(hookDx, hookDy, dblAlp2X, dblAlp2Y, segCos(3), segSin(3))
            Else
                Imul(hookDx, hookDy, dblAltDippAlp2X, dblAltDippAlp2Y, segCos(3), segSin(3))
            End If
            dblXHook = dblX(2) + hookDx
            dblYHook = dblY(2) + hookDy
        ElseIf dwHookOn = 3 Then
            dblXHook = dblX(4)
            dblYHook = dblY(4)
        End If
        If dwAltDipFit = 0 Then
            dblMa = dblMsc + dblMfc + dblMdc + segMass(4)
        Else
            dblMa = dblMsc + dblMfc + dblAltMdc + segMass(4)
        End If
        ' When dblMa is zero, dblAf and dblAg are left as the undivided sums.
        If dblMa <> 0.0# Then
            dblAf = dblAf / dblMa
            TrapOflo(dblAf)
            dblAg = dblAg / dblMa
            TrapOflo(dblAg)
        End If
        ' Moves stub-top coordinates to the machine frame: dblYbase up from the base and dblXs out
        ' from the slew centre.
        dblHeight = dblYbase + dblY(4)
        dblHeightTarg = dblYbase + dblYT(4)
        dblHeightHook = dblYbase + dblYHook
        dblRadius = dblXs + dblX(4)
        dblRadiusTarg = dblXs + dblXT(4)
        dblRadiusHook = dblXs + dblXHook
        ' With a boom encoder, the arm point is turned back by the turret angle.
        If dwEncoderBoom <> 0 Then
            If dwAltDipOpt = eSpecialSensorOpt.jib And jibAttached Then
                Imul(dblArmRadius, dblArmHeight, dblCosTurret, -dblSinTurret, dblX(4), dblY(4))
            Else
                Imul(dblArmRadius, dblArmHeight, dblCosTurret, -dblSinTurret, dblX(3), dblY(3))
            End If
        Else
            If dwAltDipOpt = eSpecialSensorOpt.jib And jibAttached Then
                dblArmRadius = dblX(4)
                dblArmHeight = dblY(4)
            Else
                dblArmRadius = dblX(3)
                dblArmHeight = dblY(3)
            End If
        End If
        ' Warns earlier 'ctUpdateArmInfo
        '
        dblTemp2 = dblYT(3) + dblArmHead
        If dblHighest < dblTemp2 Then dblHighest = dblTemp2
        dblTemp2 = dblY(3) + dblArmHead
        If dblHighestCurr < dblTemp2 Then dblHighestCurr = dblTemp2
        '
        dblTemp2 = dblYT(4)
        If dblHighest < dblTemp2 Then dblHighest = dblTemp2
        dblTemp2 = dblY(4)
        If dblHighestCurr < dblTemp2 Then dblHighestCurr = dblTemp2
        If dblFurthest < dblXT(4) Then dblFurthest = dblXT(4)
        ' Moves dblFurthest to the slew-centre frame. All comparisons above are in the stub-top
        ' frame and must come before this line.
        dblFurthest = dblXs + dblFurthest
        If dwRoadDuty = 1 Then
            If dwStabPatt > 0 Then
                dblHighest = dblYsStab + dblHighest
                dblHighestCurr = dblYsStab + dblHighestCurr
            Else
                dblHighest = dblYs + dblHighest
                dblHighestCurr = dblYs + dblHighestCurr
            End If
        ElseIf dwLoRail = 0 Then
            dblHighest = dblYsRl + dblHighest
            dblHighestCurr = dblYsRl + dblHighestCurr
        Else
            dblHighest = dblYsLoRl + dblHighest
            dblHighestCurr = dblYsLoRl + dblHighestCurr
        End If
        'ctUpdateGCStub, 10
        ' Special bit to locate dipperperm for differral test mode - Makes the nose side do its thing
        If dwOpConfig = 10 Then
            dblS = dblDipperA * (Math.PI / 180)
            dblDippRadius = Math.Cos(dblS) * dblDb
            dblShortHeight = Math.Sin(dblS) * dblDb
            dblShortRadius = dblOffsetL + dblDippRadius
            dblS = dblOffsetAngle * (Math.PI / 180)
            dblShortHead = Math.Cos(dblS) * dblShortRadius
            dblNoseSide = Math.Sin(dblS) * dblShortRadius
            ' This contributes to the overall height calc, it contributes the slew but keeps dipperperm vert
            dblFurthest = dblXs + dblXT(1) + (dblFb - dblOffsetL) * segCosTarg(2)
            ' Offset boom layout for op config 10. The nose position comes from the offset angle
            ' and length, and dblNoseA is its bearing.
            dblNoseX = dblShortHead * segCosTarg(2) + dblShortHeight * segSinTarg(2) + dblFurthest
            dblNoseA = Math.Atan2(dblNoseSide, dblNoseX) * (180 / Math.PI)
            '
            If dblFEitherDipperA < -90 Then dblNoseX = dblNoseX + segTail(3)
            '
            dblNoseR = Math.Sqrt(dblNoseSide * dblNoseSide + dblNoseX * dblNoseX)
            Imul(rotX, dblArmSide, dblNoseX, dblNoseSide, dblCosSlewTarg, dblSinSlewTarg)
            g = dblFurthest * dblSinSlewTarg
            h = dblFurthest * dblSinSlew
            dblArmSideCurr = h
        Else
            dblNoseA = 0.0#
            dblNoseR = dblFurthest
            If dwZBoomSet = 1 Then
                'dimension the nose measurement at right angles to the zboom pivot
                'compensates for drift of the zboom pivot along the xsb and the difference between the nose left and nose right
                'also the different pivot positions on the out of centre left and right confignurations
                Dim dblFNoseThetaL As Double
                Dim dblFNoseThetaR As Double
                Dim dblTownR As Double
                Dim dblTownL As Double
                ' Nose left and nose right use pivots shifted from the central one, so each side
                ' gets its own distance and angle to the furthest point.
                dblFNoseThetaL = dblZBoomCentral - dblZBoomMLeft
                dblFNoseThetaR = dblZBoomCentral - dblZBoomMRight
                dblTownL = dblFurthest - dblFNoseThetaL * dblCosFb
                dblFurthestNoseLeft = Math.Sqrt(dblZBoomLSquared + dblTownL * dblTownL)
                dblZBoomLAngle = Math.Atan2(dblZBoomL, dblTownL) * (180 / Math.PI)
                dblTownR = dblFurthest - dblFNoseThetaR * dblCosFb
                dblFurthestNoseRight = Math.Sqrt(dblZBoomRSquared + dblTownR * dblTownR)
                dblZBoomRAngle = Math.Atan2(dblZBoomR, dblTownR) * (180 / Math.PI)

                g = dblFurthest * dblSinSlewTarg
                h = dblFurthest * dblSinSlew
                Select Case ZBoomPosition
                    Case 1 'nose left
                        dblArmSide = dblFurthestNoseLeft * Math.Sin(FMod360(dblSlewTarg - dblZBoomLAngle) * (Math.PI / 180))
                        dblArmSideCurr = dblFurthestNoseLeft * Math.Sin(FMod360(dblSlewAngle - dblZBoomLAngle) * (Math.PI / 180))
                    Case 3 'nose right
                        dblArmSide = dblFurthestNoseRight * Math.Sin(FMod360(dblSlewTarg + dblZBoomRAngle) * (Math.PI / 180))
                        dblArmSideCurr = dblFurthestNoseRight * Math.Sin(FMod360(dblSlewAngle + dblZBoomRAngle) * (Math.PI / 180))
                    Case Else 'central nose
                        ' dblArmSide is the relative side offset at the furthest end of the crane arm
                        dblArmSide = g
                        dblArmSideCurr = h
                End Select
            Else
                ' dblArmSide is the relative side offset at the furthest end of the crane arm
                g = dblFurthest * dblSinSlewTarg
                h = dblFurthest * dblSinSlew
                dblArmSide = g
                dblArmSideCurr = h
            End If
        End If
        ' Adds the sideways stub offset dblZs, turned by the slew, to every arm side value
        ' including the op config 10 case.
        g = g + dblZs * dblCosSlewTarg
        dblArmSide = dblArmSide + dblZs * dblCosSlewTarg
        h = h + dblZs * dblCosSlew
        dblArmSideCurr = dblArmSideCurr + dblZs * dblCosSlew


        'Body
        ' now need to relate to the slew
        ' these are the non symmetrical body outlines
        Imul(rotX, g1, dblHeadx, dblHeadz, dblCosSlewTarg, dblSinSlewTarg)
        Imul(rotX, g2, dblHeadx, -dblHeadz, dblCosSlewTarg, dblSinSlewTarg)
        ' Body corners turned by the target slew: head at (dblHeadx, ±dblHeadz), tail at (-tail x,
        ' ±dblTailz), and the tail's furthest point. Retracted dimensions are used when dwCwtIn is
        ' 1. Only the sideways part of each Imul is kept.
        If dwCwtIn = 1 Then
            Imul(rotX, g3, -dblTailxRet, dblTailz, dblCosSlewTarg, dblSinSlewTarg)
            Imul(rotX, g4, -dblTailxRet, -dblTailz, dblCosSlewTarg, dblSinSlewTarg)
            g5 = -dblTailMaxRet * dblSinSlewTarg
        Else
            Imul(rotX, g3, -dblTailx, dblTailz, dblCosSlewTarg, dblSinSlewTarg)
            Imul(rotX, g4, -dblTailx, -dblTailz, dblCosSlewTarg, dblSinSlewTarg)
            g5 = -dblTailMax * dblSinSlewTarg
        End If
        ' Mostest only widens, so starting at zero keeps dblRightest ≥ 0 and dblLeftest ≤ 0.
        dblRightest = 0.0#
        dblLeftest = 0.0#
        dblRightHit = 0.0#
        dblLeftHit = 0.0#
        dblLefter = 0.0#
        dblRighter = 0.0#
        ' Nose flag 1 marks arm points and 0 body points, so dwRightHitNose and dwLeftHitNose
        ' record which kind set the limit.
        Mostest(dblArmSide, dwWallMarNose, 1)
        Mostest(g, dwWallMarNose, 1)
        Mostest(g2, dwWallMarSide, 0)
        Mostest(g1, dwWallMarSide, 0)
        Mostest(g3, dwWallMarSide, 0)
        Mostest(g4, dwWallMarSide, 0)
        Mostest(g5, dwWallMarSide, 0)
        ' Deployed stabilisers add a fixed half-width each side that does not turn with the slew.
        If dwStabilisers = 2 AndAlso dwTracksInIp = 0 Then
            Mostest(dblZwbOut, dwWallMarSide, 0)
            Mostest(-dblZwbOut, dwWallMarSide, 0)
        End If
        ' Left extents are stored as positive magnitudes.
        If dblLeftest < 0.0# Then dblLeftest = -dblLeftest
        If dblLefter < 0.0# Then dblLefter = -dblLefter

        ' Repeats the body outline at the current slew for the Curr values. MostestCurr does not
        ' update dblRightest or dblLeftest.
        Imul(rotX, g1, dblHeadx, dblHeadz, dblCosSlew, dblSinSlew)
        Imul(rotX, g2, dblHeadx, -dblHeadz, dblCosSlew, dblSinSlew)
        If dwCwtIn = 1 Then
            Imul(rotX, g3, -dblTailxRet, dblTailz, dblCosSlew, dblSinSlew)
            Imul(rotX, g4, -dblTailxRet, -dblTailz, dblCosSlew, dblSinSlew)
            g5 = -dblTailMaxRet * dblSinSlew
        Else
            Imul(rotX, g3, -dblTailx, dblTailz, dblCosSlew, dblSinSlew)
            Imul(rotX, g4, -dblTailx, -dblTailz, dblCosSlew, dblSinSlew)
            g5 = -dblTailMax * dblSinSlew
        End If
        dblRightHitCurr = 0.0#
        dblLeftHitCurr = 0.0#
        dblLefter = 0.0#
        dblRighter = 0.0#
        MostestCurr(dblArmSideCurr, dwWallMarNose)
        MostestCurr(h, dwWallMarNose)
        MostestCurr(g2, dwWallMarSide)
        MostestCurr(g1, dwWallMarSide)
        MostestCurr(g3, dwWallMarSide)
        MostestCurr(g4, dwWallMarSide)
        MostestCurr(g5, dwWallMarSide)
        If dwStabilisers = 2 AndAlso dwTracksInIp = 0 Then
            MostestCurr(dblZwbOut, dwWallMarSide)
            MostestCurr(-dblZwbOut, dwWallMarSide)
        End If
    End Sub

    ''' <summary>
    ''' dblRighter and dblLefter include the margin, while the Hit values keep the raw distance of
    ''' the point that set them. Example: arm at 2000 with margin 100 reaches 2100 and beats a body
    ''' corner at 2050 with margin 0, so dblRightHit is 2000.
    ''' </summary>
    Private Sub Mostest(ByVal Dist As Double, ByVal Margin As Integer, ByVal Nose As Integer)
        ' Records the furthest extents right and left, with and without the wall margin
        Static dblEdge As Double
        If dblRightest < Dist Then dblRightest = Dist
        dblEdge = Dist + Margin
        If dblRighter < dblEdge Then
            dblRighter = dblEdge
            dblRightHit = Dist
            dwRightHitNose = Nose
        End If
        If dblLeftest > Dist Then dblLeftest = Dist
        dblEdge = Dist - Margin
        If dblLefter > dblEdge Then
            dblLefter = dblEdge
            dblLeftHit = Dist
            dwLeftHitNose = Nose
        End If
    End Sub

    Private Sub MostestCurr(ByVal Dist As Double, ByVal Margin As Integer)
        ' Records the current extents right and left including the wall margin
        Static dblEdge As Double
        dblEdge = Dist + Margin
        If dblRighter < dblEdge Then
            dblRighter = dblEdge
            dblRightHitCurr = Dist
        End If
        dblEdge = Dist - Margin
        If dblLefter > dblEdge Then
            dblLefter = dblEdge
            dblLeftHitCurr = Dist
        End If
    End Sub

    Public Sub DoRam()
        'Ram, Lo Rail, Arm depndent Variables

        'Uses
        'dwRamConfig, dblXrlb, dblYrlb, dblHSb, dblHrlt
        'dblXrlbt, dblYrlbt, dblHSbt, dblHrltt
        'dblRamAreaFull, dblPressbar
        'dblMa, dblAf, dblFtoF3, dblRamEfficiency
        'Touches dblLram, dblDram, dblLramt, dblDramt
        'Leaves the following
        'dblRamact, dblArmom, dblLoadmom, dblRamom

        ' dblRamom = dblPressbar * dblRamact

        ' Two cases, ordinary 2 ram onebuff, or 2 ram 2 buff.
        'Get line of action of another ram - for 2 ram 2buff configuration
        Static xrlb, yrlb, x0, y0, xt, yt As Double
        Static dblX1, dblY1 As Double
        Static EB, EC As Double
        Static distSq, dist, dblr2sq, dbla, dblb, dblVecx, dblVecy As Double
        Static dblX2, dblY2, dblEE, dblFF As Double
        Static dblXaln1, dblYaln1, dblXaln2, dblYaln2, dblXaln3, dblYaln3 As Double
        Static lram, dramSciss As Double
        Static hydRamLim, hydLoadMom As Double
        Dim cost, sint As Double
        ' Stub angle relative to the turret, used to turn the ram top pivot.
        Dim thetaturret As Double = (dblFPreBoomA - dblTurretA) * (Math.PI / 180)

        cost = Math.Cos(thetaturret)
        sint = Math.Sin(thetaturret)

        'So sub into cost = cos(dblFPreBoomA-dblTurretA), etc, these are the loads on the ram equipment 
        'This is a one ram, maybe 2 ram 1 buffer system
        If dwRamConfig < 4 Then
            xrlb = dblXrlb
            yrlb = dblYrlb
            x0 = dblHSb
            y0 = dblHrlt
            ' Rotary These work out the rotation
            xt = cost * x0 - sint * y0
            yt = cost * y0 + sint * x0
            'Next section is stuff about one or two rams

            dblX1 = xt - xrlb
            dblY1 = yt - yrlb
            dblLram = dblX1 * dblX1 + dblY1 * dblY1
            If dblLram > 0.0# Then
                dblLram = Math.Sqrt(dblLram)
                ' Perpendicular distance of the ram line from the stub pivot, from the cross
                ' product divided by the ram length. Example: base (0, -1000) and top (1000, 0)
                ' give a length of 1414 and a distance of 707. At zero length the distance is 0.
                dblDram = (yt * xrlb - yrlb * xt) / dblLram
            Else
                dblDram = 0.0#
            End If
            TrapOflo(dblLram)
            TrapOflo(dblDram)
            If dwRamConfig = 2 Then ' 2 ram 1 buffer only
                ' Load is divided by cos roll, and a roll of 90° or more gives 0. The 0.9807
                ' divisor goes with the stated 9807 N assumption.
                If dblCosRoll > 0 Then
                    dblRamact = dblRamAreaFull * 2.0# * dblDram / 0.9807 / dblCosRoll 'assume load 9807 N
                Else
                    dblRamact = 0.0#
                End If
            Else ' 2 ram 2 buffer only
                ' Second ram system
                xrlb = dblXrlbt
                yrlb = dblYrlbt
                x0 = dblHSbt
                y0 = dblHrltt
                ' Rotary These work out the rotation
                xt = cost * x0 - sint * y0
                yt = cost * y0 + sint * x0
                'Next section is stuff about one or two rams
                dblX1 = xt - xrlb
                dblY1 = yt - yrlb
                dblLramt = dblX1 * dblX1 + dblY1 * dblY1
                If dblLramt > 0.0# Then
                    dblLramt = Math.Sqrt(dblLramt)
                    dblDramt = (yt * xrlb - yrlb * xt) / dblLramt
                Else
                    dblLramt = 0.0#
                    dblDramt = 0.0#
                End If
                ' Other configs below 4 add one arm from the second buffer to two from the first.
                If dblCosRoll > 0 Then
                    dblRamact = dblRamAreaFull * (2.0# * dblDram + dblDramt) / 0.9807 / dblCosRoll
                Else
                    dblRamact = 0.0#
                End If
            End If
        Else ' Scissc ram witht he up strut o the Scissors arm intersection, and the dimensions in the ctMcs Button
            xrlb = dblScissX
            yrlb = dblScissY

            x0 = dblTopX
            y0 = dblTopY
            ' Rotary These work out the rotation
            xt = cost * x0 - sint * y0
            yt = cost * y0 + sint * x0

            dblX1 = dblBackX
            dblY1 = dblBackY

            EB = xt - dblX1
            EC = yt - dblY1
            distSq = EB * EB + EC * EC
            dist = Math.Sqrt(distSq)
            TrapOflo(dist)

            'Get a and b in triangle, a is distance of closest approach to the backbuffer,
            'b is the offset at that point
            dblr2sq = dblBackL * dblBackL
            If dist <> 0.0# Then
                ' Finds where the back link and top link meet, using the law of cosines along the
                ' line joining their pivots. Example: d 1000, back 800, top 600 give a = 640 and b
                ' = 480.
                dbla = (distSq - dblTopL * dblTopL + dblr2sq) / 2.0# / dist
            Else
                dbla = 0.0#
            End If
            TrapOflo(dbla)
            dblb = Math.Sqrt(dblr2sq - dbla * dbla)
            TrapOflo(dblb)

            'Get coords of hpoint from 2 from the backbuffer information
            dblVecx = EB / dist
            TrapOflo(dblVecx)
            dblVecy = EC / dist
            TrapOflo(dblVecy)
            ' Turns (a, b) onto the pivot line direction. Taking +b selects one of the two
            ' possible meeting points.
            Imul(dblX2, dblY2, dbla, dblb, dblVecx, dblVecy)
            dblX2 = dblX2 + dblX1
            dblY2 = dblY2 + dblY1

            dblEE = dblBackL
            dblFF = dblTopL
            ' Gets unit vector from BUT X from 2 and direction down the line of the vector from 1 to 2
            If dblEE <> 0.0# Then
                dblXaln3 = (dblX2 - dblX1) / dblEE
                TrapOflo(dblXaln3)
                dblYaln3 = (dblY2 - dblY1) / dblEE
                TrapOflo(dblYaln3)
            Else
                dblXaln3 = 1.0#
                dblYaln3 = 0.0#
            End If

            ' Get other point 3 from ram information
            EB = dblX2 - xrlb
            EC = dblY2 - yrlb
            Try
                lram = Math.Sqrt(EB * EB + EC * EC)
                dblXaln1 = EB / lram
                dblYaln1 = EC / lram
            Catch
                lram = 0.0#
                dblXaln1 = 1.0#
                dblYaln1 = 0.0#

            End Try
            TrapOflo(lram)
            TrapOflo(dblXaln1)
            TrapOflo(dblYaln1)
            dblLram = lram

            ' Get unit vector on the other line
            EB = dblX2 - xt
            EC = dblY2 - yt
            If dblFF <> 0.0# Then
                dblXaln2 = EB / dblFF
                dblYaln2 = EC / dblFF
            Else
                dblXaln2 = 1.0#
                dblYaln2 = 0.0#
            End If
            TrapOflo(dblYaln2)
            dblTemp = dblXaln2 * dblYaln3 - dblYaln2 * dblXaln3
            If dblTemp <> 0.0# Then
                ' Force multiplier from the ram to the top link, a ratio of cross products against
                ' the back link direction. It is 1 when the top link is parallel to the back link.
                dblFtoF3 = (dblXaln1 * dblYaln3 - dblYaln1 * dblXaln3) / dblTemp
            Else
                dblFtoF3 = 1.0#
            End If
            TrapOflo(dblFtoF3)

            Try
                dramSciss = -(yt * dblX2 - dblY2 * xt) / dblFF
            Catch ex As Exception
                dramSciss = 0.0#
            End Try
            TrapOflo(dramSciss)
            dblDram = dramSciss
            If dblCosRoll > 0.0# Then
                Try
                    dblRamact = dblRamAreaFull * dramSciss / 0.9807 / dblCosRoll 'assume load 9807 N
                    dblRamact = dblRamact * dblFtoF3
                Catch ex As Exception
                    dblRamact = 0.0#
                End Try
            Else
                dblRamact = 0.0#
            End If
        End If
        '
        TrapOflo(dblRamact)
        ' Ram moment minus arm moment leaves the load moment, and load = moment / hook radius.
        ' Example: 50000 - 20000 over 5000 gives 6. Only updated outside simulation, and a
        ' pressure error forces 99950.
        dblRamom = dblPressBar * dblRamact * dblRamEfficiency
        dblArmom = dblMa * dblAf
        dblLoadmom = dblRamom - dblArmom
        If dwSimulation = 0 Then
            If dwErrorPress = 0 Then
                dblMl = dblLoadmom / dblXHook
                TrapOflo(dblMl)
            Else
                dblMl = 99950.0#
            End If
        End If
        ' Hydraulic load limit on the same basis. Example: limit 200 at 90 percent with ramact
        ' 1000 and efficiency 1 gives 180000. Less an arm moment of 60000, over a hook radius of
        ' 6000, that is 20.
        hydRamLim = dblHydLim * dwDutyPerCentHyd / 100.0# * dblRamact * dblLimEfficiency
        hydLoadMom = hydRamLim - dblArmom
        dblHydLoadMax = hydLoadMom / dblXHook
        TrapOflo(dblHydLoadMax)

    End Sub

    Public Sub DoMcCogs()
        ' Machine and load cogs and ballasting conditions
        'Dependents
        'dblArmRadius, dblArmHeight, dblYs, dblYsRl, dblYbRl, dblYb
        'Sets
        ' dblXarm, etc dblYarm, 
        'rotated CofGravs dblXrot etc	
        Static e, f, g, a, h, basY As Double
        Static xBas, yBas, zBas As Double
        Static e1, h1, a1 As Double
        '
        ' Machine Cog
        'Calculates:
        '   dblMrot = Weight of machine
        '   dblXrot = Cog horizontal distance from slew centre, at level radial orn
        '   dblYrot = Cog vertical distance from slew base
        '   dblZrot = Cog sideways from slew centreline ( zero)
        g = 0.0#
        e = 0.0#
        f = 0.0#
        a = 0.0#
        ' Incorporate offset due to outriggers down while on rail
        If dwRoadDuty = 1 Then
            ' h is how far the current support raises the slew base above road height, and basY is
            ' the base height of the tracks.
            basY = dblYb
            If dwStabPatt > 0 Then
                h = dblYsStab - dblYs
            Else
                h = 0.0#
            End If
        ElseIf dwLoRail = 0 Then
            h = dblYsRl - dblYs
            basY = dblYbRl
        Else
            h = dblYsLoRl - dblYs
            basY = dblYb + h
        End If

        ' Arm COG moved from the stub-top frame to the slew centre, then turned back by the turret
        ' angle and combined with dblMec.
        dblXarm = dblXs + dblAf
        dblYarm = dblYs + h + dblAg
        dblZarm = 0.0#

        '    3.	Do cog of arm and bowl jib
        Imul(e, f, dblXarm, dblYarm, dblCosTurret, -dblSinTurret)
        ' Now we have the arm relative coords to slew centre
        DoCog(g, e, f, dblMa, e, f, dblMec, dblXec, dblYec + h)
        '
        ' 4.	Put in balancer
        ' Assume assume balance position is at xcw when counterweight controller is released
        DoCog(g, e, f, g, e, f, dblMcw, dblXcw - dblCWtPos, dblYcw + h)
        ' Now include slew rotation
        Imul(e, a, e, 0.0#, dblCosSlew, dblSinSlew)
        'Need to do turret rotation now, need the section of this that rotates slew and turret
        e = e * dblCosGrad - f * dblSinGrad
        a = a * dblCosCant - f * dblSinCant
        ' g, e and f now include the counterweight at dblXcw - dblCWtPos. Example: -2000 - 300 =
        ' -2300.
        dblMrot = g
        dblXrot = e
        dblZrot = a
        dblYrot = f
        'And this needs rotation with slew, grad and cant but we need to split turret rotation from slew rotation
        dblArot = -f * dblSinGrad
        dblBrot = -f * dblSinCant

        '    5.	Put in the tracks
        xBas = dblXb * dblCosGrad - basY * dblSinGrad
        zBas = -basY * dblSinCant
        yBas = basY
        'This is the slewnormal basis for the tracks
        dblXbas = xBas
        dblZbas = zBas
        dblYbas = yBas
        dblAbas = -basY * dblSinGrad
        dblBbas = -basY * dblSinCant


        'This is the tracks cog on its own
        DoCog(g, e, a, g, e, a, dblMb, xBas, zBas)
        dblMcrn = g
        dblXcrn = e
        dblYcrn = 0
        dblZcrn = a

        '    6.	Put in the load
        Imul(e1, h1, dblRadiusHook, dblHeightHook, dblCosTurret, -dblSinTurret)
        'Now for the slew rotation
        Imul(e1, a1, e1, 0.0#, dblCosSlew, dblSinSlew)
        'Need to do turret rotation now, need the section of this that rotates slew and turret
        e1 = e1 * dblCosGrad - h1 * dblSinGrad
        a1 = a1 * dblCosCant - h1 * dblSinCant
        dblXld = e1
        dblYld = h1
        dblZld = a1
        dblAld = -h1 * dblSinGrad
        dblBld = -h1 * dblSinCant
        '    6.	Now for the cog of the whole lot

        'Calculates:
        ' Masses
        '   dblMall =Weight of everything
        '   dblMl = Crane Load
        ' Horizontal lengths
        '   dblXall = Cog distance out of everything
        '   dblRld -Rotational Length of load wrt Turret centre
        '   dblRr -Rotational leghth of rold wrt Turret centre
        '   dblRall - Rot length of cog of everything wrt Turret centre
        ' Sideways length
        '   dblZall - cog sideways dist of everything, ie machine and load
        DoCog(dblMall, dblXall, dblZall, g, e, a, dblMl, e1, a1)
        'Do turret distances of machin, crane jib nad load
        dblRld = e1 * e1 + a1 * a1
        If dblRld > 0.0# Then
            dblRld = Math.Sqrt(dblRld)
            ' dblRr projects the machine COG onto the load direction, and dblRall is the
            ' mass-weighted position along that line. Example: load 2000 at 4000 and machine 20000
            ' at -1000 give dblRall ≈ -545.
            dblRr = (e * e1 + a * a1) / dblRld
            dblRall = (dblRld * dblMl + g * dblRr) / (g + dblMl)
            TrapOflo(dblRld)
            TrapOflo(dblRr)
            TrapOflo(dblRall)
        Else
            dblRr = 0.0#
            dblRall = 0.0#
        End If

    End Sub

    Public Sub DoTipping()
        'Uses; dblSlewAngle, dblCosSlew, dblSinSlew, dblMcrn, dblXcw, dwDutyPerCentRd,
        'dblXarm, dblZarm, dblXcrn, dblYcrn, dblZcrn
        'dblMrot, dblXrot, dblYrot, dblZrot
        'dblRr, dblRall, dblMall, dblXall,dblZall
        'dwRoadDuty, dblIndPerCent
        'Sets ;
        ' dblMlt, dblRatedCap, dwPressLtd, dwDutyPerCent, dblIndPerCent, dwTipType
        'DoTipData ;No output direct
        'DoPercentPerM ; No output direct

        Static LTC(1) As Double ' grad of each tipping pair
        Static UTC(1) As Double ' cant of each tipping pair
        Static TC(1) As Double ' tipping constant of each tipping pair
        Static TipC(1) As Double
        Static TipCant(1) As Double
        Static loTip1W, hiTip1W, loTip2W, hiTip2W As TippingCS
        Static LoTipping, HiTipping As TippingCS
        Static lowerSlewIndex, upperSlewIndex As Integer
        Static upperCantIndex, upperGradIndex, grdI As Integer
        Static dblTipCon, dblDGrad, dblDCant, dblFrac As Double
        Static hasOneWheelHydLimitActivated, hasTwoWheelHydLimitActivated As Integer
        Static RatedLoad1W, RatedLoad2W As Double
        Static dblMarg, dblHydLoadMax_dp As Double

        Dim LoadOK As Boolean = False

        dblMlt = 0.0#
        dblMlt1w = 0.0#
        dblMlt2w = 0.0#
        dwTipType = 0
        dblRatedCap = 0.0#
        loTip1W.TypedLoad = 0.0#
        hiTip1W.TypedLoad = 0.0#
        loTip2W.TypedLoad = 0.0#
        hiTip2W.TypedLoad = 0.0#
        dblTipCon = 0.0#

        ' Tables hold 36 rows at 10° steps. The upper row wraps to 0. Example: slew 347 reads rows
        ' 34 and 35, and slew 355 reads rows 35 and 0.
        lowerSlewIndex = CInt(Int(dblSlewAngle / 10.0#))
        If lowerSlewIndex >= 36 Then lowerSlewIndex = 0
        upperSlewIndex = lowerSlewIndex + 1
        If upperSlewIndex >= 36 Then upperSlewIndex = 0
        'Set up defaults values for the tipping data and set the dwTipType to the 1 wheel value as the default.

        If dwStabDuty Then
            dblMlt1w = DoTipData(TippingSTAB, TippingSTAB)
            dwTipType = dwTipType + 4
        ElseIf dwRoadDuty = 1 Then
            loTip1W = TippingCRd(eAxleLocked, lowerSlewIndex)
            hiTip1W = TippingCRd(eAxleLocked, upperSlewIndex)
            LoTippingC1W = loTip1W
            HiTippingC1W = hiTip1W
            If loTip1W.TypedLoad <> 0.0# And hiTip1W.TypedLoad <> 0.0# Then
                dblMlt1w = DoTipData(loTip1W, hiTip1W)
                dwTipType = dwTipType + 4
            End If
        Else 'Load standard one and 2 wheels from lower and higher slew indices
            ' Bilinear table lookup. It takes the lower of two adjacent cant rows (cant ≤ -2 → 0,
            ' < 2 → 1, otherwise 2). For that row and the next, it interpolates in grad between
            ' grad rows 0 and 1, then interpolates the two results in cant. The fraction is not
            ' clamped, so values beyond the table extrapolate. Example: grad rows at -2 and 2 with
            ' TC 10000 and 8000, at grad 1, give a fraction of 0.75 and 8500.
            If dwCantGradInter = 1 Then
                If dblFCantAngle <= -2 Then
                    upperCantIndex = 0
                ElseIf dblFCantAngle < 2 Then
                    upperCantIndex = 1
                Else
                    upperCantIndex = 2
                End If
                LoadOK = True
                For grdI = 0 To 1
                    For upperGradIndex = 0 To 1
                        LoTipping = TippingCRl1W(eAxleLocked, upperCantIndex, upperGradIndex, lowerSlewIndex)
                        HiTipping = TippingCRl1W(eAxleLocked, upperCantIndex, upperGradIndex, upperSlewIndex)
                        TC(upperGradIndex) = DoTipData(LoTipping, HiTipping)
                        LTC(upperGradIndex) = (LoTipping.Grad + HiTipping.Grad) / 2
                        UTC(upperGradIndex) = (LoTipping.Cant + HiTipping.Cant) / 2
                    Next upperGradIndex
                    ' The table grad (and later cant) must rise with the row index. A zero or
                    ' negative spread sets LoadOK False, and the one-wheel result is then 0.
                    dblDGrad = LTC(1) - LTC(0)
                    If dblDGrad > 0.0# Then
                        dblFrac = (dblFGradAngle - LTC(0)) / dblDGrad
                        TrapOflo(dblFrac)
                        TipC(grdI) = dblFrac * (TC(1) - TC(0)) + TC(0)
                        TipCant(grdI) = dblFrac * (UTC(1) - UTC(0)) + UTC(0)
                    Else
                        TipC(grdI) = 0.0#
                        LoadOK = False
                    End If
                    upperCantIndex = upperCantIndex + 1
                Next grdI
                dblDCant = TipCant(1) - TipCant(0)
                If dblDCant > 0.0# Then
                    dblFrac = (dblFCantAngle - TipCant(0)) / dblDCant
                    TrapOflo(dblFrac)
                    dblTipCon = dblFrac * (TipC(1) - TipC(0)) + TipC(0)
                Else
                    dblTipCon = 0.0#
                    LoadOK = False
                End If
            End If
            If dblTipCon < 0.0# Then dblTipCon = 0.0#
            ' These are separate bands for the direct table rows and the two-wheel check: four
            ' cant rows split at -3, 0 and 3, and two grad rows split at grad 0.
            If dblFCantAngle <= -3 Then
                upperCantIndex = 0
            ElseIf dblFCantAngle < 0 Then
                upperCantIndex = 1
            ElseIf dblFCantAngle < 3 Then
                upperCantIndex = 2
            Else
                upperCantIndex = 3
            End If
            If dblFGradAngle < 0 Then
                upperGradIndex = 0
            Else
                upperGradIndex = 1
            End If
            loTip1W = TippingCRl1W(eAxleLocked, upperCantIndex, upperGradIndex, lowerSlewIndex)
            hiTip1W = TippingCRl1W(eAxleLocked, upperCantIndex, upperGradIndex, upperSlewIndex)
            ' Two-wheel rows are only read with all axles locked. Otherwise loTip2W and hiTip2W
            ' keep the zero TypedLoad set at the top of the sub, and every two-wheel branch is
            ' skipped.
            If eAxleLocked = enumAxleLockState.AllLocked Then
                loTip2W = TippingCRl2W(upperCantIndex, upperGradIndex, lowerSlewIndex)
                hiTip2W = TippingCRl2W(upperCantIndex, upperGradIndex, upperSlewIndex)
            End If
            LoTippingC2W = loTip2W
            HiTippingC2W = hiTip2W
            LoTippingC1W = loTip1W
            HiTippingC1W = hiTip1W

            If dwEmulation = 1 And dwNoHardware = 0 Then
                Dim str As String
                str = "Max Cap {0} at lockState {1}, slew {2}, cant {3}, grad {4}"
                Console.WriteLine(String.Format(str,
                                  Math.Round(dblTipCon, 0),
                                  eAxleLocked,
                                  dblSlewAngle,
                                  dblFCantAngle,
                                  dblFGradAngle))
            End If
            'this is the 1 wheel tipping that isnt stabilised routine, the routine above uses pairs of cant values
            If dwCantGradInter = 1 Then
                ' dwTipType is a bit set: 4 is the one-wheel result and 8 the two-wheel result.
                ' Later tests compare it with (4 Or 8) = 12 to mean both are available.
                dwTipType = dwTipType Or &H4
                If LoadOK And dblTipCon > 0.0# Then
                    dblMlt1w = dblTipCon
                Else
                    dblMlt1w = 0
                End If
            Else
                If loTip1W.TypedLoad <> 0.0# And hiTip1W.TypedLoad <> 0.0# Then
                    dblMlt1w = DoTipData(loTip1W, hiTip1W)
                    dwTipType = dwTipType Or &H4
                End If
            End If
            If loTip2W.TypedLoad <> 0.0# And hiTip2W.TypedLoad <> 0.0# Then
                'sort out any two wheel intercut angle routine
                If dwCantGradInter = 1 Then
                    If dblFCantAngle <= -2 Then
                        upperCantIndex = 0
                    ElseIf dblFCantAngle < 2 Then
                        upperCantIndex = 1
                    Else
                        upperCantIndex = 2
                    End If
                    LoadOK = True
                    For grdI = 0 To 1
                        For upperGradIndex = 0 To 1
                            LoTipping = TippingCRl2W(upperCantIndex, upperGradIndex, lowerSlewIndex)
                            HiTipping = TippingCRl2W(upperCantIndex, upperGradIndex, upperSlewIndex)
                            TC(upperGradIndex) = DoTipData(LoTipping, HiTipping)
                            LTC(upperGradIndex) = (LoTipping.Grad + HiTipping.Grad) / 2
                            UTC(upperGradIndex) = (LoTipping.Cant + HiTipping.Cant) / 2
                        Next upperGradIndex
                        dblDGrad = LTC(1) - LTC(0)
                        If dblDGrad > 0.0# Then
                            dblFrac = (dblFGradAngle - LTC(0)) / dblDGrad
                            TrapOflo(dblFrac)
                            TipC(grdI) = dblFrac * (TC(1) - TC(0)) + TC(0)
                            TipCant(grdI) = dblFrac * (UTC(1) - UTC(0)) + UTC(0)
                        Else
                            TipC(grdI) = 0.0#
                            LoadOK = False
                        End If
                        upperCantIndex = upperCantIndex + 1
                    Next grdI
                    dblDCant = TipCant(1) - TipCant(0)
                    If dblDCant > 0.0# Then
                        dblFrac = (dblFCantAngle - TipCant(0)) / dblDCant
                        TrapOflo(dblFrac)
                        dblMlt2w = dblFrac * (TipC(1) - TipC(0)) + TipC(0)
                    Else
                        LoadOK = False
                    End If
                    dwTipType = dwTipType Or &H8
                    If Not LoadOK Then
                        dblMlt2w = 0
                        If dwEmulation = 1 And dwNoHardware = 0 Then
                            Console.WriteLine("Two wheel tip interpolation failed")
                        End If
                    End If
                    If dwEmulation = 1 And dwNoHardware = 0 Then
                        Dim str2 As String
                        str2 = "2 Wheel Max Cap {0} at slew {1}, cant {2}, grad {3}"
                        Console.WriteLine(String.Format(str2,
                                          Math.Round(dblMlt2w, 0),
                                          dblSlewAngle,
                                          dblFCantAngle,
                                          dblFGradAngle))
                    End If
                Else
                    dblMlt2w = DoTipData(loTip2W, hiTip2W)
                    dwTipType = dwTipType Or &H8
                End If
            End If
        End If
        'Set equipment dependant duty percent

        dwDutyPerCent = dwDutyPerCentRd
        If dwStabDuty = 1 Then
            dwDutyPerCent = dwDutyPerCentStab
        ElseIf dwRoadDuty = 0 Then
            If dwLUL = 1 Then
                dwDutyPerCent = dwDutyPerCentLUL
                If dwTipType = (4 Or 8) Then dwTipType = 4 ' don't allow 2 wheels when doing this tipping
            ElseIf eAxleLocked <> enumAxleLockState.AllLocked Then
                If dwLoRail = 0 Then
                    dwDutyPerCent = dwDutyPerCentRlUlkd
                Else
                    dwDutyPerCent = dwDutyLoRlUlkd
                End If
            Else ' All axles locked
                ' Means we shouldn't translate if the duty per cents of the 1 and 2 wheel tippings are different,
                ' select the one with the least margin and then select the duty accordingly
                If dwTipType = (4 Or 8) Then 'If we are looking at both the 1 and 2 wheel tippings
                    ' The rated loads (dblMlt × duty / 100): the smaller one decides the type.
                    ' Example: 1W 10000 at 90 gives 9000, and 2W 12000 at 70 gives 8400, so type 8
                    ' is chosen. A tie also goes to type 8.
                    RatedLoad1W = dblMlt1w - dblMlt1w * (100 - dwDutyPerCentRlLkd1W) / 100.0#
                    RatedLoad2W = dblMlt2w - dblMlt2w * (100 - dwDutyPerCentRlLkd2W) / 100.0#
                    If RatedLoad1W < RatedLoad2W Then
                        dwTipType = 4
                    Else
                        dwTipType = 8
                        If dwEmulation = 1 And dwNoHardware = 0 Then
                            Console.WriteLine("2 wheel tip is lower")
                        End If
                    End If
                End If
                Select Case dwTipType
                    Case 4 'the one wheel
                        If dwLoRail = 0 Then
                            dwDutyPerCent = dwDutyPerCentRlLkd1W
                        Else
                            dwDutyPerCent = dwDutyLoRlLkd1W
                        End If
                    Case 8
                        If dwLoRail = 0 Then
                            dwDutyPerCent = dwDutyPerCentRlLkd2W
                        Else
                            dwDutyPerCent = dwDutyLoRlUlkd
                        End If
                End Select

            End If
        End If

        'This routine works out if the hydraulic limit is exceeded and if it is over-runs the duty percent
        'if it locks this locks the system

        hasOneWheelHydLimitActivated = 0
        hasTwoWheelHydLimitActivated = 0
        If loTip1W.TypedLoad <> 0.0# And hiTip1W.TypedLoad <> 0.0# Then
            If loTip1W.PLtd = 1 And hiTip1W.PLtd = 1 Then
                hasOneWheelHydLimitActivated = 1
            End If
        End If
        If loTip2W.TypedLoad <> 0.0# And hiTip2W.TypedLoad <> 0.0# Then
            If loTip2W.PLtd = 1 And hiTip2W.PLtd = 1 Then
                hasTwoWheelHydLimitActivated = 1
            End If
        End If
        If dwStabDuty = 1 And TippingSTAB.PLtd = 1 Then hasOneWheelHydLimitActivated = 1
        ' A hydraulic limit flagged on both slew rows forces the hydraulic duty percent and the
        ' one-wheel result, whatever was chosen above.
        If hasOneWheelHydLimitActivated = 1 Then
            dwDutyPerCent = dwDutyPerCentHyd
            dwTipType = 4
        ElseIf hasTwoWheelHydLimitActivated = 1 Then
            If dwRoadDuty = 0 Then
                If dwLUL = 0 Then
                    dwDutyPerCent = dwDutyPerCentRlLkd1W
                    dwTipType = 4
                End If
            End If
        End If

        'Now the dwTipType is known, set the dblMlt_ to 1w or 2w

        Select Case dwTipType
            Case 4 'the one wheel
                dblMlt = dblMlt1w
            Case 8
                dblMlt = dblMlt2w
            ' No result was produced. The one-wheel value is used, which may be 0, and that leads
            ' to a rated capacity of 0.
            Case Else
                ReportSystemErrors.ReportSystemError("DoTipping: No tipping type")
                dwTipType = 4
                dblMlt = dblMlt1w
        End Select

        If TandemLiftInterface.Instance.InTandemLift Then
            If TandemLiftInterface.Instance.IsPaired Then
                ' Tandem lifting scales the chosen duty percent. Example: 90 with paired tandem at
                ' 80 gives CInt(72.0) = 72.
                dwDutyPerCent = CInt((dwDutyPerCent * (dwDutyPerCentPairedTandem / 100.0#)))
            Else
                dwDutyPerCent = CInt((dwDutyPerCent * (dwDutyPerCentUnPairedTandem / 100.0#)))
            End If
        End If

        dwPressLtd = 0
        ' The intended duty per cent is versus the theoretical mlt
        dblMarg = (dblMlt * (100 - dwDutyPerCent)) / 100.0#
        dblRatedCap = dblMlt - dblMarg

        ' In order of precedence: an invalid tipping file gives zero, a general error caps at 700,
        ' and otherwise the configured caps apply.
        If blnIncorrectTippingDataFile Then
            dblRatedCap = 0.0#
        ElseIf dwError = 1 Then
            If dblRatedCap > 700.0# Then dblRatedCap = 700.0#
        Else
            ' inputted limit only applies to the relevnt routine only
            If dwLowCapIp = 1 Then
                If dblRatedCap > dblInputMaxLd Then dblRatedCap = dblInputMaxLd
            End If
            If dwZBoomSet = 1 And (ZBoomPosition = 1 Or ZBoomPosition = 3) Then
                If dblRatedCap > dblInputMaxLd Then dblRatedCap = dblInputMaxLd
            End If
            If dwHookOn = 3 Then
                If AnalogInputChannels(3).IsAllocated Then
                    ' A calibrated extension of 20 or more reads as extended and anything below as
                    ' retracted, so exactly one of the two caps can apply.
                    If AnalogInputChannels(3).UnfilteredCalibratedValue >= 20.0# Then 'extended jib
                        If dwExtendedJibMaxOn = 1 Then
                            If dblRatedCap > (dblExtendedJibMax) Then dblRatedCap = dblExtendedJibMax
                        End If
                    End If
                    If AnalogInputChannels(3).UnfilteredCalibratedValue < 20.0# Then 'retracted jib
                        If dwRetractedJibMaxOn = 1 Then
                            If dblRatedCap > dblRetractedJibMax Then dblRatedCap = dblRetractedJibMax
                        End If
                    End If
                Else
                    If dwFixedJibMaxOn = 1 Then
                        If dblRatedCap > (dblFixedJibMax) Then dblRatedCap = dblFixedJibMax
                    End If


                End If
            ElseIf dwHookOn = 2 Then 'Quick Hitch on
                If dwQHRatedMaxOn = 1 Then
                    If dblRatedCap > (dblQHRatedMax) Then dblRatedCap = dblQHRatedMax
                End If
            ElseIf dwHookOn = 1 Then 'alt Dipper on
                If (dwAltDipOpt = eSpecialSensorOpt.altDipper And dwAltDipFit = 1) Then 'double lega
                    If dwAltDipperALP1RatedMaxOn = 1 Then
                        If dblRatedCap > dblAltDipperALP1RatedMax Then dblRatedCap = dblAltDipperALP1RatedMax
                    End If
                Else
                    If dwALP1RatedMaxOn = 1 Then
                        If dblRatedCap > dblALP1RatedMax Then dblRatedCap = dblALP1RatedMax
                    End If
                End If ' single lega
            ElseIf dwHookOn = 4 Then 'alt dipper on
                If (dwAltDipOpt = eSpecialSensorOpt.altDipper And dwAltDipFit = 1) Then 'double lega
                    If dwAltDipperALP2RatedMaxOn = 1 Then
                        If dblRatedCap > dblAltDipperALP2RatedMax Then dblRatedCap = dblAltDipperALP2RatedMax
                    End If
                Else
                    If dwALP2RatedMaxOn = 1 Then
                        If dblRatedCap > dblALP2RatedMax Then dblRatedCap = dblALP2RatedMax
                    End If
                End If
            Else
                If dwRatedMaxOn = 1 And ((dwAltDipFit = 0 And dwRetractedDipMaxOn = 0) Or dwAltDipFit = 1) Then 'single lega
                    If dblRatedCap > dblRatedMax Then dblRatedCap = dblRatedMax
                End If
            End If
            If dwAltDipFit <> 1 Then
                If AnalogInputChannels(1).IsAllocated Then
                    If AnalogInputChannels(1).UnfilteredCalibratedValue >= 20.0# Then 'extended lega
                        If dwExtendedDipMaxOn = 1 Then
                            If dblRatedCap > dblExtendedDipMax Then dblRatedCap = dblExtendedDipMax
                        End If
                    End If
                    If AnalogInputChannels(1).UnfilteredCalibratedValue < 20.0# Then 'retracted lega
                        If dwRetractedDipMaxOn = 1 Then
                            If dblRatedCap > dblRetractedDipMax Then dblRatedCap = dblRetractedDipMax
                        End If
                    End If
                End If
            End If
            ' At exactly 100 percent duty the rated capacity is reset to dblMlt. This replaces
            ' every cap applied in the block above.
            If dwDutyPerCent = 100 Then
                dblRatedCap = dblMlt
            Else
                ' 99999 is the value DoTipData returns when no tipping applies.
                If dblMlt >= 99999.0# Then dblRatedCap = 99950.0#
                MargApplied = 0
                ' Enforces a margin of at least 500 between dblMlt and the rated capacity, but
                ' only on rail, without the hydraulic limit, LUL or stab duty. The margin is
                ' measured from the already capped rated capacity, so caps are kept. Example:
                ' dblMlt 3000 and rated 2700 give a margin of 300, which is raised to 500, so
                ' rated becomes 2500. The result is never below 0.
                If dw500KgOn = 1 Then
                    dblMarg = dblMlt - dblRatedCap
                    If dwRoadDuty = 0 And hasOneWheelHydLimitActivated = 0 And dwLUL = 0 And dwStabDuty = 0 Then
                        If dblMarg < 500.0# Then
                            dblMarg = 500
                            MargApplied = 1
                        End If
                    End If
                    dblRatedCap = dblMlt - dblMarg
                    If dblRatedCap < 0.0# Then dblRatedCap = 0.0#
                End If
                If hasOneWheelHydLimitActivated Then dwPressLtd = 1
                'Dual hydraulic limit allows the pressuer limit to be set for 2 levels of duty percent
                If dwDualHydLimOn = 1 Then
                    If TandemLiftInterface.Instance.InTandemLift Then
                        If TandemLiftInterface.Instance.IsPaired Then
                            dblHydLoadMax_dp = dblHydLoadMax * dwDutyPerCentPairedTandem / 100.0#
                        Else
                            dblHydLoadMax_dp = dblHydLoadMax * dwDutyPerCentUnPairedTandem / 100.0#
                        End If
                    Else
                        dblHydLoadMax_dp = dblHydLoadMax
                    End If
                    If dblRatedCap > dblHydLoadMax_dp Then
                        dblRatedCap = dblHydLoadMax_dp
                        dwPressLtd = 1
                        MargApplied = 0
                    End If
                End If
            End If
        End If 'blnIncorrectTippingDataFile

        'limit outputting with extended jib alone, so that twist can come in
        If (DigFlag Or DigRailFlag) = 0 Then
            ' Bitwise Or: this applies only when both flags are zero.
            If dwOffsetBoomDirect2Set = 1 And Math.Abs(dblOffsetAngle) > 3.0# Then
                If dblRatedCap > dblInputMaxLd Then dblRatedCap = dblInputMaxLd
            End If
        End If

        ' With no rated capacity the indicated percentage reads 0 and not infinity.
        If dblRatedCap > 0.0# Then
            dblIndPerCent = dblMl / dblRatedCap * 100.0#
            TrapOflo(dblIndPerCent)
        Else
            dblIndPerCent = 0.0#
        End If
        isSuperOverloaded = False
        ' Flags loads above 105 percent of rated. Example: rated 8000 flags above 8400.
        If dblMl > (dblRatedCap * 105 / 100) Then isSuperOverloaded = True
    End Sub

    Public Function DoPercentPerM(ByVal mldt As Double) As Double
        ' Reduces the tipping load by a percentage per metre inside the end point radius
        '       Variables; dblRadiusHook
        '       Sets; dblPC

        ' Calculates radius
        Static dblReduceRad As Double
        Static dblPC As Double
        ' dblRadiusHook is in mm, and the end points and reducers work in metres.
        dblReduceRad = dblRadiusHook / 1000

        ' Reduce mlt after stability in special conditions
        If dwRoadDuty = 0 Then
            If dwDualReducerOn = 0 Or eAxleLocked = enumAxleLockState.AllLocked Then
                If dblReduceRad < dblEndPt Then '
                    ' Linear reduction inside the end point. Example: end point 5 m, hook at 3 m
                    ' and reducer 4 give 92 percent, so 10000 becomes 9200. The alternate end
                    ' point and reducer apply only when dual reduction is on and the axles are not
                    ' all locked.
                    dblPC = 100.0# - (dblEndPt - dblReduceRad) * dblReducer
                    mldt = (mldt * dblPC) / 100.0#
                End If
            Else
                If dblReduceRad < dblAltEndPt Then '
                    dblPC = 100.0# - (dblAltEndPt - dblReduceRad) * dblAltReducer
                    mldt = (mldt * dblPC) / 100.0#
                End If
            End If
        Else 'on the road
            If dwDualReducerOnRoad = 0 Or eAxleLocked = enumAxleLockState.AllLocked Then
                If dblReduceRad < dblEndPtRoad Then '
                    dblPC = 100.0# - (dblEndPtRoad - dblReduceRad) * dblReducerRoad
                    mldt = (mldt * dblPC) / 100.0#
                End If
            Else
                If dblReduceRad < dblAltEndPtRoad Then '
                    dblPC = 100.0# - (dblAltEndPtRoad - dblReduceRad) * dblAltReducerRoad
                    mldt = (mldt * dblPC) / 100.0#
                End If
            End If
        End If
        Return mldt
    End Function

    ''' <summary>
    ''' Tipping load for one pair of table rows that bracket the current slew. It returns 0 when
    ''' either row is empty, 99999 when no tipping limit applies, and otherwise the load after
    ''' DoPercentPerM.
    ''' </summary>
    Public Function DoTipData(ByRef L As TippingCS, ByRef H As TippingCS) As Double

        ' Works out the tipping constant for a specific slew rotation assuming that all the other
        ' variables remain constant

        'Pass in the HiSlewData and the LoSlewData that define thedata that covers the current slew angle

        'If data is empty no tipping data is available
        If L.TypedLoad = 0.0# Or H.TypedLoad = 0.0# Then Return 0.0#

        ' These appear to be the cog of everthing but the tracks relative to the tipping point
        Static dblMCog, dblRCog, dblZCog As Double
        ' Where the load is wrt the track tipping point
        Static xLoad, zLoad As Double
        Static dblTipcon, dblSDiff, dblDslew, dblQc As Double

        ' Uses the crane-without-load COG and the load position left by DoMcCogs, so DoMcCogs must
        ' run first.
        dblMCog = dblMcrn
        dblRCog = dblXcrn
        dblZCog = dblZcrn
        xLoad = dblXld
        zLoad = dblZld

        'This is a silly limit but to allow a long Mlt to be produced outside data load runs
        dblTipcon = 99999.0#

        ' Use rotating balance arm
        'The line of action of the Mlt is calculated rather than the Radius and slew

        'Tipping constant vector
        'Uses; dblSlewAngle
        'Sets; dblRld, dblRr, dblTipR

        If dwRadMethod = 1 Or dwStabDuty <> 0 Then
            ' Calculates ram Radius
            dblRld = Math.Sqrt(xLoad * xLoad + zLoad * zLoad)
            If dblRld <> 0.0# Then ' avoid digivision by zero
                dblRr = (dblRCog * xLoad + dblZCog * zLoad) / dblRld
                TrapOflo(dblRr)
                ' Finds the true slew difference between the lower and higher data slew
                If H.Slew >= L.Slew Then
                    dblSDiff = H.Slew - L.Slew
                Else
                    dblSDiff = 360.0# - L.Slew + H.Slew
                End If
                ' Slew distance from the lower data row, wrapped through 360. Example: rows at 350
                ' and 0 give dblSDiff = 10, and slew 355 gives dblDslew = 5, so dblTipR falls
                ' halfway between the two rows.
                If (Math.Abs((L.Slew - dblSlewAngle)) < 180.0#) Then
                    dblDslew = dblSlewAngle - L.Slew
                Else
                    dblDslew = 360.0# - L.Slew + dblSlewAngle
                End If
                If dblSDiff <> 0.0# Then
                    ' Notice the coef is the difference between the two cones at this radius
                    dblTipR = L.r + (H.r - L.r) * dblDslew / dblSDiff
                Else
                    ' Same slew limits so no interpolation necessary
                    dblTipR = L.r
                End If
                TrapOflo(dblTipR)
                '
                'Compare by radius if worth tipping limiting
                If dblTipR < dblRld Then
                    ' This finds the load egde of the tipping constant value
                    dblQc = (dblRr - dblTipR) / (dblTipR - dblRld)
                    TrapOflo(dblQc)

                    ' Moment balance about the tipping radius. Crane mass at dblRr and load at
                    ' dblRld balance when load = dblMCog * (dblTipR - dblRr) / (dblRld - dblTipR),
                    ' and dblQc is that ratio. Example: dblTipR 2000, dblRr 0, dblRld 6000 and
                    ' dblMCog 20000 give dblQc = 0.5 and 10000. When the load is inside the
                    ' tipping radius this branch is skipped, and the 99999 "no tipping" value
                    ' stands.
                    dblTipcon = dblMCog * dblQc

                    If dblTipcon < 0.0 And dwEmulation = 1 And dwNoHardware = 0 Then
                        Console.WriteLine(String.Format("Note: negative Max Cap {0} at slew {1}, cant {2}, grad {3}",
                                                Math.Round(dblTipcon, 0),
                                                dblSlewAngle,
                                                dblFCantAngle,
                                                dblFGradAngle))
                    End If


                End If 'dlbRad <dblTippingRadiuses
            End If 'dblRad<>0
        Else
            ' Line method. L and H give two points (x, z) of the tipping line. dblSDiff is the
            ' cross product placing the load against that line, and dblDslew is the same for the
            ' crane COG with the operands in reverse order, so dblQc is the ratio of their
            ' distances from the line. The slew names are reused here for these cross products. A
            ' load lying on the line (dblSDiff zero) leaves 99999, and a ratio of zero or less
            ' gives 0.
            dblSDiff = (H.z - L.z) * (xLoad - L.x) - (H.x - L.x) * (zLoad - L.z)
            If dblSDiff <> 0.0# Then
                dblDslew = (H.x - L.x) * (dblZCog - L.z) - (H.z - L.z) * (dblRCog - L.x)


                ' This finds the load egde of the tipping constant value
                dblQc = dblDslew / dblSDiff
                TrapOflo(dblQc)
                If dblQc > 0.0# Then
                    dblTipcon = dblQc * dblMCog
                Else
                    dblTipcon = 0.0#
                End If
            End If
        End If 'if radmethod=1-or stab
        'Goes back to the percentagde per meter tipping routine for possible mods
        Return DoPercentPerM(dblTipcon)

    End Function

    Public Sub DoBackwards()
        Static isUnstable As Boolean

        dwBackwards = 0 'not Unstable
        dwForeMLimit = 0
        BStabIcon = 0
        Select Case dwCalcBStabEn
            Case 1
                ' A return of 1 means the calculated method set the results, so the table check is
                ' skipped. Otherwise the table check runs.
                If DoCalcBack() = 1 Then Return
        End Select
        isUnstable = CheckUnstable(eAxleLocked, dwBackSlew, dwForeMLimit)
        If isUnstable Then
            dwBackwards = 1
            BStabIcon = 1
        Else
            dwBackwards = 0
            BStabIcon = 0
        End If

    End Sub

    Function CheckUnstable(ByVal axleLocked As enumAxleLockState, Optional ByRef BackSlew As Integer = 0, Optional ByRef foreMLimit As Integer = 0) As Boolean
        Static useCwtOut As Boolean
        Dim unstable As Boolean = True
        'Routine tests suitability of stub and slew, no hydraulic, and sets dwbackwards
        ' Sets dwBackwards, refers to;
        ' Parameters; dblloadlim1&2, dwstubmargin1&2, dwSlewM4stubp, dwSlewP4Stubp. stubupacant, cant4stub1&2 stubdnacant, cant4stub3&4
        ' Variables; dblFPreboomA, cutSlew, dblExclusion, dblcantangle
        ' Global Variables; dwRoadDuty,dwStabpatt,dwCwtOpt, dwCwtBits
        'Variables: dblMl, dwForeM
        'Defaults

        If dwRoadDuty = 1 Or dwStabPatt = 15 Then ' the open tipping case is defined as "road duty" no matter whether you have a road or not anyway, in that case all stabilised are fine
            ' Road duty and stab pattern 15 never count as backward-unstable.
            Return False
        End If

        ' The choice of the standard limit set or the AL limit set depends on the counterweight
        ' option.
        If dwCwtOpt = 2 Then ' boom lift
            useCwtOut = (dwCWtBits = 1)
        Else
            useCwtOut = (dwAltDipFit = 0)
        End If

        If useCwtOut Then
            Select Case axleLocked
                Case enumAxleLockState.AllLocked
                    unstable = isBackwardslyUnstable(cutSlew,
                                  dblLoadLim1,
                                  dblLoadLim2,
                                  dwStubMargin1Lck,
                                  dwStubMargin2Lck,
                                  dwSlewM4StubPLck,
                                  dwSlewP4StubPLck,
                                  dwStubUpACant,
                                  dbCant4Stub1Lck,
                                  dbCant4Stub2Lck,
                                  dwStubDnACant,
                                  dbCant4Stub3Lck,
                                  dbCant4Stub4Lck,
                                  dblexclusion)
                Case enumAxleLockState.AllUnlocked
                    unstable = isBackwardslyUnstable(cutSlew,
                                  dblLoadLim1,
                                  dblLoadLim2,
                                  dwStubMargin1,
                                  dwStubMargin2,
                                  dwSlewM4StubP,
                                  dwSlewP4StubP,
                                  dwStubUpACant,
                                  dbCant4Stub1,
                                  dbCant4Stub2,
                                  dwStubDnACant,
                                  dbCant4Stub3,
                                  dbCant4Stub4,
                                  dblexclusion)
                Case enumAxleLockState.FrontLockedRearUnlocked
                    unstable = isBackwardslyUnstable(cutSlew,
                                  dblLoadLim1,
                                  dblLoadLim2,
                                  dwStubMargin1RearUnlckd,
                                  dwStubMargin2RearUnlckd,
                                  dwSlewM4StubPRearUnlckd,
                                  dwSlewP4StubPRearUnlckd,
                                  dwStubUpACant,
                                  dbCant4Stub1RearUnlckd,
                                  dbCant4Stub2RearUnlckd,
                                  dwStubDnACant,
                                  dbCant4Stub3RearUnlckd,
                                  dbCant4Stub4RearUnlckd,
                                  dblexclusion)
                Case enumAxleLockState.FrontUnlockedRearLocked
                    unstable = isBackwardslyUnstable(cutSlew,
                                  dblLoadLim1,
                                  dblLoadLim2,
                                  dwStubMargin1FrontUnlckd,
                                  dwStubMargin2FrontUnlckd,
                                  dwSlewM4StubPFrontUnlckd,
                                  dwSlewP4StubPFrontUnlckd,
                                  dwStubUpACant,
                                  dbCant4Stub1FrontUnlckd,
                                  dbCant4Stub2FrontUnlckd,
                                  dwStubDnACant,
                                  dbCant4Stub3FrontUnlckd,
                                  dbCant4Stub4FrontUnlckd,
                                  dblexclusion)
                ' Any other axle state throws ArgumentOutOfRangeException.
                Case Else : Throw New ArgumentOutOfRangeException()
            End Select
            If unstable And dblFForeBoomA < dwForeM Then
                foreMLimit = 1
            Else
                foreMLimit = 0
            End If
        Else 'altdipper and does't use cwtOut
            Select Case axleLocked
                Case enumAxleLockState.AllLocked
                    unstable = isBackwardslyUnstable(cutSlew,
                                  dblLoadLimAL1,
                                  dblLoadLimAL2,
                                  dwStubMargin1ALLck,
                                  dwStubMargin2ALLck,
                                  dwSlewM4StubPALLck,
                                  dwSlewP4StubPALLck,
                                  dwStubUpACantAL,
                                  dbCant4Stub1ALLck,
                                  dbCant4Stub2ALLck,
                                  dwStubDnACantAL,
                                  dbCant4Stub3ALLck,
                                  dbCant4Stub4ALLck,
                                  dblexclusionAL)
                Case enumAxleLockState.AllUnlocked
                    unstable = isBackwardslyUnstable(cutSlew,
                                  dblLoadLimAL1,
                                  dblLoadLimAL2,
                                  dwStubMarginAL1,
                                  dwStubMarginAL2,
                                  dwSlewM4StubPAL,
                                  dwSlewP4StubPAL,
                                  dwStubUpACantAL,
                                  dbCant4Stub1AL,
                                  dbCant4Stub2AL,
                                  dwStubDnACantAL,
                                  dbCant4Stub3AL,
                                  dbCant4Stub4AL,
                                  dblexclusionAL)
                Case enumAxleLockState.FrontLockedRearUnlocked
                    unstable = isBackwardslyUnstable(cutSlew,
                                  dblLoadLim1,
                                  dblLoadLim2,
                                  dwStubMargin1RearUnlckdAlt,
                                  dwStubMargin2RearUnlckdAlt,
                                  dwSlewM4StubPRearUnlckdAlt,
                                  dwSlewP4StubPRearUnlckdAlt,
                                  dwStubUpACant,
                                  dbCant4Stub1RearUnlckdAlt,
                                  dbCant4Stub2RearUnlckdAlt,
                                  dwStubDnACant,
                                  dbCant4Stub3RearUnlckdAlt,
                                  dbCant4Stub4RearUnlckdAlt,
                                  dblexclusion)
                Case enumAxleLockState.FrontUnlockedRearLocked
                    unstable = isBackwardslyUnstable(cutSlew,
                                  dblLoadLim1,
                                  dblLoadLim2,
                                  dwStubMargin1FrontUnlckdAlt,
                                  dwStubMargin2FrontUnlckdAlt,
                                  dwSlewM4StubPFrontUnlckdAlt,
                                  dwSlewP4StubPFrontUnlckdAlt,
                                  dwStubUpACant,
                                  dbCant4Stub1FrontUnlckdAlt,
                                  dbCant4Stub2FrontUnlckdAlt,
                                  dwStubDnACant,
                                  dbCant4Stub3FrontUnlckdAlt,
                                  dbCant4Stub4FrontUnlckdAlt,
                                  dblexclusion)
                Case Else : Throw New ArgumentOutOfRangeException()
            End Select
            If unstable And dblFForeBoomA < dwForeMAL Then
                foreMLimit = 1
            Else
                foreMLimit = 0
            End If
        End If
        ' The extra angle-based settings are consulted only when the base check found the machine
        ' stable, and they can make it unstable and set cutSlew.
        If blnAdditionalBackStabSettingsEnabled AndAlso Not unstable Then
            Dim BackStab As AngleBackStability

            If useCwtOut Then
                BackStab = BackStabilitiesStandard(axleLocked)
            Else
                BackStab = BackStabilitiesCwtOut(axleLocked)
            End If

            Dim stablityState As AngleBackStability.eStablityState = BackStab.StabilityState

            unstable = stablityState <> AngleBackStability.eStablityState.Stable
            If unstable Then
                If stablityState = AngleBackStability.eStablityState.CutLeftSlew Then
                    cutSlew = enumCutSlew.left
                ElseIf stablityState = AngleBackStability.eStablityState.CutRightSlew Then
                    cutSlew = enumCutSlew.right
                End If
                If dblFForeBoomA < BackStab.dwForeMLimit Then
                    foreMLimit = 1
                Else
                    foreMLimit = 0
                End If
            End If
        End If
        Return unstable
    End Function

    ''' <summary>
    ''' Tests the stub angle against cant-dependent limits inside a slew window, at the slew and at
    ''' its mirror 360 - slew. cutSlew is set to the direction that leaves the window.
    ''' </summary>
    Public Function isBackwardslyUnstable(ByRef cutSlew As enumCutSlew, LoadLim1 As Double, LoadLim2 As Double, StubMargin1 As Integer, StubMargin2 As Integer, SlewM4Stub As Integer, SlewP4Stub As Integer, StubUpACant As Integer, Cant4Stub1 As Double, Cant4Stub2 As Double, StubDnACant As Integer, Cant4Stub3 As Double, Cant4Stub4 As Double, exclusion As Double) As Boolean
        Dim BackSlew As Integer
        Dim comparedAngle As Double
        Dim isIncfluenced As Boolean

        'to measure difference in slew from 180 degrees duplicate values only occur for left and right slew around 180 degrees
        If dblMl > LoadLim1 Then
            ' A heavier load lowers the compared stub angle by a margin. Example: stub 70 with
            ' margin2 5 is compared as 65.
            If dblMl > LoadLim2 Then
                comparedAngle = dblFPreBoomA - StubMargin2
            Else
                comparedAngle = dblFPreBoomA - StubMargin1
            End If
        Else
            comparedAngle = dblFPreBoomA
        End If
        ' The window bounds are exclusive, and CInt rounds the slew to the nearest whole degree.
        If CInt(dblSlewAngle) > SlewM4Stub And CInt(dblSlewAngle) < SlewP4Stub Then
            If dblFCantAngle > 0 Then
                isIncfluenced = UpCant(comparedAngle, StubUpACant, Cant4Stub1, Cant4Stub2)
            Else
                isIncfluenced = DnCant(comparedAngle, StubDnACant, Cant4Stub3, Cant4Stub4)
            End If
            If isIncfluenced Then
                ' Slewing right is cut in the lower half of the window and left in the upper half.
                ' The mirrored test below reverses this.
                If CInt(dblSlewAngle) < (SlewP4Stub - SlewM4Stub) / 2.0# + SlewM4Stub Then
                    cutSlew = enumCutSlew.right
                Else
                    cutSlew = enumCutSlew.left
                End If
            End If

        End If
        ' On the mirrored side the cant acts the other way, so UpCant and DnCant swap. When both
        ' sides fall in the window, the mirrored result replaces the first.
        BackSlew = 360 - CInt(dblSlewAngle) 'change direction
        If BackSlew > SlewM4Stub And BackSlew < SlewP4Stub Then
            If dblFCantAngle > 0 Then
                isIncfluenced = DnCant(comparedAngle, StubDnACant, Cant4Stub3, Cant4Stub4)
            Else
                isIncfluenced = UpCant(comparedAngle, StubUpACant, Cant4Stub1, Cant4Stub2)
            End If
            If isIncfluenced Then
                If BackSlew < (SlewP4Stub - SlewM4Stub) / 2.0# + SlewM4Stub Then
                    cutSlew = enumCutSlew.left
                Else
                    cutSlew = enumCutSlew.right
                End If
            End If
        End If

        ' Below the exclusion height (m; dblHeight is mm) the result is always stable.
        If dblHeight / 1000.0# < exclusion Then
            isIncfluenced = False
        End If
        Return isIncfluenced
    End Function

    Public Function UpCant(StubChk As Double, cantAboveLim As Integer, stubUpCantAbove As Double, stubUpCantBelow As Double) As Boolean
        Dim unstable As Boolean = False

        ' Above the limit, stubUpCantAbove applies. At or below it, stubUpCantBelow applies.
        If Math.Abs(dblFCantAngle) > cantAboveLim Then
            If StubChk > stubUpCantAbove Then unstable = True
        Else
            If StubChk > stubUpCantBelow Then unstable = True
        End If
        Return unstable
    End Function

    Public Function DnCant(StubChk As Double, cantBelowLim As Integer, stubDnCantAbove As Double, stubDnCantBelow As Double) As Boolean
        Dim unstable As Boolean = False

        ' At or beyond the limit, stubDnCantBelow applies. Below it, stubDnCantAbove applies.
        If Math.Abs(dblFCantAngle) >= cantBelowLim Then
            If StubChk > stubDnCantBelow Then unstable = True
        Else
            If StubChk > stubDnCantAbove Then unstable = True
        End If
        Return unstable
    End Function

    ''' <summary>
    ''' Puts the machine into the state of one table row, runs the geometry and COG code, and writes
    ''' x, z and r back to the row. The row's angles, load, pressure flag, counterweight position
    ''' and extension stay in the globals afterwards.
    ''' </summary>
    Public Sub CalculateTip(ByRef RowRead As TippingCS)
        Static TurretSensor, HookConfig, HookOn, LoRail, StabPatt As Integer
        Static AltDipOpt As eSpecialSensorOpt
        Static AltDipFit As Integer
        'This is a version of dotipping that just does a single tipping constant 
        'by setting the machine state according to its parameters
        dblPreBoomA = RowRead.Stub
        dblFPreBoomA = dblPreBoomA
        dblForeBoomA = RowRead.Fore
        dblFForeBoomA = dblForeBoomA
        dblDipperA = RowRead.Dipper
        dblFDipperA = dblDipperA
        dblFAltDipperA = dblDipperA
        dblSlewAngle = RowRead.Slew
        dblCantAngle = RowRead.Cant
        dblFCantAngleR = dblCantAngle
        dblGradAngle = RowRead.Grad
        dblFGradAngleR = dblGradAngle
        dblMl = RowRead.TypedLoad
        dwPressLtd = RowRead.PLtd
        dblCWtPos = RowRead.CWt

        ' The row's extension goes to both channels 1 and 3.
        If AnalogInputChannels(1).IsAllocated Then AnalogInputChannels(1).UnfilteredCalibratedValue = RowRead.Extn
        If AnalogInputChannels(3).IsAllocated Then AnalogInputChannels(3).UnfilteredCalibratedValue = RowRead.Extn
        '
        TurretSensor = dwTurretSensor
        ' Turret sensor 0 makes SlewTrig use the row's grad and cant directly.
        dwTurretSensor = 0
        SlewTrig()
        dwTurretSensor = TurretSensor
        ' Sets the machine state correctly
        HookConfig = dwHookConfig
        HookOn = dwHookOn
        LoRail = dwLoRail
        StabPatt = dwStabPatt
        AltDipOpt = dwAltDipOpt
        AltDipFit = dwAltDipFit
        ' Calculated as a plain dipper on high rail with no stabilisers. The saved values are
        ' restored straight after.
        dwHookConfig = 0
        dwHookOn = 0
        dwLoRail = 0
        dwStabPatt = 0
        dwAltDipOpt = eSpecialSensorOpt.none
        dwAltDipFit = 0
        DoArm()
        DoMcCogs()
        dwHookConfig = HookConfig
        dwHookOn = HookOn
        dwLoRail = LoRail
        dwStabPatt = StabPatt
        dwAltDipOpt = AltDipOpt
        dwAltDipFit = AltDipFit

        RowRead.x = dblXall
        RowRead.z = dblZall
        RowRead.r = dblRall
    End Sub


    Public Sub DoMismatch()
        ' Mismatch between what the slew says and the bits they expect it to be
        ' Is it the time to rethink the bits that the slew decides are the conditions for
        ' Having a go.

        Static dblSlewTemp, dblSpdTemp, dblPreBoomATemp, dblForeBoomATemp, dblAltDipperATemp, dblDipperATemp As Double
        Dim diff As Long = 0
        ' VB True is -1, so negating the test gives 1 when all three rates are below 0.1.
        dwStopped = -(Math.Abs(dblFPreBoomAVel) < 0.1 And Math.Abs(dblFForeBoomAVel) < 0.1 And Math.Abs(dblFDipperAVel) < 0.1)
        If Not dwStoppedCounter.HasValue Then
            dwStoppedCounter = dwCountDown
        End If
        If Not LastDateTime.HasValue Then
            LastDateTime = Date.Now
        End If
        ' Whole seconds since the last update. LastDateTime only advances after at least one
        ' second, so calls that come faster than once a second still add up.
        diff = DateDiff("s", LastDateTime, Date.Now)

        If Math.Abs(dblPreBoomATemp - dblPreBoomA) < 0.5 And
          Math.Abs(dblForeBoomATemp - dblForeBoomA) < 0.5 And
           Math.Abs(dblAltDipperATemp - dblAltDipperA) < 0.5 And
            Math.Abs(dblDipperATemp - dblDipperA) < 0.5 And
             Math.Abs(GetSlewDiff(dblSlewAngle, dblSlewTemp)) < dblSlewMisLim And
              (Math.Abs(dblSpd - dblSpdTemp) < 0.5 Or dwBoxUnit <> 2) Then
            ' Counts down by elapsed seconds while nothing moves more than 0.5° and the slew stays
            ' inside its limit. Example: 10 with 3 s elapsed gives 7, and when no more than the
            ' elapsed time remains it goes to 0. Any movement reloads dwCountDown.
            If diff > 0 Then
                If dwStoppedCounter > 0 AndAlso dwStoppedCounter > diff Then
                    dwStoppedCounter = dwStoppedCounter - diff
                    If dwEmulation = 1 And dwNoHardware = 0 Then
                        Console.WriteLine(String.Format("dwStoppedCounter = {0} ", dwStoppedCounter))
                    End If
                Else
                    dwStoppedCounter = 0
                End If
            End If
        Else
            dwStoppedCounter = dwCountDown
        End If
        dblSlewTemp = dblSlewAngle
        dblSpdTemp = dblSpd
        dblPreBoomATemp = dblPreBoomA
        dblForeBoomATemp = dblForeBoomA
        dblAltDipperATemp = dblAltDipperA
        dblDipperATemp = dblDipperA

        If diff >= 1 Then
            LastDateTime = Date.Now
        End If

        dwTandMis = 0
        dwSafeMis = 0
        dwCWtMis = 0
        dwRadMis = 0
        dwHgtMis = 0
        dwSlwMis = 0
        dwPreMis = 0
        dwForMis = 0
        dwDipMis = 0
        dwJibMis = 0
        dwBrdMis = 0
        dwBrdLst = 0
        dwOffsetMis = 0
        dwCantMis = 0
        dwGradMis = 0
        dwSafetyOffOp = 1
        dwSlewFastestOp = 1

        ' Emulation records the current arm as the reference and leaves with every mismatch flag
        ' zero.
        If dwEmulation = 1 Then ' Pause
            dblHeightRcd = dblArmHeight
            dblRadiusRcd = dblArmRadius
            Exit Sub
            'Keep the simulation because otherwise dblMl=0 and with dwDualHydLimOn=1
            'it los tthe dwDutyPerCent lower one times and goes off the screen
        End If
        ' Dont want to set 500 limiter because it nulls the variable it shouldnt at any rate

        ' Mismatch between what we are calculating and what the data transmitted says the crane is doing
        If dwCwtOpt = 1 Then  ' zero to check
            If dblCWtMisLim > 0.0# Then ' zero to check
                If dwCWtRaw >= 1023 Or dwCWtRaw2 >= 1023 Then dwCWtMis = 1
                dblCWtMis = Math.Abs(dblCWtPos2 - dblCWtPos)
                If dblCWtMis > dblCWtMisLim Then dwCWtMis = 1

            End If
        End If
        dblCantMis = (dblFCantAngleR - dblFCantAngleRS)
        If dblCantMis < 0.0# Then dblCantMis = -dblCantMis
        ' Folds the difference into the range 0 to 180. Example: 359 against 1 gives 358, then 2.
        ' The later angle checks use the same fold.
        If dblCantMis > 180.0# Then dblCantMis = 360.0# - dblCantMis
        dblGradMis = (dblFGradAngleR - dblFGradAngleRS)
        If dblGradMis < 0.0# Then dblGradMis = -dblGradMis
        If dblGradMis > 180.0# Then dblGradMis = 360.0# - dblGradMis
        If dwDualCG = 1 Then
            If dblCantMis > dblCGMisLim Then dwCantMis = 1
            If dblGradMis > dblCGMisLim Then dwGradMis = 1
        End If

        If dwSafetyEn = 0 Then Exit Sub ' safety not enabled bed off

        ' Now if we suspect slew and it doesn't agree at least two check by the same amount is made
        'before the earlier screen position is discarded altogether
        'instead of doing an exit sub every time, set the safe mis if passed the abort condition

        dblRadiusMis = Math.Abs(dblArmRadius - dblRadiusRcd)
        If dwSlewHardware = 3 Then
            dblHeightMis = Math.Abs(dblArmHeight - dblHeightRcd)
        Else
            dblHeightMis = Math.Abs(dblHeight - dblHeightRcd)
        End If
        dblSlewMis = dblSlewAngle - dblSlewRcd
        If dblSlewMis < 0.0# Then dblSlewMis = -dblSlewMis
        If dblSlewMis > 180.0# Then dblSlewMis = 360.0# - dblSlewMis
        dblPreMis = dblPreBoomA - dblPreBoomAS
        If dblPreMis < 0.0# Then dblPreMis = -dblPreMis
        If dblPreMis > 180.0# Then dblPreMis = 360.0# - dblPreMis
        dblForeMis = dblForeBoomA - dblForeBoomAS
        If dblForeMis < 0.0# Then dblForeMis = -dblForeMis
        If dblForeMis > 180.0# Then dblForeMis = 360.0# - dblForeMis

        'Trap incredibly rare case where one lega is acting as an alt dipper at the moment
        If dwAltDipFit = 1 And dwAltDipOpt = eSpecialSensorOpt.altDipper Then
            dblDipperMis = dblAltDipperA - dblAltDipperAS
        Else
            dblDipperMis = dblDipperA - dblDipperAS
        End If
        If dwAltDipOpt = eSpecialSensorOpt.jib AndAlso jibAttached Then
            dblJibMis = dblAltDipperA - dblAltDipperAS
        End If
        If dblDipperMis < 0.0# Then dblDipperMis = -dblDipperMis
        If dblDipperMis > 180.0# Then dblDipperMis = 360.0# - dblDipperMis

        If dblJibMis < 0.0# Then dblJibMis = -dblJibMis
        If dblJibMis > 180.0# Then dblJibMis = 360.0# - dblJibMis

        If dwOpConfig = 10 Or dwOffsetBoomDirect2Set = 1 Then
            dblOffsetMis = (dblOffsetAngle - dblOffsetAngleS)
            If dblOffsetMis < 0.0# Then dblOffsetMis = -dblOffsetMis
            If dblOffsetMis > 180.0# Then dblOffsetMis = 360.0# - dblOffsetMis
            If dblOffsetMis > dblAngleMisLim Then dwOffsetMis = 1
        End If

        dwSafetyWallsOn = 1
        ' Other constraints have gone in, plus this is widest
        If dwslewlim = 0 Then
            If dwSafetyLimits = 1 Then
                ' Pull down the safety constraints if none of the lights are coming on
                If dwheightlim = 0 And dwWallonLeft = 0 And dwWallonRight = 0 Then
                    dwSafetyWallsOn = 0
                End If
            End If
        Else
            dwSlewFastestOp = 0
        End If
        dwSafetyOffOp = 0

        If dblSlewMis > dblSlewMisLim Then dwSlwMis = 1
        '
        If dblRadiusMis > dblRadMisLim And dwStopped = 1 Then ' Arm tells appears not to be able to tell the direction
            dwRadMis = 1
        End If
        If dblHeightMis > dblHgtMisLim And dwStopped = 1 Then ' Arm tells appears not to be able to tell the direction
            dwHgtMis = 1
        End If
        'For the HRCN we now allow slew to be ok in all cases that radius, height and pre and fore boom angle combo is good
        If dwMod2SafetyVers >= 68 Then
            If dwHeightSG Then ' not jib crane
                If (dbSafeFlags And (SFbRadMis + SFbHgtMis)) = 0 AndAlso dwStopped = 1 Then dwBrdMis = 1
                If dwBrdMis Then ReportSystemErrors.ReportSystemError("DoMismatch: height/rad mismatch")
            Else
                If dwSlewSG = 1 Then ' no avoiding procedures if not a slew speed guarentor
                    If (dbSafeFlags And &H8) Then dwBrdMis = 1 '
                    If dwBrdMis Then ReportSystemErrors.ReportSystemError("DoMismatch: Slew mismatch")
                Else
                    If (dbSafeFlags And &H1) <> &H1 AndAlso dwStopped = 1 Then dwBrdMis = 1
                End If
            End If
        Else
            If dwSlewSG = 0 Then ' no avoiding procedures if not a slew speed guarentor
                If (((dbSafeFlags And (SFbRadMis + SFbHgtMis + SFbSlwMis)) <> (SFbRadMis + SFbHgtMis + SFbSlwMis)) OrElse dwStopped <> 1) Then dwBrdMis = 1 ' No recent mismatch
                If dwBrdMis Then ReportSystemErrors.ReportSystemError("DoMismatch: Flags mismatch")
            End If
        End If

        If dwSafetyAngles = 1 Then
            If Math.Abs(dblPreMis) > dblAngleMisLim Then dwPreMis = 1
            If Math.Abs(dblForeMis) > dblAngleMisLim And dblMf > 0.0# Then dwForMis = 1
            If Math.Abs(dblDipperMis) > dblAngleMisLim Then dwDipMis = 1
            If Math.Abs(dblJibMis) > dblAngleMisLim Then dwJibMis = 1
        End If

        If dwSlewSG = 1 Then
            dwTandMis = (dwSlwMis Or dwBrdMis)
        ElseIf dwHeightSG Then ' not jib crane
            dwTandMis = dwRadMis Or dwHgtMis Or dwPreMis Or dwForMis
            dwTandMis = dwTandMis Or dwDipMis Or dwJibMis Or dwBrdMis Or dwOffsetMis
        Else
            dwTandMis = dwRadMis Or dwHgtMis Or dwSlwMis Or dwPreMis Or dwForMis
            dwTandMis = dwTandMis Or dwDipMis Or dwJibMis Or dwBrdMis Or dwOffsetMis
        End If
        If dwTandMis = 1 Then
            ' A mismatch must persist for more than dwRepeatsFlt + 1 consecutive calls. Example:
            ' with 2, the fourth call acts.
            If dwCountMis <= dwRepeatsFlt Then
                dwCountMis = dwCountMis + 1
            Else
                If dwSlewHardware = 3 Then
                    If dbSafeCVers < 128 Then dwSafeMis = 1
                Else
                    dwTandMis = 1
                End If
            End If
        Else
            dwCountMis = 0
        End If
        If (dwLerrorS And &H80) = &H80 Then 'lost board
            ' A lost board is ignored while the service screen is open and for 1600 ms after
            ' leaving it.
            If Not blnInServiceScreen AndAlso (Environment.TickCount - LeftServiceTicks) > 1600 Then
                'board has really been lost 
                dwSafeMis = 1
                dwBrdLst = 1
                ReportSystemErrors.ReportSystemError("DoMismatch: (dwLerrorS And &H80) = &H80")
                ReportSystemErrors.ReportSystemError("DoMismatch: dwLerrorS " & Str(dwLerrorS))
            Else
                ReportSystemErrors.ReportSystemError("DoMismatch: ignored board lost " & Str(dwLerrorS))
            End If
        End If

    End Sub

    Public Sub DoTrackTwist()

        ' All flags are cleared first, so each one reflects only this call.
        blnTrackTwistMaxExceeded = False
        blnFrontTrackTwistMismatch = False
        blnRearTrackTwistMismatch = False
        blnMaxLoadTrackTwistExceeded = False
        blnMaxCantTrackTwistExceeded = False
        blnMaxGradTrackTwistExceeded = False

        If Not ForwardTrackTwistCantGradAngleSensor.InError Then
            ' A sensor in error skips its own checks. Differences are rounded to 2 decimals, and
            ' limits are taken as absolute values.
            If Math.Round(Math.Abs(ForwardTrackTwistCantGradAngleSensor.FilteredCalibratedCant - dblFCantAngleR), 2) > Math.Abs(dblFrontDiffDeg) Then
                blnFrontTrackTwistMismatch = True
            End If
        End If

        If Not RearTrackTwistCantGradAngleSensor.InError Then
            If Math.Round(Math.Abs(RearTrackTwistCantGradAngleSensor.FilteredCalibratedCant - dblFCantAngleR), 2) > Math.Abs(dblRearDiffDeg) Then
                blnRearTrackTwistMismatch = True
            End If
        End If

        If Not ForwardTrackTwistCantGradAngleSensor.InError And Not RearTrackTwistCantGradAngleSensor.InError Then
            If Math.Round(Math.Abs(ForwardTrackTwistCantGradAngleSensor.FilteredCalibratedCant - RearTrackTwistCantGradAngleSensor.FilteredCalibratedCant), 2) > Math.Abs(dblMaxTwistDeg) Then
                blnTrackTwistMaxExceeded = True
            End If
        End If

        ' With a rated capacity of 0, any positive load sets this flag.
        If dblMl > dblRatedCap * (dblMaxLoadTrackTwist / 100) Then
            blnMaxLoadTrackTwistExceeded = True
        End If

        If Math.Abs(dblFCantAngleR) > Math.Abs(dblMaxCantTrackTwist) Then
            blnMaxCantTrackTwistExceeded = True
        End If


        If Math.Abs(dblFGradAngleR) > Math.Abs(dblMaxGradTrackTwist) Then
            blnMaxGradTrackTwistExceeded = True
        End If

    End Sub

#End Region
#Region "Auto"
    Public Function DoCalcBack() As Integer
        ' Far more complicated than expected, do it all as a fucntion
        'INPUT:
        'Backup stabiliser test - strutforce,raddist and tipcon should be correct
        ' we will simulate this by outputting the moment that needs to be taken off the nose out to the zero slew side
        'Variables; dblXcrn, dblZcrn, dblCosSlew, dblSinSlew, dblMcrn, dblMlt, dblXld, dblZld
        ' They change with slew and hence with turret , the cog of the tracks doesn't
        Static slewIdx, nextSlewIdx As Integer
        Static LoBStab, HiBStab As BackingCS
        Static rLoSlew, rHiSlew, RadLo, RadHi As Double
        ' Put in the backwards cog of the load plus machine
        ' Rotate the cog of the machine, turning with the slew wrt turret centre
        ' work out the back cog of everything wrt the tipping point of the track
        ' Now get tipping line and cut everything else off there
        dwCBStab = -1 'Calc back stab not suitable routine only
        Imul(dblXcrnp, dblZcrnp, dblCosSlew, -dblSinSlew, dblXcrn, dblZcrn)
        ' Only the backward tipping point is affected here, keep rest of old values
        DoCog(dblMtip, dblXtip, dblZtip, dblMcrn, dblXcrn, dblZcrn, dblMlt, dblXld, dblZld)
        ' rotate slew and centre on tip pt
        Imul(dblXfr, dblZfr, dblCosSlew, -dblSinSlew, dblXtip, dblZtip)
        slewIdx = CInt(Int(dblSlewAngle / 10.0#))
        If slewIdx >= 36 Then slewIdx = 0
        nextSlewIdx = slewIdx + 1
        If nextSlewIdx >= 36 Then nextSlewIdx = 0
        If dwRoadDuty = 1 Then
            LoBStab = BackingCRd(eAxleLocked, slewIdx)
            HiBStab = BackingCRd(eAxleLocked, nextSlewIdx)
            ' A return of 0 means a table entry was empty. DoBackwards then falls back to the
            ' table-free CheckUnstable test.
            If Interp(dblSlewAngle, LoBStab.Slew, If(HiBStab.Slew < LoBStab.Slew, HiBStab.Slew + 360.0#, HiBStab.Slew), dblRrr, LoBStab.r, HiBStab.r) = 0 Then
                Return 0
            End If
        Else 'Load lower and higher cant data from lower and higher slew indices
            LoBStab = BackingCRl(eAxleLocked, 0, slewIdx)
            HiBStab = BackingCRl(eAxleLocked, 1, slewIdx)
            If Interp(dblFCantAngle, LoBStab.Cant, HiBStab.Cant, rLoSlew, LoBStab.r, HiBStab.r) = 0 Then
                Return 0
            End If
            ' Relies on the module-level dblInter left by the Interp call just above. Another
            ' Interp call placed between the two would change RadLo. The same applies to RadHi.
            RadLo = dblInter * (HiBStab.Slew - LoBStab.Slew) + LoBStab.Slew
            LoBStab = BackingCRl(eAxleLocked, 0, nextSlewIdx)
            HiBStab = BackingCRl(eAxleLocked, 1, nextSlewIdx)
            If Interp(dblFCantAngle, LoBStab.Cant, HiBStab.Cant, rHiSlew, LoBStab.r, HiBStab.r) = 0 Then
                Return 0
            End If
            RadHi = dblInter * (HiBStab.Slew - LoBStab.Slew) + LoBStab.Slew
            If RadHi < RadLo Then RadHi = RadHi + 360.0#
            If Interp(dblSlewAngle, RadLo, RadHi, dblRrr, rLoSlew, rHiSlew) = 0 Then
                Return 0
            End If

        End If
        ' Front reaction from the lever ratio about the backing radius dblRrr. dblXcrnp is the
        ' crane alone and dblXfr is the crane plus the load, both turned back by the slew.
        ' Reaching or falling below dwBStabDutyPerCent of dblMcrn marks backward instability.
        ' Example: dblMcrn 20000 at 15 percent gives a 3000 threshold.
        dblMfr = (dblMcrn * (dblXcrnp + dblRrr)) / (dblXfr + dblRrr)
        TrapOflo(dblMfr)
        dblMrr = dblMcrn - dblMfr
        dblMfrl = dblMcrn * dwBStabDutyPerCent / 100.0#
        ' Test for colour coding on longitudinal sbilisation
        If dblMfr <= dblMfrl Then
            BStabIcon = 1
            dwCBStab = 1
            If dblMl <= dblLoadLim1 Then dwBackwards = 1 'and do test for going standing up
        Else
            dwCBStab = 0
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Linear interpolation, not clamped, so it extrapolates. Example: x 5 between 0 and 10 with y
    ''' 100 and 200 gives 150. Zero in either y means an empty entry: it returns 0 and leaves y
    ''' unchanged. Equal x values give y1. It sets the module-level dblInter.
    ''' </summary>
    Public Function Interp(ByVal x As Double,
                           ByVal x1 As Double,
                           ByVal x2 As Double,
                           ByRef y As Double,
                           ByVal y1 As Double,
                           ByVal y2 As Double) As Integer
        ' Does interpolation for a value of x
        'Input x1, x2, y1, y2, x
        'Output y, retuns 1 unless either y value is empty
        'Variables;dblInter
        Static dblD As Double
        If y1 = 0.0# Or y2 = 0.0# Then Return 0
        dblD = (x2 - x1)
        If dblD <> 0.0# Then
            dblInter = (x - x1) / dblD
            TrapOflo(dblInter)
        Else
            dblInter = 0.0#
        End If
        y = (y2 - y1) * dblInter + y1
        Return 1
    End Function
    Public Function DoAutoCWt() As Integer
        ' Transfer auto CWt op if main coditions are fullfilled, and green light
        ' Depen; dblIndPerCent, dblCWtPos, dwCBStab
        ' Alters; dwCwtAutoOp, CWtIcon
        ' Parameters; dwCWtInUSLt, dwCWtInLt, dwCWtOutLt

        ' automatic opening of the Cwt if conditions are met
        Dim temp As Integer
        ' Back stable uses dwCWtInUSLt and otherwise dwCWtInLt. The counterweight must be beyond
        ' 5. This function never clears dwCwtAutoOp.
        If dwCBStab = 1 Then
            ' Back stable
            CWtIcon = 0
            If dblIndPerCent < dwCWtInUSLt Then
                If dblCWtPos > 5.0# Then


                    dwCwtAutoOp = 1


                End If
            End If
        Else

            If dblIndPerCent > dwCWtOutLt Then
                If dblCWtPos < 990.0# Then
                    CWtIcon = 1
                Else
                    CWtIcon = 1
                End If
            Else
                CWtIcon = 0
            End If
            If dblIndPerCent < dwCWtInLt Then ' Dont do the closing thing in back stab hazard
                If dblCWtPos > 5.0# Then
                    dwCwtAutoOp = 1


                End If
            End If
        End If
        Return temp
    End Function

    Public Sub DoFastError()
        'General errors
        Static dwTemp1 As Integer

        dwErrorCuts = 0
        dwTemp1 = 0
        dwLimited = dwheightlim Or dwslewlim
        dwSwivelErr = 0
        ' Swivel check: the two low-capacity inputs must agree, and while limited both must be
        ' off.
        If dwIP99Opt = 2 Then
            ' If limits not recognised, then check to see if hook on or off is ok                
            'In swivel hitch swivel won't have line from stick to push button                
            If dwLowCapIp <> dwLowCapIp2 Then dwSwivelErr = 1
            If dwLimited <> 0 Then
                ' in the limited boom
                ' then stick and button line must be constant and equal
                If dwLowCapIp = 1 Or (dwLowCapIp2 = 1) Then dwSwivelErr = 1
            End If  ' limited boom test
            If dwSwivelErr = 1 Then dwTemp1 = 1
        End If  ' Swivel switching error test
        If dwBadZ = 1 Then dwTemp1 = 1
        If ((dwOpConfig = 10) Or dwOffsetBoomDirect2Set = 1) And dwErrAltDipperS <> 0 Then
            dwTemp1 = 1
        End If
        If dwErrDipperS <> 0 Then
            dwTemp1 = 1
        End If
        If dwErrForeBoomS <> 0 Then
            dwTemp1 = 1
        End If
        If dwErrPreBoomS <> 0 Then
            dwTemp1 = 1
        End If
        If ((dwOpConfig = 10) Or dwOffsetBoomDirect2Set = 1) And dwErrAltDipper <> 0 Then
            dwTemp1 = 1
        End If
        If dwErrDipper <> 0 Then
            dwTemp1 = 1
        End If
        If dwErrForeBoom <> 0 Then
            dwTemp1 = 1
        End If
        If dwErrPreBoom <> 0 Then
            dwTemp1 = 1
        End If
        If (dwAerror And &H80) = &H80 And bslewteeth = 0 Then 'slew not feeding this system itself
            dwTemp1 = 1
        End If
        If areBoomSensorsErrors() Then
            dwTemp1 = 1
        End If

        ' Faults are only acted on while a height or slew limit is active.
        If dwLimited = 0 Then dwTemp1 = 0

        If dwTemp1 Then
            ' Needs more than dwRepeatsFlt + 1 consecutive faulty calls. dwErrorCuts stays 0 while
            ' counting.
            If dwCountFlt <= dwRepeatsFlt Then
                dwCountFlt = dwCountFlt + 1
                Exit Sub
            End If
            ' General faults now cut everything
            dwErrorCuts = dwTemp1
        Else
            dwCountFlt = 0
            dwErrorCuts = 0
        End If
    End Sub
    Public Function areBoomSensorsErrors() As Boolean
        Dim boomSensorError As Boolean = False


        If dwEncoderBoom = 2 Then ' rather than potenmtiometers on the two pivots

            If dwSlewHardware = 3 Then 'CCS connected to multiturn Potentiometers
                If ((dwOpConfig = 10) Or dwOffsetBoomDirect2Set = 1) And (dwExtError And &H80) = &H80 Then
                    boomSensorError = True
                End If
                If (dwExtError And &H40) = &H40 Then ' new Madc test, lateral
                    boomSensorError = True
                End If
                If (dwExtError And &H10) = &H10 Then
                    boomSensorError = True
                End If
                ' Fore boom sensor bits count only when a fore boom mass is configured.
                If dblMf <> 0.0# Then 'fore boom parts
                    If (dwExtError And &H20) = &H20 Then
                        boomSensorError = True
                    End If
                End If
                If dwAltDipOpt = eSpecialSensorOpt.jib And jibAttached Then
                    If (dwASerror And &H8) = &H8 And jibAttached Then ' altDipper Angle
                        boomSensorError = True
                    End If
                End If

            End If  ' ccs connected to multiturn pots

            If ((dwOpConfig = 10) Or dwOffsetBoomDirect2Set = 1) And (dwExtError And &H8) = &H8 Then
                boomSensorError = True
            End If

            If (dwExtError And &H4) = &H4 Then
                boomSensorError = True
            End If


            If dblMf <> 0.0# Then 'fore boom parts
                If (dwExtError And &H2) = &H2 Then
                    boomSensorError = True
                End If
            End If


            If (dwExtError And &H1) = &H1 Then
                boomSensorError = True
            End If

            If dwAltDipOpt = eSpecialSensorOpt.altDipper Then
                If dwAltDipFit = 1 Then
                    If (dwAerror And &H8) = &H8 Then ' altDipper Angle
                        boomSensorError = True
                    End If
                End If
            End If


        Else
            If dwAltDipOpt = eSpecialSensorOpt.altDipper Then
                If dwAltDipFit = 1 Then
                    ' Double lega
                    If (dwAerror And &H8) = &H8 Then
                        boomSensorError = True
                    End If
                Else
                    If (dwAerror And &H4) = &H4 Then ' altDipper Angle
                        boomSensorError = True
                    End If
                End If
            Else
                If (dwAerror And &H4) = &H4 Then ' altDipper Angle
                    boomSensorError = True
                End If
            End If
            If dblMf <> 0.0# Then 'fore boom parts
                If (dwAerror And &H2) = &H2 Then ' comes from auxilliary board
                    boomSensorError = True
                End If
            End If

            If (dwAerror And &H1) = &H1 Then ' comes from auxilliary board
                boomSensorError = True
            End If

            If dwSlewHardware = 3 Then 'CCS connected to multiturn Potentiometers
                If dwAltDipOpt = eSpecialSensorOpt.altDipper Then
                    If dwAltDipFit = 1 Then
                        ' Double lega
                        If (dwASerror And &H8) = &H8 Then
                            boomSensorError = True
                        End If
                    Else
                        If (dwASerror And &H4) = &H4 Then ' altDipper Angle
                            boomSensorError = True
                        End If
                    End If
                Else
                    If (dwASerror And &H4) = &H4 Then ' altDipper Angle
                        boomSensorError = True
                    End If
                End If
                If dwAltDipOpt = eSpecialSensorOpt.jib And jibAttached Then
                    If (dwASerror And &H8) = &H8 And jibAttached Then ' altDipper Angle
                        boomSensorError = True
                    End If
                End If
                If dblMf <> 0.0# Then 'fore boom parts
                    If (dwASerror And &H2) = &H2 Then
                        boomSensorError = True
                    End If
                End If
                If (dwASerror And &H1) = &H1 Then
                    boomSensorError = True
                End If

            End If  ' ccs connected to multiturn pots


        End If

        ' Extension channel faults count for the configurations that use that channel.
        If AnalogInputChannels(1).IsAllocated AndAlso
            ((AnalogInputChannels(1).InError Or AnalogInputChannels(1).HasRangeError) And
            (dwAltDipOpt = eSpecialSensorOpt.none Or dwAltDipOpt = eSpecialSensorOpt.jib Or
            (dwAltDipOpt = eSpecialSensorOpt.altDipper And dwAltDipFit = 0))) Then
            boomSensorError = True
        End If

        If AnalogInputChannels(3).IsAllocated AndAlso
            ((AnalogInputChannels(3).InError Or AnalogInputChannels(3).HasRangeError) And
            dwAltDipOpt = eSpecialSensorOpt.jib And jibAttached And
            Not (dwOpConfig = 10) And Not (dwOpConfig = 11) And Not (dwOffsetBoomDirect2Set = 1)) Then
            boomSensorError = True
        End If


        If dwSlewHardware = 3 Then
            If AnalogInputChannels(2).IsAllocated AndAlso
                ((AnalogInputChannels(2).InError Or AnalogInputChannels(2).HasRangeError) And
                (dwAltDipOpt = eSpecialSensorOpt.none Or dwAltDipOpt = eSpecialSensorOpt.jib Or
                (dwAltDipOpt = eSpecialSensorOpt.altDipper And dwAltDipFit = 0))) Then
                boomSensorError = True
            End If
            If AnalogInputChannels(4).IsAllocated AndAlso
                ((AnalogInputChannels(4).InError Or AnalogInputChannels(4).HasRangeError) And
                dwAltDipOpt = eSpecialSensorOpt.jib And jibAttached And
                Not (dwOpConfig = 10) And Not (dwOpConfig = 11) And Not (dwOffsetBoomDirect2Set = 1)) Then
                boomSensorError = True
            End If
        End If
        Return boomSensorError
    End Function


#End Region

End Module
