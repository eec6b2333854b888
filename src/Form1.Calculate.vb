Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Ends of the front and back safe arcs as DisplayFrontBackArcs shows them ("−−−" when not found)
    Private b, c, g As String

    ' Per slew 0..359: inside the planned range, and cut by backwards stability at some lift point
    Private liftPlanned(359) As Boolean
    Private liftCut(359) As Boolean
    ' Cant and gradient angles (degrees) to try at each lift point: two when the direction is unspecified
    Private cantAngles() As Double = {0}
    Private gradAngles() As Double = {0}
    ' Left by DoRadHgt: a posture was dropped as backwards unstable; the cant and grad of the lowest capacity
    Private liftWasCut As Boolean
    Private liftCant As Double
    Private liftGrad As Double
    Private resultShown As Boolean

    ''' <summary>
    ''' Clears the result widgets and the search state before a calculation.
    ''' </summary>
    Private Sub InitialiseScreenWidgets()
        termstr = vbCrLf
        txtResult1 = ""
        Info = ""
        txtinfo.Text = ""
        txtSafeArcs.Text = ""
        lblInfoA.Text = ""
        lblArcTop.Text = ""
        lblArcBot.Text = ""
        LblNotOk.Visible = False
        lblLiftOk.BackColor = Color.Red
        ProgressBar1.Value = 0
        BackwardsStabilityCutsActivated = False
        heightOutOfReachMessageShown = False
        numberOfArcsFound = 0
        ' Gn is read up to two turns past 270 by SetupSafeArcs, so it covers 0..1080
        ReDim RatMin(359)
        ReDim Gn(1080)
        ReDim GntoRd(360)
        ReDim RdtoGn(360)
        ReDim liftPlanned(359)
        ReDim liftCut(359)
        If ArcFillGreen Is Nothing Then
            ArcCream = Color.FromArgb(255, 250, 215)
            ArcPink = Color.Pink
            ArcGreen = Color.LimeGreen
            ArcSalmon = Color.Salmon
            ArcOrange = Color.Orange
            ArcFillCream = New SolidBrush(ArcCream)
            ArcFillPink = New SolidBrush(ArcPink)
            ArcFillGreen = New SolidBrush(ArcGreen)
            ArcFillSalmon = New SolidBrush(ArcSalmon)
            ArcFillOrange = New SolidBrush(ArcOrange)
            dotted = New Pen(Color.Gray) With {.DashStyle = Drawing2D.DashStyle.Dot}
            walldot = New Pen(Color.Red, 2) With {.DashStyle = Drawing2D.DashStyle.Dash}
            fromcentre = New Pen(Color.Blue, 2) With {.DashStyle = Drawing2D.DashStyle.Dash}
        End If
    End Sub

    ''' <summary>
    ''' Reads the lift range and the machine set-up from the inputs into the globals the physics uses.
    ''' Lengths are entered in metres and worked in millimetres.
    ''' </summary>
    Private Sub getCircumstances()
        Dim cantAngle, gradAngle, gradVal As Double

        dblHeightMin = Val(txtHeightMin.Text) * 1000
        dblHeightMax = Val(txtHeightMax.Text) * 1000
        radiusMin = Val(txtMinLiftRadius.Text) * 1000
        radiusMax = Val(txtMaxLiftRadius.Text) * 1000
        dwSlewMin = CInt(Val(txtSlewMin.Text))
        dwSlewMax = CInt(Val(txtSlewMax.Text))

        dwRoadDuty = -CInt(btnRoadUse.Checked)
        dwLUL = -CInt(btnLULUse.Checked)
        dwLoRail = -CInt(chkLoRail.Checked)
        dwStabDuty = -CInt(chkStabiliser.Checked)
        ' Stabilisers down on the road is the open tipping case (pattern 15, all four down)
        dwStabPatt = If(dwRoadDuty = 1 And dwStabDuty = 1, 15, 0)
        If dwRoadDuty = 0 And blnTwinUnlockRailAxlesEnabled Then
            If chkAxleLockFront.Checked And chkAxleLockRear.Checked Then
                eAxleLocked = enumAxleLockState.AllLocked
            ElseIf chkAxleLockFront.Checked Then
                eAxleLocked = enumAxleLockState.FrontLockedRearUnlocked
            ElseIf chkAxleLockRear.Checked Then
                eAxleLocked = enumAxleLockState.FrontUnlockedRearLocked
            Else
                eAxleLocked = enumAxleLockState.AllUnlocked
            End If
        ElseIf chkAxleLockFront.Checked Then
            eAxleLocked = enumAxleLockState.AllLocked
        Else
            eAxleLocked = enumAxleLockState.AllUnlocked
        End If

        ' Lift point: 0 bucket pin, 1 ALP1, 2 quick hitch, 3 jib, 4 ALP2
        jibAttached = radJib.Checked
        If radJib.Checked Then
            dwHookOn = 3
        ElseIf chkALP1.Checked Then
            dwHookOn = 1
        ElseIf chkQH.Checked Then
            dwHookOn = 2
        ElseIf chkALP2.Checked Then
            dwHookOn = 4
        Else
            dwHookOn = 0
        End If
        If AnalogInputChannels(1).IsAllocated Then AnalogInputChannels(1).UnfilteredCalibratedValue = If(chkExt.Checked And Not radJib.Checked, Val(txtExtension.Text), 0)
        If AnalogInputChannels(3).IsAllocated Then AnalogInputChannels(3).UnfilteredCalibratedValue = If(chkExt.Checked And radJib.Checked, Val(txtExtension.Text), 0)

        ' Counterweight out (the tables are chosen in InitialiseCalculation); a switched counterweight
        ' moves back to its extended position as the alternate tables are read
        dwCwtIn = If(chkCwtOut.Checked, 0, 1)
        dwCWtBits = If(chkCwtOut.Checked, 1, 0)
        dblCWtPos = If(chkCwtOut.Checked And dwCwtOpt = 2, dblXcw - dblXcwExt, 0)

        dwCantGradInter = -CInt(chkCantGradInter.Checked)
        dwRadMethod = -CInt(chkRadMethod.Checked)

        ' Cant is a height across the rail gauge, gradient is 1:x or a percentage
        cantAngle = Math.Asin(Math.Min(Math.Abs(Val(txtCant.Text)) / dwGauge, 1)) * RADTODEG
        gradVal = Math.Abs(Val(txtGrad.Text))
        If btnPerCent.Checked Then
            gradAngle = Math.Atan(gradVal / 100) * RADTODEG
        ElseIf gradVal <> 0 Then
            gradAngle = Math.Atan(1 / gradVal) * RADTODEG
        End If
        If btnCantUp.Checked Then
            cantAngles = {cantAngle}
        ElseIf btnCantDn.Checked Then
            cantAngles = {-cantAngle}
        Else
            cantAngles = {cantAngle, -cantAngle}
        End If
        If btnGradUp.Checked Then
            gradAngles = {gradAngle}
        ElseIf btnGradDn.Checked Then
            gradAngles = {-gradAngle}
        Else
            gradAngles = {gradAngle, -gradAngle}
        End If
        dblFCantAngleR = cantAngles(0)
        dblFGradAngleR = gradAngles(0)
        lblCant.Text = txtCant.Text
        picRailCant.Invalidate()
    End Sub

    ''' <summary>
    ''' The slew window in which the backwards stability limits apply, for the axle locks and dipper in use.
    ''' </summary>
    Private Sub getbackstabangles()
        Dim altDipper As Boolean = Not (If(dwCwtOpt = 2, dwCWtBits = 1, dwAltDipFit = 0))
        Select Case eAxleLocked
            Case enumAxleLockState.AllLocked
                bsslewmin = If(altDipper, dwSlewM4StubPALLck, dwSlewM4StubPLck)
                bsslewmax = If(altDipper, dwSlewP4StubPALLck, dwSlewP4StubPLck)
            Case enumAxleLockState.FrontLockedRearUnlocked
                bsslewmin = If(altDipper, dwSlewM4StubPRearUnlckdAlt, dwSlewM4StubPRearUnlckd)
                bsslewmax = If(altDipper, dwSlewP4StubPRearUnlckdAlt, dwSlewP4StubPRearUnlckd)
            Case enumAxleLockState.FrontUnlockedRearLocked
                bsslewmin = If(altDipper, dwSlewM4StubPFrontUnlckdAlt, dwSlewM4StubPFrontUnlckd)
                bsslewmax = If(altDipper, dwSlewP4StubPFrontUnlckdAlt, dwSlewP4StubPFrontUnlckd)
            Case Else
                bsslewmin = If(altDipper, dwSlewM4StubPAL, dwSlewM4StubP)
                bsslewmax = If(altDipper, dwSlewP4StubPAL, dwSlewP4StubP)
        End Select
        backstab1 = bsslewmin & "°"
        backstab2 = bsslewmax & "°"
    End Sub

    ''' <summary>
    ''' Puts the lift point at radius and height (mm, from slew centre and rail top) for the slew in
    ''' dblSlewAngle. Stub angles are tried from the highest down; for each, fore and dipper are solved as a
    ''' two-link arm and checked against the included angle limits. A posture that is backwards unstable at
    ''' any cant and gradient to try, or over a height restriction, is cut and a lower stub tried. The first
    ''' posture kept is left in the globals, with dblRatedCap the lowest capacity over cant and gradient.
    ''' </summary>
    Private Function DoRadHgt(ByVal radius As Double, ByVal height As Double) As eLiftState
        Dim vx, vy, cx, cy, baseY, px, py, dx, dy, dist, lv, bend, fore, dipp, cap As Double
        Dim stub As Integer
        Dim cutHere As Boolean

        ' The lift point seen from the dipper pivot, turned with the dipper (vx, vy), plus any part that
        ' stays level (cx, the quick hitch)
        If dwAltDipFit = 1 Then
            vx = dblAltDb : vy = 0
        Else
            vx = dblDb + If(AnalogInputChannels(1).IsAllocated, AnalogInputChannels(1).UnfilteredCalibratedValue, 0)
            vy = dblDipperYStep
        End If
        Select Case dwHookOn
            Case 1
                If dwAltDipFit = 1 Then vx = dblAltDippAlpX : vy = dblAltDippAlpY Else vx = dblAlpX : vy = dblAlpY
            Case 4
                If dwAltDipFit = 1 Then vx = dblAltDippAlp2X : vy = dblAltDippAlp2Y Else vx = dblAlp2X : vy = dblAlp2Y
            Case 2
                If ((dwHookConfig And 2) = 2 And dwAltDipFit = 0) Or ((dwHookConfig And 32) = 32 And dwAltDipFit = 1) Then cx = dblQhDb
            Case 3
                If fourboomCalcOpt = eCalcOptions.jibhoriz Then
                    ' The jib held horizontal stays level, as the quick hitch does
                    cx = dblAltDb + If(AnalogInputChannels(3).IsAllocated, AnalogInputChannels(3).UnfilteredCalibratedValue, 0)
                    cy = dblAltStep
                Else
                    ' The jib is taken in line with the dipper
                    vx = vx + dblAltDb + If(AnalogInputChannels(3).IsAllocated, AnalogInputChannels(3).UnfilteredCalibratedValue, 0)
                    vy = vy - dblAltStep
                End If
        End Select
        lv = Math.Sqrt(vx * vx + vy * vy)
        If dwRoadDuty = 1 Then
            baseY = If(dwStabPatt > 0, dblYsStab, dblYs)
        Else
            baseY = If(dwLoRail = 0, dblYsRl, dblYsLoRl)
        End If

        liftWasCut = False
        For stub = CInt(Math.Floor(dblStubMax)) To CInt(Math.Ceiling(dblStubMin)) Step -1
            ' Fore pivot, then the two-link solution with the elbow up
            px = dblXs + dblSb * Math.Cos(stub * DEGTORAD)
            py = baseY + dblSb * Math.Sin(stub * DEGTORAD)
            dx = radius - cx - px
            dy = height + cy - py
            dist = Math.Sqrt(dx * dx + dy * dy)
            If dist > dblFb + lv Or dist < Math.Abs(dblFb - lv) Or dist = 0 Then Continue For
            bend = Math.Acos((dblFb * dblFb + dist * dist - lv * lv) / (2 * dblFb * dist))
            fore = (Math.Atan2(dy, dx) + bend) * RADTODEG
            dipp = Math.Atan2(height + cy - py - dblFb * Math.Sin(fore * DEGTORAD), radius - cx - px - dblFb * Math.Cos(fore * DEGTORAD)) * RADTODEG - Math.Atan2(vy, vx) * RADTODEG
            If Not WithinLimit(180 + fore - stub, dblForeMin, dblForeMax) Then Continue For
            If dwAltDipFit = 1 Then
                If Not WithinLimit(180 + dipp - fore, dblAltDipperMin, dblAltDipperMax) Then Continue For
            ElseIf Not WithinLimit(180 + dipp - fore, dblDipperMin, dblDipperMax) Then
                Continue For
            End If

            SetAGlobs(stub, fore, dipp, If(dwHookOn = 3 And fourboomCalcOpt = eCalcOptions.jibhoriz, 0, dipp))
            cutHere = False
            cap = Double.MaxValue
            For Each cantA As Double In cantAngles
                For Each gradA As Double In gradAngles
                    dblFCantAngleR = cantA
                    dblFGradAngleR = gradA
                    SlewTrig()
                    UpdatesHere()
                    If HgtRestrict = 1 And dblHighest > Val(txtStubStartM.Text) * 1000 Then cutHere = True
                    If CheckUnstable(eAxleLocked) Then
                        cutHere = True
                        liftWasCut = True
                    End If
                    If dblRatedCap < cap Then
                        cap = dblRatedCap
                        liftCant = cantA
                        liftGrad = gradA
                    End If
                Next
            Next
            If Not cutHere Then
                dblRatedCap = cap
                Return eLiftState.enumReachable
            End If
        Next
        Return eLiftState.enumUnreachable
    End Function

    ''' <summary>
    ''' An included angle, taken round into 0..360, between its two limits.
    ''' </summary>
    Private Function WithinLimit(ByVal angle As Double, ByVal lower As Double, ByVal upper As Double) As Boolean
        angle = ((angle Mod 360) + 360) Mod 360
        Return angle >= lower And angle <= upper
    End Function

    ''' <summary>
    ''' Searches every slew of the range (and the other end when both ends are planned) at every height
    ''' from min to max and radius from min to max in dblStepped steps. Keeps the lowest rated capacity at
    ''' each slew (RatMin), whether the lift is safe there (Gn: as the verdict's rule, that slew's lowest
    ''' capacity covers the load and the max lift height is reached), the highest height reached
    ''' (TopFound), the highest point of the machine (TopHighest) and the lift point of the lowest capacity.
    ''' </summary>
    Private Sub FindLiftsAtSpecifiedHeights()
        Dim lower, upper, slew, s, done, total As Integer
        Dim doOtherSide As Boolean = doCalculationsForBothEndsOfMachine
        Dim hgt, rad As Double
        Dim topReached As Boolean
        Dim reached As eLiftState

        dataFoundAtLowestCapacity = New DataAtLowestCapacity
        dataFoundAtLowestCapacity.capacity = 99999
        lower = dwSlewMin
        upper = dwSlewMax
        If lower > upper Then upper = upper + 360
        total = (upper - lower + 1) * If(doOtherSide, 2, 1)
        Do
            For slew = lower To upper Step dwStepped
                s = slew Mod 360
                dblSlewAngle = s
                dblSlewTarg = dblSlewAngle
                liftPlanned(s) = True
                RatMin(s) = 99999
                topReached = False
                hgt = dblHeightMin
                Do
                    rad = radiusMin
                    Do
                        reached = DoRadHgt(rad, hgt)
                        If liftWasCut Then liftCut(s) = True : BackwardsStabilityCutsActivated = True
                        If reached = eLiftState.enumReachable Then
                            If TopFound < hgt Then TopFound = hgt
                            If hgt = dblHeightMax Then topReached = True
                            If TopHighest < dblHighest Then TopHighest = dblHighest
                            If hgt = dblHeightMin Then dataFoundAtLowestCapacity.canReachMinimumHeight = True
                            If dblRatedCap < RatMin(s) Then RatMin(s) = dblRatedCap
                            If dblRatedCap < dataFoundAtLowestCapacity.capacity Then
                                With dataFoundAtLowestCapacity
                                    .capacity = dblRatedCap
                                    .pressureLtd = dwPressLtd
                                    .slew = s
                                    .radius = rad
                                    .height = hgt
                                    .cant = liftCant
                                    .grad = liftGrad
                                    .stub = dblFPreBoomA
                                    .fore = dblFForeBoomA
                                    .dipp = dblEitherDipperA
                                    .jib = dblFAltDipperA
                                End With
                            End If
                        End If
                        If rad >= radiusMax Then Exit Do
                        rad = Math.Min(rad + dblStepped, radiusMax)
                    Loop
                    If hgt >= dblHeightMax Then Exit Do
                    hgt = Math.Min(hgt + dblStepped, dblHeightMax)
                Loop
                Gn(s) = topReached And RatMin(s) >= TargetLoad
                done = done + 1
                ProgressBar1.Value = Math.Min(ProgressBar1.Maximum, CInt(done * CLng(ProgressBar1.Maximum) \ Math.Max(total, 1)))
            Next

            If Not doOtherSide Then Exit Do
            ReflectSlewRange(lower, upper)
            If lower > upper Then upper = upper + 360
            doOtherSide = False
        Loop
        ' Copies of the turn so the arc search can run past 360
        For s = 360 To UBound(Gn)
            Gn(s) = Gn(s Mod 360)
        Next
        resultShown = True
        lblArcTop.Visible = True
        lblArcBot.Visible = True
    End Sub

    ''' <summary>
    ''' Starts the report with the machine and the lift asked for, and tells when the lift is out of reach.
    ''' </summary>
    Private Sub First_Result()
        txtResult1 = " " & LblMachine.Text.Trim & " " & LblModel.Text.Trim & " " & LblSerNo.Text.Trim & termstr
        txtResult1 &= " Slew " & dwSlewMin & "° to " & dwSlewMax & "°, radius " & Format(radiusMin / 1000, "0.00") & " to " & Format(radiusMax / 1000, "0.00") & " m, height " & Format(dblHeightMin / 1000, "0.00") & " to " & Format(dblHeightMax / 1000, "0.00") & " m" & termstr
        txtResult1 &= " Cant " & txtCant.Text & " mm, gradient " & txtGrad.Text & termstr
        If Not dataFoundAtLowestCapacity.canReachMinimumHeight Then
            Info = "No lift in reach at the minimum height of " & Format(dblHeightMin / 1000, "0.00") & " m"
            LblNotOk.Visible = True
            LblNotOk.Text = Messages.dsOutOfReach
            lblLiftOk.BackColor = Color.Red
        ElseIf TopFound <> dblHeightMax Then
            heightOutOfReachMessageShown = True
            frmMsg.Show("Max Lift Height of " & Format(dblHeightMax / 1000, "0.00") & " m is out of reach, highest " & Format(TopFound / 1000, "0.00") & " m", vbOKOnly, 20000, "Ok", "Cancel")
        End If
    End Sub

    ''' <summary>
    ''' Shows the lowest rated capacity found, in tonnes.
    ''' </summary>
    Private Sub updatecapacity()
        lblRat.Text = Format(dataFoundAtLowestCapacity.capacity / 1000, "0.00")
    End Sub

    ''' <summary>
    ''' With the counterweight extended the capacity comes from the alternate tipping tables; the report
    ''' says so once a calculation.
    ''' </summary>
    Private Sub colmarcwtout()
        If chkCwtOut.Checked And Not colmarwithcwtout Then
            colmarwithcwtout = True
            txtinfo.Text &= "Counterweight Extended" & termstr
            txtResult1 &= " Counterweight Extended" & termstr
        End If
    End Sub

    ''' <summary>
    ''' Clears the picture of the last result.
    ''' </summary>
    Private Sub resetPicResult()
        resultShown = False
        lblArcTop.Visible = False
        lblArcBot.Visible = False
        picResult.Refresh()
    End Sub

    ''' <summary>
    ''' The result seen from above, slew 0 at the top and clockwise: the planned sector in cream, each slew
    ''' of it green where the lift can be made, orange where backwards stability cut it, pink where not;
    ''' the lift radius dotted, virtual walls red and distances to the centre line blue.
    ''' </summary>
    Private Sub picResult_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picResult.Paint
        If Not resultShown Then Exit Sub
        Dim gr As Graphics = e.Graphics
        Dim cx As Integer = picResult.Width \ 2
        Dim cy As Integer = picResult.Height \ 2
        Dim rr As Integer = Math.Min(cx, cy) - 30
        Dim scale As Double = rr / Math.Max(radiusMax, 1)
        Dim s As Integer
        If rr <= 0 Then Exit Sub
        picBox = New Rectangle(cx - rr - 12, cy - rr - 12, 2 * rr + 24, 2 * rr + 24)
        For s = 0 To 359
            If liftPlanned(s) Then gr.FillPie(ArcFillCream, picBox, s - 90, 1)
        Next
        picBox.Inflate(-12, -12)
        For s = 0 To 359
            If liftPlanned(s) Then gr.FillPie(If(Gn(s), ArcFillGreen, If(liftCut(s), ArcFillOrange, ArcFillPink)), picBox, s - 90, 1)
        Next
        gr.DrawEllipse(dotted, picBox)
        ' The machine along the track, its front at the top
        gr.FillRectangle(Brushes.DimGray, cx - 12, cy - 50, 24, 100)
        If chkWallRestrict.Checked Then
            If chkwallleft.Checked Then gr.DrawLine(walldot, CInt(cx - setLeftDistanceToCentre * scale), 0, CInt(cx - setLeftDistanceToCentre * scale), picResult.Height)
            If chkwallright.Checked Then gr.DrawLine(walldot, CInt(cx + setRightDistanceToCentre * scale), 0, CInt(cx + setRightDistanceToCentre * scale), picResult.Height)
        ElseIf chkSetDistanceToCentre.Checked Then
            If chkleft.Checked Then gr.DrawLine(fromcentre, CInt(cx - setLeftDistanceToCentre * scale), 0, CInt(cx - setLeftDistanceToCentre * scale), picResult.Height)
            If chkright.Checked Then gr.DrawLine(fromcentre, CInt(cx + setRightDistanceToCentre * scale), 0, CInt(cx + setRightDistanceToCentre * scale), picResult.Height)
        End If
    End Sub

    ''' <summary>
    ''' The rail cant as the inputs set it, a sleeper across the gauge raised on one side (both ways,
    ''' the other dashed, when the direction is unspecified), with the gradient beneath.
    ''' </summary>
    Private Sub picRailCant_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picRailCant.Paint
        Dim gr As Graphics = e.Graphics
        Dim ang As Double = Math.Asin(Math.Min(Math.Abs(Val(txtCant.Text)) / dwGauge, 1))
        Dim dx As Single = CSng(38 * Math.Cos(ang))
        Dim dy As Single = CSng(38 * Math.Sin(ang))
        If btnCantDn.Checked Then dy = -dy
        gr.DrawLine(Pens.Black, 50 - dx, 22 + dy, 50 + dx, 22 - dy)
        gr.FillRectangle(Brushes.DimGray, 50 - dx - 3, 22 + dy - 6, 6, 6)
        gr.FillRectangle(Brushes.DimGray, 50 + dx - 3, 22 - dy - 6, 6, 6)
        If Not (btnCantUp.Checked Or btnCantDn.Checked) Then
            Using p As New Pen(Color.Black) With {.DashStyle = Drawing2D.DashStyle.Dash}
                gr.DrawLine(p, 50 - dx, 22 - dy, 50 + dx, 22 + dy)
            End Using
        End If
        gr.DrawString("grad " & If(btnPerCent.Checked, txtGrad.Text & "%", "1:" & txtGrad.Text), Me.Font, Brushes.Black, 20, 32)
    End Sub

    ''' <summary>
    ''' For each radius out to the reach, the highest height the lift point reaches at this slew, with its
    ''' rated capacity (t; radius and height in m).
    ''' </summary>
    Public Sub FindHighestReachablePointsAtSlewAngle(ByVal slewAngle As Double, ByVal points As List(Of ReachableLiftPoint))
        FindReachablePoints(slewAngle, points, True)
    End Sub

    ''' <summary>
    ''' As FindHighestReachablePointsAtSlewAngle, with the lowest height reached at each radius.
    ''' </summary>
    Public Sub FindLowestReachablePointsAtSlewAngle(ByVal slewAngle As Double, ByVal points As List(Of ReachableLiftPoint))
        FindReachablePoints(slewAngle, points, False)
    End Sub

    Private Sub FindReachablePoints(ByVal slewAngle As Double, ByVal points As List(Of ReachableLiftPoint), ByVal fromTop As Boolean)
        Const STEP_MM As Double = 250
        Dim rad, hgt As Double
        Dim reach As Double = Math.Ceiling((dblXs + dblSb + dblFb + dblDb + dblAltDb) / STEP_MM) * STEP_MM
        points.Clear()
        ' The machine as the form sets it, as a calculation starts
        dwAltDipFit = If(radAltDip.Checked, 1, 0)
        getCircumstances()
        dblSlewAngle = slewAngle
        dblSlewTarg = slewAngle
        For rad = 0 To reach Step STEP_MM
            For i As Integer = 0 To CInt(2 * reach / STEP_MM)
                hgt = If(fromTop, reach - i * STEP_MM, i * STEP_MM - reach)
                If DoRadHgt(rad, hgt) = eLiftState.enumReachable Then
                    points.Add(New ReachableLiftPoint(dblRatedCap / 1000, rad / 1000, hgt / 1000))
                    Exit For
                End If
            Next
        Next
    End Sub

End Class
