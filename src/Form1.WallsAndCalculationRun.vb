' Turns wall and distance-to-centre settings into slew limits, shows how far the safe arcs reach
' to each side of the centre line, runs the full capacity calculation and decides which extension
' and hook options the form shows. InitialiseCalculation reads the user and tipping files and
' resets the search state. DoCalc then runs the search, builds the result text, and calls
' distancetocl only once the lowest-capacity point reaches the minimum height. wallcalcs writes
' txtSlewMin and txtSlewMax and sets shared fields: the slew sines and angles and the wall allow
' flags. endswapped picks between two sets of angle conventions. Fields such as radiusMax, FtLt
' and numberOfArcsFound must already hold values from earlier steps before these methods run.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub wallcalcs()

        ' Only used in the swapped, both-walls branch, where it carries the lower bound into
        ' ReflectSlewRange.
        Dim rado2 As Integer

        'Wall restrictiom calcs
        'check if distance to centre option checked - if not do nothing
        If chkSetDistanceToCentre.Checked = True Then

            ' A wall distance at or beyond this threshold leaves that side fully open (270 or 90).
            ' For example, a radiusMax of 20000 gives a threshold of 21000.
            wallcheck = (radiusMax) + 1000 ' just in case electrobeam choice made only act by choice or if wall encroaches within chosen radius restrict slew to wall.

            ' Unswapped convention: the left limit lies above 180 and goes into txtSlewMax as 180
            ' plus the angle. The right limit lies below 180 and goes into txtSlewMin as 180 minus
            ' the angle.
            If endswapped = 0 Then 'not swapped
                ' The first three branches need chkWallRestrict unchecked. The wall branches after
                ' them are tried when wall restriction is on, and also when it is off but neither
                ' chkleft nor chkright is ticked.
                If chkleft.Checked And Not chkright.Checked And Not chkWallRestrict.Checked Then 'just left side setting distancetocentre
                    ldist = setLeftDistanceToCentre / radiusMax 'm so left slew only so l=o sin theta and slew 180-theta
                    ' Holding the ratio at 1 keeps Asin defined when the distance is larger than
                    ' the radius. The angle then becomes 90, so the limit opens fully to 270.
                    slewsinleft = Math.Min(Math.Abs(ldist), 1)
                    ' Asin of the ratio (held at 1 at most) gives the slew angle, turned into
                    ' degrees. For example 5000 / 10000 = 0.5, Asin gives about 0.5236, which is
                    ' 30°, so slew max becomes 210.
                    slewleft = Math.Abs((Math.Asin(slewsinleft)) / (Math.PI / 180))
                    txtSlewMax.Text = Convert.ToString(180 + slewleft)
                    ' The right side is held at 90 here, so only the left limit moves.
                    txtSlewMin.Text = "90"

                ElseIf Not chkleft.Checked And chkright.Checked And Not chkWallRestrict.Checked Then  'just right side setting distancetocentre

                    ' Mirror of the left case: 5000 / 10000 gives 30°, so slew min becomes 150.
                    rdist = setRightDistanceToCentre / radiusMax
                    slewsinright = Math.Min(Math.Abs(rdist), 1)
                    slewright = Math.Abs((Math.Asin(slewsinright)) / (Math.PI / 180))
                    txtSlewMin.Text = Convert.ToString(180 - slewright)
                    txtSlewMax.Text = "270"

                ElseIf chkleft.Checked And chkright.Checked And Not chkWallRestrict.Checked Then 'both chosen

                    ' Both limits are computed independently. Neither fixed value (90 or 270) is
                    ' written in this branch, so each box gets only its own side's result.
                    ldist = setLeftDistanceToCentre / radiusMax 'm so left slew only so l=o sin theta and slew 180-theta
                    slewsinleft = Math.Min(Math.Abs(ldist), 1)
                    slewleft = Math.Abs((Math.Asin(slewsinleft)) / (Math.PI / 180))
                    txtSlewMax.Text = Convert.ToString(180 + slewleft)

                    rdist = setRightDistanceToCentre / radiusMax
                    slewsinright = Math.Min(Math.Abs(rdist), 1)
                    slewright = Math.Abs((Math.Asin(slewsinright)) / (Math.PI / 180))
                    txtSlewMin.Text = Convert.ToString(180 - slewright)

                ElseIf chkwallleft.Checked And Not chkwallright.Checked Then 'both chosen- left adjust right not

                    ' The left wall only narrows the slew when it lies within wallcheck. Otherwise
                    ' the left limit is opened to 270.
                    If setLeftDistanceToCentre < wallcheck Then
                        ldist = setLeftDistanceToCentre / radiusMax
                        slewsinleft = Math.Min(Math.Abs(ldist), 1) 'm so left slew only so l=o sin theta and slew 180-theta
                        slewleft = Math.Abs((Math.Asin(slewsinleft)) / (Math.PI / 180))
                        txtSlewMax.Text = Convert.ToString(180 + slewleft)
                        ' leftwallallow records whether the wall distance is below dblTailx (0) or
                        ' not (1). It is not cleared when the wall is out of range, so an earlier
                        ' value stays.
                        If setLeftDistanceToCentre < dblTailx Then
                            leftwallallow = 0
                        Else
                            leftwallallow = 1
                        End If
                    Else 'zeroise the left side (at 270
                        slewsinleft = 1
                        txtSlewMax.Text = "270"
                    End If

                    ' On this side the box is read as a slew angle, not a distance; text that is
                    ' not a number reads as 0.
                    txtSlewMin.Text = txtSetRightDistanceToCentre.Text
                    ' wallallow is set to 2 only when the typed angle is under 90. Nothing in this
                    ' routine resets it, so a value from an earlier call carries over.
                    slewfromwallright = CInt(Val(txtSlewMin.Text))
                    If slewfromwallright < 90 Then 'had to check here 
                        wallallow = 2
                    End If

                ElseIf Not chkwallleft.Checked And chkwallright.Checked Then 'both chosen-right adjust left not

                    ' Mirror of the left-wall branch: a right wall within wallcheck sets slew min
                    ' from its distance, otherwise slew min opens to 90.
                    If setRightDistanceToCentre < wallcheck Then
                        rdist = setRightDistanceToCentre / radiusMax
                        slewsinright = Math.Min(Math.Abs(rdist), 1)
                        slewright = Math.Abs((Math.Asin(slewsinright)) / (Math.PI / 180))
                        txtSlewMin.Text = Convert.ToString(180 - slewright)
                        ' rightwallallow follows the same 0 or 1 rule against dblTailx as the left
                        ' flag.
                        If setRightDistanceToCentre < dblTailx Then
                            rightwallallow = 0
                        Else
                            rightwallallow = 1
                        End If
                    Else 'zeroise the right side (at 90
                        slewsinright = 1
                        txtSlewMin.Text = "90"
                    End If
                    ' In this branch the left distance box is read as a slew angle into
                    ' txtSlewMax. A value above 270 sets wallallow to 3.
                    txtSlewMax.Text = txtSetLeftDistanceToCentre.Text
                    slewfromwallleft = CInt(Val(txtSlewMax.Text))
                    If slewfromwallleft > 270 Then
                        wallallow = 3
                    End If

                ElseIf chkwallleft.Checked And chkwallright.Checked Then 'both chosen-both adjust

                    ' Both walls are handled independently. Each side either narrows its own bound
                    ' from its distance or opens it fully, and no typed angle is read.
                    If setLeftDistanceToCentre < wallcheck Then
                        ldist = setLeftDistanceToCentre / radiusMax
                        slewsinleft = Math.Min(Math.Abs(ldist), 1) 'm so left slew only so l=o sin theta and slew 180-theta
                        slewleft = Math.Abs((Math.Asin(slewsinleft)) / (Math.PI / 180))
                        txtSlewMax.Text = Convert.ToString(180 + slewleft)
                        If setLeftDistanceToCentre < dblTailx Then
                            leftwallallow = 0
                        Else
                            leftwallallow = 1
                        End If
                    Else 'zeroise left (at 270
                        slewsinleft = 1
                        txtSlewMax.Text = "270"
                    End If

                    ' Same right-side test as the single right-wall branch, applied after the left
                    ' side has been set.
                    If setRightDistanceToCentre < wallcheck Then
                        rdist = setRightDistanceToCentre / radiusMax
                        slewsinright = Math.Min(Math.Abs(rdist), 1)
                        slewright = Math.Abs((Math.Asin(slewsinright)) / (Math.PI / 180))
                        txtSlewMin.Text = Convert.ToString(180 - slewright)
                        If setRightDistanceToCentre < dblTailx Then
                            rightwallallow = 0
                        Else
                            rightwallallow = 1
                        End If
                    Else 'zeroise the right side (at 90
                        slewsinright = 1
                        txtSlewMin.Text = "90"
                    End If
                End If

            ElseIf endswapped = 1 Then  'end swapped

                ' Swapped convention: the left limit is 360 minus the angle and goes into slew
                ' min, while slew max is fixed at 90. For example, 30° gives min 330 and max 90,
                ' so the range wraps through 0.
                If chkleft.Checked And Not chkright.Checked And Not chkWallRestrict.Checked Then 'just left side setting distancetocentre
                    ldist = setLeftDistanceToCentre / radiusMax 'm so left slew only so l=o sin theta and slew 180-theta
                    slewsinleft = Math.Min(Math.Abs(ldist), 1)
                    slewleft = Math.Abs((Math.Asin(slewsinleft)) / (Math.PI / 180))
                    txtSlewMin.Text = Convert.ToString(360 - slewleft)
                    txtSlewMax.Text = "90"

                ElseIf Not chkleft.Checked And chkright.Checked And Not chkWallRestrict.Checked Then  'just right side setting distancetocentre

                    ' The right limit is the angle itself and goes into slew max, with slew min
                    ' fixed at 270. For example, 30° gives max 30.
                    rdist = setRightDistanceToCentre / radiusMax
                    slewsinright = Math.Min(Math.Abs(rdist), 1)
                    slewright = Math.Abs((Math.Asin(slewsinright)) / (Math.PI / 180))
                    txtSlewMax.Text = Convert.ToString(slewright)
                    txtSlewMin.Text = "270"

                ElseIf chkleft.Checked And chkright.Checked And Not chkWallRestrict.Checked Then 'both chosen

                    ' Both sides are computed, using 360 minus the left angle for min and the
                    ' right angle for max, with no fixed opposite values.
                    ldist = setLeftDistanceToCentre / radiusMax 'm so left slew only so l=o sin theta and slew 180-theta
                    slewsinleft = Math.Min(Math.Abs(ldist), 1)
                    slewleft = Math.Abs((Math.Asin(slewsinleft)) / (Math.PI / 180))
                    txtSlewMin.Text = Convert.ToString(360 - slewleft)

                    rdist = setRightDistanceToCentre / radiusMax
                    slewsinright = Math.Min(Math.Abs(rdist), 1)
                    slewright = Math.Abs((Math.Asin(slewsinright)) / (Math.PI / 180))
                    txtSlewMax.Text = Convert.ToString(slewright)

                ElseIf chkwallleft.Checked And Not chkwallright.Checked Then 'both chosen- left adjust right not

                    ' With ends swapped, the left wall sets slew min as 360 minus the angle, or
                    ' opens it to 270 when the wall is beyond wallcheck.
                    If setLeftDistanceToCentre < wallcheck Then
                        ldist = setLeftDistanceToCentre / radiusMax
                        slewsinleft = Math.Min(Math.Abs(ldist), 1) 'm so left slew only so l=o sin theta and slew 180-theta
                        slewleft = Math.Abs((Math.Asin(slewsinleft)) / (Math.PI / 180))
                        txtSlewMin.Text = Convert.ToString(360 - slewleft)
                        If setLeftDistanceToCentre < dblTailx Then
                            leftwallallow = 0
                        Else
                            leftwallallow = 1
                        End If
                    Else 'zeroise the left side (at 270
                        slewsinleft = 1
                        txtSlewMin.Text = "270"

                    End If
                    ' The right distance box is read as a slew angle into slew max. Here a value
                    ' above 90 sets wallallow to 2, the opposite direction of the test used when
                    ' the ends are not swapped.
                    txtSlewMax.Text = txtSetRightDistanceToCentre.Text
                    slewfromwallright = CInt(Val(txtSlewMax.Text))
                    If slewfromwallright > 90 Then
                        wallallow = 2
                    End If

                ElseIf Not chkwallleft.Checked And chkwallright.Checked Then 'both chosen-right adjust left not

                    ' The right wall sets slew max to the angle itself, or opens it to 90 when the
                    ' wall is beyond wallcheck.
                    If setRightDistanceToCentre < wallcheck Then
                        rdist = setRightDistanceToCentre / radiusMax
                        slewsinright = Math.Min(Math.Abs(rdist), 1)
                        slewright = Math.Abs((Math.Asin(slewsinright)) / (Math.PI / 180))
                        txtSlewMax.Text = Convert.ToString(slewright)
                        If setRightDistanceToCentre < dblTailx Then
                            rightwallallow = 0
                        Else
                            rightwallallow = 1
                        End If
                    Else 'zeroise the right side (at 90
                        slewsinright = 1
                        txtSlewMax.Text = "90"
                    End If
                    ' The left box is read as an angle into slew min. A value below 270 sets
                    ' wallallow to 3.
                    txtSlewMin.Text = txtSetLeftDistanceToCentre.Text
                    slewfromwallleft = CInt(Val(txtSlewMin.Text))
                    If slewfromwallleft < 270 Then
                        wallallow = 3
                    End If

                ElseIf chkwallleft.Checked And chkwallright.Checked Then 'both chosen-both adjust

                    ' Unlike the other branches, the angles computed here are not written to the
                    ' boxes right away. They feed the rado2 and sleg2 sums further down.
                    If setLeftDistanceToCentre < wallcheck Then
                        ldist = setLeftDistanceToCentre / radiusMax
                        slewsinleft = Math.Min(Math.Abs(ldist), 1) 'm so left slew only so l=o sin theta and slew 180-theta
                        slewleft = Math.Abs((Math.Asin(slewsinleft)) / (Math.PI / 180))
                        If setLeftDistanceToCentre < dblTailx Then
                            leftwallallow = 0
                        Else
                            leftwallallow = 1
                        End If
                    Else 'zeroise left (at 270
                        slewsinleft = 1
                        ' Setting 90 makes sleg2 come out at 270, the fully open left limit. The
                        ' box text set just below is replaced at the end of this branch.
                        slewleft = 90
                        txtSlewMax.Text = "270"
                    End If

                    If setRightDistanceToCentre < wallcheck Then
                        rdist = setRightDistanceToCentre / radiusMax
                        slewsinright = Math.Min(Math.Abs(rdist), 1)
                        slewright = Math.Abs((Math.Asin(slewsinright)) / (Math.PI / 180))
                        If setRightDistanceToCentre < dblTailx Then
                            rightwallallow = 0
                        Else
                            rightwallallow = 1
                        End If
                    Else 'zeroise the right side (at 90
                        slewsinright = 1
                        ' Setting 90 makes rado2 come out at 90, the fully open right limit.
                        slewright = 90
                        txtSlewMin.Text = "90"
                    End If
                    Try '10/01/2022 bug fix
                        ' The Double result is converted into an Integer. If that conversion
                        ' throws, the bound falls back to 0. For example, slewright 30 gives 150.
                        rado2 = 180 - slewright
                    Catch
                        rado2 = 0
                    End Try
                    Dim sleg2 As Integer
                    Try
                        ' For example, slewleft 40 gives 220. A failed conversion gives 0.
                        sleg2 = 180 + slewleft
                    Catch
                        sleg2 = 0
                    End Try
                    'set slewmin and slewmax allowing for reflex anfle stuff----------------------
                    Call ReflectSlewRange(rado2, sleg2)
                    ' Whatever rado2 and sleg2 hold after ReflectSlewRange is written to the two
                    ' boxes, replacing any text set earlier in this branch.
                    txtSlewMin.Text = rado2.ToString
                    txtSlewMax.Text = sleg2.ToString
                    '--------------------------------------------------------------
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' For each side, computes the sideways distance from the slew-zero line at the radius of the
    ''' lowest-capacity point. It uses the arc edge angles and shows the result in the left and
    ''' right labels, divided by 1000 with two decimals.
    ''' </summary>
    Private Sub distancetocl()
        Dim ldist As Double
        Dim lfou9 As Double
        Dim Angle As Double
        Dim Angle2 As Double
        Dim rfou9 As Double
        Dim Angle3 As Double
        Dim Angle4 As Double

        'dist of left cl to zero slew
        ldist = dataFoundAtLowestCapacity.radius

        ' With no arcs the labels get the full radius. For example, 12500 shows as 12.50.
        If numberOfArcsFound = 0 Then
            lblMaxLeftDistanceToCL.Text = Format(ldist / 1000, "0.00")
            lblMaxRightDistanceToCL.Text = Format(ldist / 1000, "0.00")
        ElseIf (numberOfArcsFound > 2) Then ' angles may be up past 180 plus three arc in all 4 quadrants or just some quadrants only 
            If FtLt >= BkLt Then

                ' Both branches give ldist times the absolute sine, because subtracting 180 leaves
                ' the absolute sine unchanged. For example, ldist 10000 and angle 210 give 30°,
                ' which is 5000 and shows as 5.00.
                If FtLt > 180 Then
                    Angle3 = (FtLt - 180) * (Math.PI / 180)
                    lfou9 = ldist * Math.Abs(Math.Sin(Angle3))
                    lblMaxLeftDistanceToCL.Text = Format(lfou9 / 1000, "0.00")
                Else
                    Angle = FtLt * (Math.PI / 180)
                    Angle2 = ldist * Math.Abs(Math.Sin(Angle))
                    lblMaxLeftDistanceToCL.Text = Format(Angle2 / 1000, "0.00")
                End If
            Else
                If BkLt > 180 Then
                    Angle3 = (BkLt - 180) * (Math.PI / 180)
                    lfou9 = ldist * Math.Abs(Math.Sin(Angle3))
                    lblMaxLeftDistanceToCL.Text = Format(lfou9 / 1000, "0.00")
                Else
                    Angle = BkLt * (Math.PI / 180)
                    Angle2 = ldist * Math.Abs(Math.Sin(Angle))
                    lblMaxLeftDistanceToCL.Text = Format(Angle2 / 1000, "0.00")
                End If
            End If

            ' The right side follows the same rule as the left, using FtRt and BkRt.
            If FtRt >= BkRt Then

                If FtRt > 180 Then
                    Angle3 = (FtRt - 180) * (Math.PI / 180)
                    rfou9 = ldist * Math.Abs(Math.Sin(Angle3))
                    lblMaxRightDistanceToCL.Text = Format(rfou9 / 1000, "0.00")
                Else
                    Angle = FtRt * (Math.PI / 180)
                    Angle2 = ldist * Math.Abs(Math.Sin(Angle))
                    lblMaxRightDistanceToCL.Text = Format(Angle2 / 1000, "0.00")
                End If
            Else
                If BkRt > 180 Then
                    Angle3 = (BkRt - 180) * (Math.PI / 180)
                    rfou9 = ldist * Math.Abs(Math.Sin(Angle3))
                    lblMaxRightDistanceToCL.Text = Format(rfou9 / 1000, "0.00")
                Else
                    Angle4 = BkRt * (Math.PI / 180)
                    rfou9 = ldist * Math.Abs(Math.Sin(Angle4))
                    lblMaxRightDistanceToCL.Text = Format(rfou9 / 1000, "0.00")
                End If
            End If
        Else
            ' With one or two arcs, only the front angles FtLt and FtRt are used.
            If FtLt > 180 Then
                Angle3 = (FtLt - 180) * (Math.PI / 180)
                lfou9 = ldist * Math.Abs(Math.Sin(Angle3))
                lblMaxLeftDistanceToCL.Text = Format(lfou9 / 1000, "0.00")
            Else
                Angle = FtLt * (Math.PI / 180)
                Angle2 = ldist * Math.Abs(Math.Sin(Angle))
                lblMaxLeftDistanceToCL.Text = Format(Angle2 / 1000, "0.00")
            End If

            If FtRt > 180 Then
                Angle3 = (FtRt - 180) * (Math.PI / 180)
                rfou9 = ldist * Math.Abs(Math.Sin(Angle3))
                lblMaxRightDistanceToCL.Text = Format(rfou9 / 1000, "0.00")
            Else
                Angle4 = FtRt * (Math.PI / 180)
                rfou9 = ldist * Math.Abs(Math.Sin(Angle4))
                lblMaxRightDistanceToCL.Text = Format(rfou9 / 1000, "0.00")
            End If
        End If

        ' txtwallcl copies the label for the chosen wall side. With ends swapped the sides are
        ' crossed, so the left wall takes the right label. If both boxes are ticked the left one
        ' wins, and if neither is ticked txtwallcl is left unchanged.
        If endswapped = 0 Then
            If chkwallleft.Checked = True Then
                txtwallcl.Text = lblMaxLeftDistanceToCL.Text
            ElseIf chkwallright.Checked = True Then
                txtwallcl.Text = lblMaxRightDistanceToCL.Text
            End If
        ElseIf endswapped = 1 Then
            If chkwallleft.Checked = True Then
                txtwallcl.Text = lblMaxRightDistanceToCL.Text
            ElseIf chkwallright.Checked = True Then
                txtwallcl.Text = lblMaxLeftDistanceToCL.Text
            End If
        End If

    End Sub

    Public Sub DoCalc()
        Dim MaxHeightatRadiusMax As Double = 0.0
        Dim Maxradiusatheightmax As Double = 0.0
        Dim startHeightAtSpecifiedAltitude As Double = 0.0

        Dim startRadiusAtSpecifiedAltitude As Double = 0.0

        ' The calculation counter is cleared here so the count shown at the end covers only this
        ' run.
        Calcount = 0
        getbackstabangles()
        FindLiftsAtSpecifiedHeights()
        'find highest and lowest rated stuff for monitor display
        MaxHeightatRadiusMax = GetMaxReachableHeightAtMaxRadius()
        Maxradiusatheightmax = GetMaxReachableRadiusAtMaxHeight()

        ' A restriction is reported when TopFound differs from dblHeightMax and no longer holds
        ' the -10000 it starts at in InitialiseCalculation.
        If TopFound <> dblHeightMax And TopFound <> -10000 Then
            lblHeightRestrict.BackColor = Color.Red
            lblHeightRestrict.Text = Format(TopFound / 1000, "0.00")
            Info = Info & " Height restricted " & lblHeightRestrict.Text & " m" & vbNewLine
            txtinfo.Text += "Height restricted " & lblHeightRestrict.Text & " m" & vbNewLine
        Else
            lblHeightRestrict.BackColor = Color.LimeGreen
            lblHeightRestrict.Text = "NO"
        End If

        'find highest and lowest rated stuff in given height range 
        'within given slew range but with highest rated loads only
        First_Result()

        ' The display updates run only when the lowest-capacity point can reach the minimum
        ' height.
        If dataFoundAtLowestCapacity.canReachMinimumHeight Then

            'find safe arc if any
            UpdateDisplay()

            DisplayDataFoundAtLowestCapacity()

        End If
        ' The report text is built whether or not the point was reachable. If it was not, Info is
        ' appended, the picture is reset, and the sub ends before any arc work.
        txtResult1 += termstr & termstr
        txtResult1 = txtResult1 & " Rated Min. Capacity " & lblRat.Text & " t" & termstr
        txtResult1 = txtResult1 & "  (at slew " & txtSlew.Text
        txtResult1 = txtResult1 & "°, height " & txtHgt.Text
        txtResult1 = txtResult1 & "m, radius " & Format(dataFoundAtLowestCapacity.radius / 1000, "0.00")
        txtResult1 = txtResult1 & "m, stub " & txtStub.Text & "°)" & termstr
        txtResult1 = txtResult1 & "Machine Overall Max Height " & lblMaxHeight.Text & "m" & termstr
        txtResult1 += termstr
        txtResult1 = txtResult1 & " Load, wgt panel s/c  " & txtPickLoad.Text & " t" & termstr
        txtResult1 = txtResult1 & " Wgt of attachments   " & txtAttachLoad.Text & " t" & termstr
        txtResult1 = txtResult1 & " Total Load          " & lblTotalLoad.Text & " t" & termstr
        If Not (dataFoundAtLowestCapacity.canReachMinimumHeight) Then
            txtResult1 = txtResult1 & termstr & Info & termstr
            resetPicResult()
            Exit Sub
        End If

        ' SetupSafeArcs failing means no safe arcs. Zero arcs means the full circle is safe. More
        ' than two arcs are listed. One or two arcs use the front/back display.
        If Not (SetupSafeArcs()) Then
            lblInfoA.Text = " No safe arcs found"
            lblArcTop.Text = lblInfoA.Text
        ElseIf numberOfArcsFound = 0 Then
            lblInfoA.Text = " Full circle is safe"
            lblArcTop.Text = lblInfoA.Text
        ElseIf (numberOfArcsFound > 2) Then
            lblArcTop.Text = "Refer to list of safe arcs"
            lblArcBot.Text = "Use text capture to view"
            lblInfoA.Text = "Safe arcs" 'to fix a max length filled
            With lblInfoA
                .Text = .Text & " at height " & Format(dataFoundAtLowestCapacity.height / 1000, "0.0") & " m" & termstr
            End With
            Call SetUpDisplayInfoForMultipleArcs()
        Else
            Call DisplayFrontBackArcs()
        End If
        If dataFoundAtLowestCapacity.canReachMinimumHeight Then
            ' Runs after the arc setup above and reads numberOfArcsFound and the arc angles as
            ' they stand at that point.
            Call distancetocl()
        Else
            '---------------------------- Added after 940 version (part of capacity stuff 16062016
            frmMsg.Show("No result, Out of reach", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            lblMaxLeftDistanceToCL.Text = "--.--"
            lblMaxRightDistanceToCL.Text = "--.--"
        End If
        txtResult1 += termstr & Info
        lblcalcount.Text = Calcount & " Calculations performed to achieve result"
        picResult.Refresh()
        ' Info is rebuilt from scratch here, after its earlier contents were added to the report.
        ' The new text feeds the tooltip, the popup and txtinfo.
        Info = "at slew " & txtSlew.Text
        Info = Info & "°, radius " & txtRad.Text
        Info = Info & "m, height " & txtHgt.Text
        Info = Info & "m, stub " & txtStub.Text & "°"
        ToolTip1.SetToolTip(lblRat, Info)
        Info = "Min available capacity in lift range " & lblRat.Text & " t, " & Info
        frmMsg.Show(Info, MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
        txtinfo.Text += Info & termstr
        ' The four maximum fields are only refreshed when the height-out-of-reach message has not
        ' been shown.
        If Not heightOutOfReachMessageShown Then
            txtMaxGivenRadius.Text = Format(radiusMax / 1000, "0.00")
            txtMaxGivenHeight.Text = Format(dblHeightMax / 1000, "0.00")
            txtMaxHeightGivenRadius.Text = Format(MaxHeightatRadiusMax / 1000, "0.00")
            txtMaxRadiusGivenHeight.Text = Format(Maxradiusatheightmax / 1000, "0.00")
        End If
        ' The label gets angles only for road duty 0. Cant down adds 180, so bsslewmin 30 and
        ' bsslewmax 60 show as 210° to 240°. A later ticked button overwrites an earlier one's
        ' text.
        If BackwardsStabilityCutsActivated Then
            If dwRoadDuty = 0 Then
                If btnCantDn.Checked Then
                    Label14.Text = "BACKWARDS RESTRICTED" & Chr(13) & bsslewmin + 180 & "° to " & bsslewmax + 180 & "°"
                End If
                If btnCantUp.Checked Then
                    Label14.Text = "BACKWARDS RESTRICTED" & Chr(13) & bsslewmin & "° to " & bsslewmax & "°"
                End If
                If btnCantUD.Checked Then
                    Label14.Text = "BACKWARDS RESTRICTED" & Chr(13) & bsslewmin & "° to " & bsslewmax & "°, " & bsslewmin + 180 & "° to " & bsslewmax + 180 & "°"
                End If
            End If
        Else
            Label14.Text = "BACKWARDS RESTRICTED"
        End If
    End Sub

    ''' <summary>
    ''' Must run before the calculation. It clears CalculationDone, reads the user and tipping
    ''' files, and resets the search state that DoCalc and the search routines read.
    ''' </summary>
    Private Sub InitialiseCalculation()

        Dim maxloops As Integer

        CalculationDone = False
        Call InitialiseScreenWidgets()
        ' dwAltDipFit must be set before the files are read and the globals are set up, since it
        ' is fixed from the radio button here.
        If radAltDip.Checked Then
            dwAltDipFit = 1
        Else
            dwAltDipFit = 0
        End If
        Call UserFileRead()
        ' After UserFileRead, so the lift type chosen here, not user.dat's tandem flag, sets the duty.
        Call SetupTargetLoad()
        Call SetupGlobals() '7/12/2010 candcable interval 360 > maxslewangle added so angles -360 to 720
        ' The loop count passed to the first tipping-file reader is 3 when twin unlock rail axles
        ' are enabled, otherwise 1.
        If blnTwinUnlockRailAxlesEnabled Then
            maxloops = 3
        Else
            maxloops = 1
        End If
        ' With counterweight out, both tipping readers load the alternate file pair instead of the
        ' standard pair.
        If chkCwtOut.Checked = True Then
            Call TippingFileRead1W("TIPPALT.CSV", maxloops)
            Call TippingFileRead2W("TIPPALT2.CSV")
        Else
            Call TippingFileRead1W("TIPPING.CSV", maxloops)
            Call TippingFileRead2W("TIPPING2.CSV")
        End If

        Call getCircumstances()
        Application.DoEvents()
        ' Both heights start at -10000, the value DoCalc tests against. The slew search starts at
        ' dwSlewMin with steps of 100 and 1.
        TopHighest = -10000
        TopFound = -10000
        dblSlewAngle = dwSlewMin
        dblStepped = 100
        dwStepped = 1

    End Sub

    ''' <summary>
    ''' Both panels are hidden first, so they show only if a channel test below passes. Before
    ''' Initialised, the sub stops with them hidden.
    ''' </summary>
    Private Sub setValidOptions()
        pnlExt.Visible = False
        pnlTeleDippOut.Visible = False
        If Not Initialised Then Exit Sub
        AnalogInputChannel.ReadAllChannels()
        Try
            ' Channel 1 with the dipper extension and no alternate dipper fit, or channel 3 with
            ' the jib extension and jib selected, turns on the extension panels.
            If AnalogInputChannels(1).IsAllocated AndAlso extensionOpt = eExtensionOpt.dipper AndAlso dwAltDipFit = 0 Then ' channels zero based 12/01/2012
                'And criteria added to allow display of distance output label differently in v 8.03 07/07/2011
                pnlExt.Visible = True
                pnlTeleDippOut.Visible = True
            ElseIf AnalogInputChannels(3).IsAllocated AndAlso extensionOpt = eExtensionOpt.jib AndAlso radJib.Checked Then ' channels zero based
                ' normally radAltDip.Checked will be secondary false 7/8/2014
                pnlExt.Visible = True
                pnlTeleDippOut.Visible = True
            End If
        Catch
            ' Any exception from the channel checks is replaced by a new one carrying this fixed
            ' message.
            Throw New Exception("AnalogInputChannel not instantiated")
        End Try
        If radJib.Checked Then
            lblJib.Visible = True
            chkBP.Visible = False
            chkALP1.Visible = False
            chkALP2.Visible = False
            chkQH.Visible = False
            pnlExt.Enabled = True
            ' The four-boom option controls appear only when dblFb is nonzero, with the label
            ' showing the current option's text.
            If dblFb <> 0 Then
                btn4BoomOpt.Visible = True
                lbl4BoomOpt.Visible = True
                lbl4BoomOpt.Text = get4boomOptText(fourboomCalcOpt)
            Else
                btn4BoomOpt.Visible = False
                lbl4BoomOpt.Visible = False
            End If
        Else
            lblJib.Visible = False
            ' Outside jib mode chkBP is always ticked and shown.
            chkBP.Checked = True
            chkBP.Visible = True
            If radStandardDipper.Checked Then
                ' Each hook option is shown when its bit in dwHookConfig is set. The standard
                ' dipper uses &H1, &H2 and &H8, and the alternate dipper uses &H10, &H20 and &H40.
                ' For example, &H9 shows ALP1 and ALP2 but hides QH. If neither dipper radio is
                ' checked, visibility is left as it was.
                chkALP1.Visible = (dwHookConfig And &H1) = &H1
                chkQH.Visible = (dwHookConfig And &H2) = &H2
                chkALP2.Visible = (dwHookConfig And &H8) = &H8
            ElseIf radAltDip.Checked Then
                'altdipper so use different options
                chkALP1.Visible = (dwHookConfig And &H10) = &H10
                chkQH.Visible = (dwHookConfig And &H20) = &H20
                chkALP2.Visible = (dwHookConfig And &H40) = &H40
            End If
            If radAltDip.Checked Then
                pnlExt.Visible = False
            End If
            btn4BoomOpt.Visible = False
            lbl4BoomOpt.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Maps the calculation option to the text for the four-boom label. Any value other than the
    ''' four handled ones returns "INVALID".
    ''' </summary>
    Private Function get4boomOptText(ByVal opt As eCalcOptions) As String
        If opt = eCalcOptions.full Then
            Return "   FULL"
        ElseIf opt = eCalcOptions.jibhoriz Then
            Return "JIB HORIZ"
        ElseIf opt = eCalcOptions.longReach Then
            Return "LONG RADIUS"
        ElseIf opt = eCalcOptions.shortReach Then
            Return "SHORT RADIUS"
        End If
        Return "INVALID"
    End Function

End Class
