' Event handlers for the lift-planning options: each one shows, hides, enables or relabels input
' controls and copies the choice into the shared planning object (WallRestrict,
' usingSetDistanceToCentre, endswapped, doCalculationsForBothEndsOfMachine, TandemLiftRequired,
' OldStyleTandemLift, TargetLoad). Setting Checked on another control from inside a handler raises
' that control's CheckedChanged handler before the next line runs, so the handlers cascade. For
' example, ticking wall restriction ticks set-distance-to-centre, and unticking a wall unticks the
' other wall. Flags held in planning make each first-time help message appear only once. The Leave
' handlers rewrite numeric text boxes into a fixed decimal format and return focus when the text
' does not parse.
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub chkWallRestrict_CheckedChanged(sender As Object, e As EventArgs) Handles chkWallRestrict.CheckedChanged
        'Set current slew angles and ask for distance from wall
        planning.WallRestrict = -CInt(chkWallRestrict.Checked)
        ' Wall mode replaces the left/right distance boxes with the wall checkboxes; the distance
        ' boxes come back only when chkwallleft or chkwallright is ticked.
        If chkWallRestrict.Checked = True Then
            chkWallRestrict.Text = "Wall Restriction"
            chkwallleft.Visible = True
            chkwallright.Visible = True
            Label64.Visible = True
            chkleft.Visible = False
            chkright.Visible = False
            txtSetLeftDistanceToCentre.Visible = False
            Label60.Visible = False
            Label50.Visible = False
            txtSetRightDistanceToCentre.Visible = False
            Label61.Visible = False
            Label47.Visible = False
            Label27.Text = "Virtual Wall Restriction"
            Label59.Text = "Shown as Red line(s) on diagram"
            ' Ticking this raises chkSetDistanceToCentre_CheckedChanged. Because wall restriction
            ' is already ticked, that handler only swaps the panels and unticks both-ends, and
            ' skips its default-distance setup. Disabling the box afterwards stops it being
            ' unticked while walls are in use.
            chkSetDistanceToCentre.Checked = True
            chkSetDistanceToCentre.Enabled = False
            btnSwapEnd.Visible = False
            Label71.Visible = False
            ' The flag goes to 1 after the first display, so this help text is shown only the
            ' first time wall restriction is turned on.
            If planning.centrelineinfoshown = 0 Then
                planning.Info = "When planning with Virtual Walls, Enter the Radius and the distance between centre line of Rail and lift position/destination closest to wall (in metres)"
                frmMsg.Show(planning.Info, MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
                planning.centrelineinfoshown = 1
            End If
        Else
            chkWallRestrict.Text = "Wall Restriction required?"
            chkwallleft.Visible = False
            chkwallright.Visible = False
            ' Clearing the walls runs their handlers, whose last branch hides the distance boxes
            ' and resets endswapped.
            chkwallleft.Checked = False
            chkwallright.Checked = False
            Label64.Visible = False
            Label27.Text = "Set Distance To Centre"
            Label59.Text = "Shown as Blue line(s) on diagram"
            ' Unticking runs the set-distance handler's else branch, which restores the slew-range
            ' panel and its 135 to 225 defaults.
            chkSetDistanceToCentre.Checked = False
            chkSetDistanceToCentre.Enabled = True
            btnSwapEnd.Visible = False
            Label71.Visible = False
            ' Returning endswapped to 0 puts the end label back to the default end, chosen just
            ' below.
            planning.endswapped = 0
            ' Road use with dwRoadLocked = 1 names the ends Rear/Front; every other case names
            ' them Fixed/Float axle.
            If btnRoadUse.Checked = True And dwRoadLocked = 1 Then
                Label71.Text = "Lifting Over Rear End"
            Else
                Label71.Text = "Lifting Over Fixed Axle"
            End If
        End If

    End Sub

    Private Sub chkSetDistanceToCentre_CheckedChanged(sender As Object, e As EventArgs) Handles chkSetDistanceToCentre.CheckedChanged
        ' In set-distance mode the left and right perpendicular distances replace the slew range
        ' as inputs. Lifting both ends is cleared on entry, so it must be chosen again.
        If chkSetDistanceToCentre.Checked = True Then
            'load distance to centre left and right
            pnlmax.Visible = False
            pnlslewrange.Visible = False
            pnlLeftAndRightPerpDistance.Visible = True
            chkDoBothEndsOfMachine.Checked = False
            ' This block runs only when the user ticks the box directly; when wall restriction
            ' ticked it, the wall handlers set the boxes up instead.
            If chkWallRestrict.Checked = False Then
                chkWallRestrict.Checked = False
                ' Wall restriction stays unavailable while set-distance mode is on. Unticking
                ' set-distance re-enables it.
                chkWallRestrict.Enabled = False
                txtSetLeftDistanceToCentre.Visible = True
                ' Both boxes start disabled; ticking chkleft or chkright is what makes them
                ' editable.
                txtSetLeftDistanceToCentre.Enabled = False
                ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Distance from centre line Left, in metres")
                chkleft.Visible = True
                Label60.Visible = True
                txtSetRightDistanceToCentre.Visible = True
                txtSetRightDistanceToCentre.Enabled = False
                ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Distance from centre line Right, in metres")
                chkright.Visible = True
                Label61.Visible = True

                ' Both sides start at 2.00 m. The Leave handler keeps them in two-decimal form.
                txtSetLeftDistanceToCentre.Text = "2.00"
                txtSetRightDistanceToCentre.Text = "2.00"

                planning.usingSetDistanceToCentre = True
                btnSwapEnd.Visible = True
                Label71.Visible = True
                ' The flag is set after the first display, so this help text appears only once.
                If planning.virtualwallinfoshown = 0 Then
                    planning.Info = "Enter the Radius and the distance between centre line of Rail and lift position/destination (in metres)"
                    frmMsg.Show(planning.Info, MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
                    planning.virtualwallinfoshown = 1
                End If
            End If
        Else
            chkDoBothEndsOfMachine.Checked = False
            chkWallRestrict.Checked = False
            chkWallRestrict.Enabled = True
            chkleft.Checked = False
            chkright.Checked = False
            pnlmax.Visible = True
            ' These defaults match the slew angles the single-wall handlers write (135 right, 225
            ' left).
            txtSlewMin.Text = "135"
            txtSlewMax.Text = "225"
            btnFullCircle.Text = "Full Circle"
            ' fullcircle is reset along with the button caption.
            ' chkDoBothEndsOfMachine_CheckedChanged reads it to decide whether the slew toggle may
            ' be re-enabled.
            fullcircle = 0
            btnToggleSlewRange.Enabled = True
            pnlslewrange.Visible = True
            pnlLeftAndRightPerpDistance.Visible = False
            txtSetLeftDistanceToCentre.Enabled = False
            ' The placeholder text shows that no distance applies while the slew range is in use.
            txtSetLeftDistanceToCentre.Text = "--.--"
            txtSetRightDistanceToCentre.Enabled = False
            txtSetRightDistanceToCentre.Text = "--.--"
            planning.usingSetDistanceToCentre = False
            btnSwapEnd.Visible = False
            Label71.Visible = False
            ' Leaving set-distance mode also drops any end swap, so both end labels below are
            ' rewritten for the default end.
            planning.endswapped = 0
            If btnRoadUse.Checked = True And dwRoadLocked = 1 Then
                Label71.Text = "Lifting Over Rear End"
                Label72.Text = "Lifting Over Rear End"
            Else
                Label71.Text = "Lifting Over Fixed Axle"
                Label72.Text = "Lifting Over Fixed Axle"
            End If
        End If
    End Sub

    Private Sub chkDoBothEndsOfMachine_CheckedChanged(sender As Object, e As EventArgs) Handles chkDoBothEndsOfMachine.CheckedChanged
        ' This is read by the calculations; the label and button states below only mirror it.
        planning.doCalculationsForBothEndsOfMachine = chkDoBothEndsOfMachine.Checked
        ' With both ends calculated there is no single end to swap, so swapping and slew-range
        ' toggling are disabled. Both are re-enabled when this is unticked, the toggle only
        ' outside full circle.
        If chkDoBothEndsOfMachine.Checked Then
            ' Label71 is the end label shown beside btnSwapEnd in set-distance mode. Label72
            ' carries the same text in slew-range mode.
            If chkSetDistanceToCentre.Checked Then
                Label71.Text = "Lifting Both Ends"
                btnSwapEnd.Enabled = False
            Else
                Label72.Text = "Lifting Both Ends"
                btnToggleSlewRange.Enabled = False
            End If
        Else
            ' endswapped 0 is the default end and 1 the swapped end. Any other value leaves both
            ' labels unchanged.
            If planning.endswapped = 0 Then
                If btnRoadUse.Checked = True And dwRoadLocked = 1 Then
                    Label71.Text = "Lifting Over Rear End"
                    Label72.Text = "Lifting Over Rear End"
                Else
                    Label71.Text = "Lifting Over Fixed Axle"
                    Label72.Text = "Lifting Over Fixed Axle"
                End If
            ElseIf planning.endswapped = 1 Then
                If btnRoadUse.Checked = True And dwRoadLocked = 1 Then
                    Label71.Text = "Lifting Over Front End"
                    Label72.Text = "Lifting Over Front End"
                Else
                    Label71.Text = "Lifting Over Float Axle"
                    Label72.Text = "Lifting Over Float Axle"
                End If
            End If
            If chkSetDistanceToCentre.Checked Then
                btnSwapEnd.Enabled = True
            ElseIf fullcircle = 0 Then
                btnToggleSlewRange.Enabled = True
            End If
        End If
    End Sub

    Private Sub chkCantGradInter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCantGradInter.CheckedChanged
        ' The caption reports the current interpolation choice: two-wheel when ticked, one-wheel
        ' otherwise.
        If chkCantGradInter.Checked Then
            chkCantGradInter.Text = "2 Wheel Tip Interp"
        Else
            chkCantGradInter.Text = "1 Wheel Tip Interp"
        End If
    End Sub

    Private Sub btnRoadUse_CheckedChanged(sender As Object, e As EventArgs) Handles btnRoadUse.CheckedChanged
        ' Only the newly selected radio button acts. The rail or LUL handler resets the controls
        ' when one of those is chosen.
        If btnRoadUse.Checked Then
            If dwStabilisers = 2 Then ' added to stop stab fitment for certain plants
                chkStabiliser.Enabled = True
                chkStabiliser.Checked = False
            End If
            ' With dwRoadLocked = 1 the front lock is forced on and greyed out, and the ends are
            ' named Rear/Front.
            If dwRoadLocked = 1 Then
                ' Changing Checked runs chkAxleLockFront_CheckedChanged, which writes its own
                ' caption. The caption set two lines down replaces it.
                chkAxleLockFront.Checked = True
                chkAxleLockFront.Enabled = False
                chkAxleLockFront.Text = "Tracked Machine"
                If planning.endswapped = 0 Then
                    Label71.Text = "Lifting Over Rear End"
                    Label72.Text = "Lifting Over Rear End"
                ElseIf planning.endswapped = 1 Then
                    Label71.Text = "Lifting Over Front End"
                    Label72.Text = "Lifting Over Front End"
                End If
            Else
                ' Twin-unlock machines on road get an editable front axle and a rear axle held
                ' locked.
                If blnTwinUnlockRailAxlesEnabled Then
                    chkAxleLockFront.Enabled = True
                    ' Clearing Checked runs the front-lock handler first. Because Checked is now
                    ' False, the test below writes the Unlocked ( Road ) caption over whatever
                    ' that handler wrote.
                    chkAxleLockFront.Checked = False
                    If chkAxleLockFront.Checked = True Then
                        chkAxleLockFront.Text = "Front Axle Locked ( Road )"
                    Else
                        chkAxleLockFront.Text = "Front Axle Unlocked ( Road )"
                    End If
                    ' The rear axle is locked and greyed out on road, so only the front lock can
                    ' change. Its handler writes Rail wording, which the next line overwrites.
                    chkAxleLockRear.Checked = True
                    chkAxleLockRear.Enabled = False
                    chkAxleLockRear.Text = "Rear Axle Locked ( Road )"
                    If planning.endswapped = 0 Then
                        Label71.Text = "Lifting Over Fixed Axle"
                        Label72.Text = "Lifting Over Fixed Axle"
                    ElseIf planning.endswapped = 1 Then
                        Label71.Text = "Lifting Over Float Axle"
                        Label72.Text = "Lifting Over Float Axle"
                    End If
                Else
                    ' Single-lock machines get the plain Axle wording for road.
                    chkAxleLockFront.Enabled = True
                    chkAxleLockFront.Checked = False
                    If chkAxleLockFront.Checked = True Then
                        chkAxleLockFront.Text = "Axle Locked ( Road )"
                    Else
                        chkAxleLockFront.Text = "Axle Unlocked ( Road )"
                    End If
                    If planning.endswapped = 0 Then
                        Label71.Text = "Lifting Over Fixed Axle"
                        Label72.Text = "Lifting Over Fixed Axle"
                    ElseIf planning.endswapped = 1 Then
                        Label71.Text = "Lifting Over Float Axle"
                        Label72.Text = "Lifting Over Float Axle"
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnRailUse_CheckedChanged(sender As Object, e As EventArgs) Handles btnRailUse.CheckedChanged
        ' Rail always names the ends Fixed/Float, whatever dwRoadLocked holds.
        If btnRailUse.Checked Then
            If planning.endswapped = 0 Then
                Label71.Text = "Lifting Over Fixed Axle"
                Label72.Text = "Lifting Over Fixed Axle"
            ElseIf planning.endswapped = 1 Then
                Label71.Text = "Lifting Over Float Axle"
                Label72.Text = "Lifting Over Float Axle"
            End If
            ' With dwStabilisers = 2 the stabiliser is unticked and locked out on rail, though
            ' road use enables it. For other values it is enabled but keeps its tick state.
            If dwStabilisers = 2 Then ' added to stop stab fitment for certain plants
                chkStabiliser.Enabled = False
                chkStabiliser.Checked = False
            Else
                chkStabiliser.Enabled = True
            End If
            ' Each change of running mode starts with the front axle unlocked.
            chkAxleLockFront.Enabled = True
            chkAxleLockFront.Checked = False
            If blnTwinUnlockRailAxlesEnabled Then
                ' On rail both axles of a twin-unlock machine can be toggled. Clearing rear
                ' Checked runs its handler, which writes the same caption.
                chkAxleLockRear.Checked = False
                chkAxleLockRear.Enabled = True
                chkAxleLockRear.Text = "Rear Axle Unlocked ( Rail )"
                If chkAxleLockFront.Checked = True Then
                    chkAxleLockFront.Text = "Front Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Front Axle Unlocked ( Rail )"
                End If
            Else
                If chkAxleLockFront.Checked = True Then
                    chkAxleLockFront.Text = "Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Axle Unlocked ( Rail )"
                End If
            End If
        End If
    End Sub

    Private Sub btnLULUse_CheckedChanged(sender As Object, e As EventArgs) Handles btnLULUse.CheckedChanged
        ' LUL is handled the same way as rail, except that the stabiliser is left in whatever
        ' state the previous mode set.
        If btnLULUse.Checked Then
            If planning.endswapped = 0 Then
                Label71.Text = "Lifting Over Fixed Axle"
                Label72.Text = "Lifting Over Fixed Axle"
            ElseIf planning.endswapped = 1 Then
                Label71.Text = "Lifting Over Float Axle"
                Label72.Text = "Lifting Over Float Axle"
            End If
            chkAxleLockFront.Enabled = True
            chkAxleLockFront.Checked = False
            If blnTwinUnlockRailAxlesEnabled Then
                chkAxleLockRear.Checked = False
                chkAxleLockRear.Enabled = True
                chkAxleLockRear.Text = "Rear Axle Unlocked ( Rail )"
                If chkAxleLockFront.Checked = True Then
                    chkAxleLockFront.Text = "Front Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Front Axle Unlocked ( Rail )"
                End If
            Else
                If chkAxleLockFront.Checked = True Then
                    chkAxleLockFront.Text = "Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Axle Unlocked ( Rail )"
                End If
            End If
        End If
    End Sub

    Private Sub chkAxleLockFront_CheckedChanged(sender As Object, e As EventArgs) Handles chkAxleLockFront.CheckedChanged
        ' dwRoadDuty = 0 selects the rail captions. Only the rail side tells Front from plain Axle
        ' for twin-unlock machines; btnRoadUse_CheckedChanged writes the twin-unlock road captions
        ' itself after changing Checked.
        If dwRoadDuty = 0 Then
            If blnTwinUnlockRailAxlesEnabled Then
                If chkAxleLockFront.Checked = True Then
                    chkAxleLockFront.Text = "Front Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Front Axle Unlocked ( Rail )"
                End If
            Else
                If chkAxleLockFront.Checked = True Then
                    chkAxleLockFront.Text = "Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Axle Unlocked ( Rail )"
                End If
            End If
        Else
            If chkAxleLockFront.Checked = True Then
                chkAxleLockFront.Text = "Axle Locked ( Road )"
            Else
                chkAxleLockFront.Text = "Axle Unlocked ( Road )"
            End If
        End If
    End Sub

    Private Sub chkAxleLockRear_CheckedChanged(sender As Object, e As EventArgs) Handles chkAxleLockRear.CheckedChanged
        ' The caption always uses Rail wording. On road, btnRoadUse_CheckedChanged overwrites it
        ' right after changing Checked.
        If chkAxleLockRear.Checked = True Then
            chkAxleLockRear.Text = "Rear Axle Locked ( Rail )"
        Else
            chkAxleLockRear.Text = "Rear Axle Unlocked ( Rail )"
        End If
    End Sub

    Private Sub chkwallleft_CheckedChanged(sender As Object, e As EventArgs) Handles chkwallleft.CheckedChanged
        ' There are three layouts: left wall only, both walls, or neither. The right wall handler
        ' mirrors this one with the sides swapped.
        If chkwallleft.Checked = True And chkwallright.Checked = False Then
            ' With a single wall, pnlmax2 shows the maximum distance on the open side. It is reset
            ' to the placeholder so an old value is not shown.
            pnlmax2.Visible = True
            txtwallcl.Text = "-.--"
            ToolTip1.SetToolTip(txtwallcl, "Max distance from centre line right")
            lblwallcl1.Text = "(R)"
            chkwallleft.Text = "Left Wall Enabled"


            ' The wall distance defaults to dblTailx divided by 1000 and is shown in metres. For
            ' example, 2350 gives "2.35".
            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetLeftDistanceToCentre.Visible = True
            txtSetLeftDistanceToCentre.Enabled = True
            ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Wall distance from centre line Left, in metres")
            Label60.Text = "M"
            Label60.Visible = True
            Label50.Text = "Left Wall"
            Label50.Visible = True


            Label47.Text = "Right Slew"
            Label47.Visible = True

            ' With only the left wall, the right box holds the right slew angle in degrees rather
            ' than a distance. It defaults to 135 and Label61 switches to the degree sign.
            txtSetRightDistanceToCentre.Text = "135"
            txtSetRightDistanceToCentre.Visible = True
            txtSetRightDistanceToCentre.Enabled = True
            ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Right slew angle, in degrees")
            Label61.Text = "°"
            Label61.Visible = True
            chkleft.Visible = False
            Label64.Visible = False
            btnSwapEnd.Visible = True
            Label71.Visible = True
        ElseIf chkwallleft.Checked = True And chkwallright.Checked = True Then
            pnlmax2.Visible = False
            chkwallleft.Text = "Left Wall Enabled"
            Label50.Text = "Left Wall"
            Label50.Visible = True
            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetLeftDistanceToCentre.Visible = True
            txtSetLeftDistanceToCentre.Enabled = True
            ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Wall distance from centre line Left, in metres")
            Label60.Text = "M"
            Label60.Visible = True

            chkwallright.Text = "Right Wall Enabled"
            Label47.Text = "Right Wall"
            Label47.Visible = True
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetRightDistanceToCentre.Visible = True
            txtSetRightDistanceToCentre.Enabled = True
            ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Wall distance from centre line Right, in metres")
            Label61.Text = "M"
            Label61.Visible = True
            chkright.Visible = False
            chkleft.Visible = False
            Label64.Visible = False
            btnSwapEnd.Visible = True
            Label71.Visible = True
        Else
            ' Neither wall is ticked, so both boxes are hidden and refilled with the tail-derived
            ' distance. The unit label goes back to M, ready for the next time a wall is ticked.
            pnlmax2.Visible = False
            Label43.Visible = True
            lblMaxLeftDistanceToCL.Visible = True
            Label28.Visible = True
            chkwallleft.Text = "Left Wall required?"

            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetLeftDistanceToCentre.Visible = False
            txtSetLeftDistanceToCentre.Enabled = False
            Label60.Visible = False
            Label50.Visible = False
            Label64.Visible = False
            Label47.Visible = False

            txtSetRightDistanceToCentre.Visible = False
            txtSetRightDistanceToCentre.Enabled = False
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            Label61.Visible = False
            Label61.Text = "M"
            ' Unticking the right wall runs its handler, which also finds both walls clear and
            ' repeats this reset.
            chkwallright.Checked = False
            btnSwapEnd.Visible = False
            Label71.Visible = False
            ' Without a wall there is no end swap button, so the swap is cleared.
            planning.endswapped = 0
        End If

    End Sub

    Private Sub chkwallright_CheckedChanged(sender As Object, e As EventArgs) Handles chkwallright.CheckedChanged
        ' This mirrors the left-wall handler. With only the right wall, the left box becomes the
        ' left slew angle, defaulting to 225 degrees.
        If chkwallright.Checked = True And chkwallleft.Checked = False Then
            pnlmax2.Visible = True
            txtwallcl.Text = "-.--"
            ToolTip1.SetToolTip(txtwallcl, "Max distance from centre line left")
            ' "(L)" marks that pnlmax2 now reports the open left side.
            lblwallcl1.Text = "(L)"
            chkwallright.Text = "Right Wall Enabled"
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetRightDistanceToCentre.Visible = True
            txtSetRightDistanceToCentre.Enabled = True
            ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Wall distance from centre line Right, in metres")
            Label61.Text = "M"
            Label61.Visible = True

            Label47.Text = "Right Wall"
            Label47.Visible = True
            Label50.Text = "Left Slew"
            Label50.Visible = True

            ' This box now holds degrees, and txtSetLeftDistanceToCentre_Leave formats it as a
            ' whole number while only the right wall is ticked.
            txtSetLeftDistanceToCentre.Text = "225"
            txtSetLeftDistanceToCentre.Visible = True
            txtSetLeftDistanceToCentre.Enabled = True
            ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Left slew angle, in degrees")
            Label60.Text = "°"
            Label60.Visible = True
            chkright.Visible = False
            Label64.Visible = False
            btnSwapEnd.Visible = True
            Label71.Visible = True
        ElseIf chkwallright.Checked = True And chkwallleft.Checked = True Then
            pnlmax2.Visible = False
            chkwallleft.Text = "Left Wall Enabled"
            Label50.Text = "Left Wall"
            Label50.Visible = True

            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetLeftDistanceToCentre.Visible = True
            txtSetLeftDistanceToCentre.Enabled = True
            ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Wall distance from centre line Right, in metres")
            Label60.Text = "M"
            Label60.Visible = True

            chkwallright.Text = "Right Wall Enabled"
            Label47.Text = "Right Wall"
            Label47.Visible = True
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetRightDistanceToCentre.Visible = True
            txtSetRightDistanceToCentre.Enabled = True
            ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Wall distance from centre line Left, in metres")
            Label61.Text = "M"
            Label61.Visible = True
            chkright.Visible = False
            chkleft.Visible = False
            Label64.Visible = False
            btnSwapEnd.Visible = True
            Label71.Visible = True
        Else
            ' Neither wall is ticked: both boxes are hidden and reset, and the unit label goes
            ' back to M.
            pnlmax2.Visible = False
            Label44.Visible = True
            lblMaxRightDistanceToCL.Visible = True
            Label25.Visible = True
            chkwallright.Text = "Right Wall required?"
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetRightDistanceToCentre.Visible = False
            txtSetRightDistanceToCentre.Enabled = False
            Label61.Visible = False
            Label47.Visible = False
            Label64.Visible = False
            Label50.Visible = False

            txtSetLeftDistanceToCentre.Visible = False
            txtSetLeftDistanceToCentre.Enabled = False
            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            Label60.Visible = False
            Label60.Text = "M"
            ' Unticking the left wall runs its handler's reset branch, so the state ends the same
            ' whichever wall was cleared last.
            chkwallleft.Checked = False
            btnSwapEnd.Visible = False
            Label71.Visible = False
            planning.endswapped = 0
        End If

    End Sub

    Private Sub chkleft_CheckedChanged(sender As Object, e As EventArgs) Handles chkleft.CheckedChanged
        ' In set-distance mode the distance boxes start disabled, so this tick is what lets the
        ' user type a left distance.
        If chkleft.Checked = True Then
            txtSetLeftDistanceToCentre.Enabled = True
        Else
            txtSetLeftDistanceToCentre.Enabled = False
        End If
    End Sub

    Private Sub chkright_CheckedChanged(sender As Object, e As EventArgs) Handles chkright.CheckedChanged
        ' This gives the right box the same gate that chkleft gives the left.
        If chkright.Checked = True Then
            txtSetRightDistanceToCentre.Enabled = True
        Else
            txtSetRightDistanceToCentre.Enabled = False
        End If
    End Sub

    Private Sub btnsingle_CheckedChanged(sender As Object, e As EventArgs) Handles btnsingle.CheckedChanged
        ' Single lift clears both tandem flags, so SetupTargetLoad leaves tandem lift off.
        ' ShowTandemInfo also resets the attachment weight to 0.50.
        If btnsingle.Checked = True Then
            ShowTandemInfo()
            planning.OldStyleTandemLift = False
            planning.TandemLiftRequired = False
        End If
    End Sub

    Private Sub btnsingle_MouseClick(sender As Object, e As MouseEventArgs) Handles btnsingle.MouseClick
        ClearResults()
    End Sub

    Private Sub btntandem_MouseClick(sender As Object, e As MouseEventArgs) Handles btntandem.MouseClick
        ' The answer to each question is read from frmMsg.DialogResult right after Show returns.
        ClearResults()
        planning.Info = "Is the machine Wireless Tandem Lift Capable?"
        frmMsg.Show(planning.Info, MsgBoxStyle.YesNo, 10000, "Ok", "Cancel")
        If (frmMsg.DialogResult = System.Windows.Forms.DialogResult.Yes) Then
            ' A wireless tandem is planned as a single lift of halved loads. Checking btnsingle
            ' below runs its handler, which clears TandemLiftRequired and shows the single-lift
            ' fields again.
            planning.OldStyleTandemLift = False
            planning.Info = "Plan as a single lift." & vbCr & "Halve the load being lifted and enter as the Load To Be Lifted." & vbCr & "Halve the combined attachment weight and enter as Attachment weight."
            frmMsg.Show(planning.Info, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            ShowTandemInfo()
            btntandem.Checked = False
            btnsingle.Checked = True
        Else
            planning.Info = "How do you wish to calculate the load?" & vbCr & "Select Yes to use the COP0008 method." & vbCr & "Select No to use the 66% Tandem Lift Duty."
            frmMsg.Show(planning.Info, MsgBoxStyle.YesNo, 10000, "Ok", "Cancel")
            ' TandemLiftRequired is set before the method question is answered, so it stays True
            ' on both the Yes and the No route.
            planning.TandemLiftRequired = True
            If (frmMsg.DialogResult = System.Windows.Forms.DialogResult.Yes) Then
                ' The COP0008 route hides the attachment fields; HideTandemInfo zeroes the
                ' attachment weight, so the total equals the pick load.
                planning.OldStyleTandemLift = False
                HideTandemInfo()
                ' The first time, the COP008 form opens and both lift-type buttons are locked.
                ' Otherwise btncop008 is shown.
                If planning.cop008shown = 0 Then
                    My.Forms.COP008.Show()
                    btnsingle.Enabled = False
                    btntandem.Enabled = False
                Else
                    btncop008.Visible = True
                End If
            Else
                ' The 66% duty route sets OldStyleTandemLift together with TandemLiftRequired.
                ' That pair is what makes SetupTargetLoad switch tandem lift on.
                planning.OldStyleTandemLift = True
                ShowTandemInfo()
            End If
        End If

    End Sub

    Private Sub ShowTandemInfo()
        ' These settings restore the single-lift layout: attachment weight and total load are
        ' visible, and the attachment weight defaults to 0.50.
        Label57.Text = "Load to be Lifted"
        Label18.Visible = True
        txtAttachLoad.Visible = True
        txtAttachLoad.Text = "0.50"
        Label22.Visible = True
        Label3.Visible = True
        lblTotalLoad.Visible = True
        Label24.Visible = True
        btncop008.Visible = False


    End Sub
    Private Sub HideTandemInfo()
        ' These settings give the COP0008 layout: only a target load is entered, and the
        ' attachment weight is set to 0.00 so it adds nothing to the total.
        Label57.Text = "Target Load"
        Label18.Visible = False
        txtAttachLoad.Visible = False
        txtAttachLoad.Text = "0.00"
        Label22.Visible = False
        Label3.Visible = False
        lblTotalLoad.Visible = False
        Label24.Visible = False
    End Sub

    ''' <summary>
    ''' Sets the total load and the target load in kg that the lift search lifts. With COP0008 the
    ''' pick load is the target load per machine (attachments 0.00); the 66% tandem lift duty puts
    ''' the machine in tandem lift, unpaired, so DoTipping cuts the duty to
    ''' dwDutyPerCentUnPairedTandem; a wireless tandem is a single lift of the halved loads entered.
    ''' </summary>
    Private Sub SetupTargetLoad()
        ' The total is rounded to two decimals for display. For example, a pick load of 1.25 plus
        ' an attachment of 0.50 shows "1.75".
        lblTotalLoad.Text = Format(Val(txtPickLoad.Text) + Val(txtAttachLoad.Text), "0.00")
        ' Parsing the label text, not the raw sum, makes the target match the displayed value;
        ' "1.75" becomes 1750.
        planning.TargetLoad = Val(lblTotalLoad.Text) * 1000
        ' btntandem_MouseClick sets both flags only on the 66% route. Single, wireless and COP0008
        ' choices leave at least one flag False.
        TandemLiftInterface.Instance.InTandemLift = planning.TandemLiftRequired And planning.OldStyleTandemLift
    End Sub

    Private Sub btnAdditionalInfo_Click(sender As Object, e As EventArgs) Handles btnAdditionalInfo.Click
        ' infoshown records which panel is visible. The button caption always names the action the
        ' next click will take.
        If planning.infoshown = True Then
            btnAdditionalInfo.Text = "Show Additional Info"
            pnlArcs.Visible = True
            pnlinfo.Visible = False
            planning.infoshown = False
        Else
            btnAdditionalInfo.Text = "Hide Additional Info"
            pnlArcs.Visible = False
            pnlinfo.Visible = True
            planning.infoshown = True
        End If

    End Sub

    Private Sub BtnGetMaxHeight_Click(sender As Object, e As EventArgs) Handles BtnGetMaxHeight.Click
        'get max reachable height at max radius
        btnViewMachine.Enabled = False
        Me.ProgressBar1.Value = 0
        ' The minimum height is reset to 0 before the search; it changes again only if the user
        ' accepts the offer below.
        dblHeightMin = 0
        txtHeightMin.Text = "0.00"
        Dim dblReachableLiftHeight As Double = 0F
        ' These shared values are set before the call below, which takes no arguments.
        dblSlewAngle = planning.dwSlewMin
        planning.dblStepped = 100
        planning.dwStepped = 1
        ' The radius is converted from metres to the millimetre scale used in planning. For
        ' example, 12.50 becomes 12500.
        planning.radiusMax = Val(txtMaxLiftRadius.Text) * 1000
        ' The result is divided by 1000 for display in metres. For example, 8400 becomes 8.4.
        dblReachableLiftHeight = GetMaxReachableHeightAtMaxRadius() / 1000
        planning.Info = "Max height of " & dblReachableLiftHeight & "m achieveable at radius " & txtMaxLiftRadius.Text & "m" & vbCr & vbCr & "Would you like to plan for a lift at this height?"
        frmMsg.Show(planning.Info, MsgBoxStyle.YesNo, 10000, "Ok", "Cancel")
        If (frmMsg.DialogResult = Windows.Forms.DialogResult.Yes) Then
            ' The value is written with CStr, not in two-decimal form; it is reformatted only when
            ' the height box loses focus.
            txtHeightMax.Text = CStr(dblReachableLiftHeight)
            ' The minimum height is offered only after the maximum has been accepted, so a lift at
            ' exactly this height can be planned.
            planning.Info = "Would you also like to set the Min Lift Height to " & dblReachableLiftHeight & "m ?"
            frmMsg.Show(planning.Info, MsgBoxStyle.YesNo, 10000, "Ok", "Cancel")
            If (frmMsg.DialogResult = Windows.Forms.DialogResult.Yes) Then
                txtHeightMin.Text = CStr(dblReachableLiftHeight)
            End If
        End If
        btnViewMachine.Enabled = True
    End Sub

    Private Sub txtHeightMin_leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtHeightMin.Leave
        Dim result As Double = 0.0F
        ' Valid text is rewritten to two decimals, for example "3" to "3.00". Invalid text keeps
        ' focus in the box through Select.
        If Double.TryParse(txtHeightMin.Text, result) Then
            txtHeightMin.Text = Format(Val(txtHeightMin.Text), "0.00")
        Else
            frmMsg.Show("Invalid Minimum Height Value", MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtHeightMin.Select()
        End If
    End Sub

    Private Sub txtHeightMax_leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtHeightMax.Leave
        Dim result As Double = 0.0F
        If Double.TryParse(txtHeightMax.Text, result) Then
            txtHeightMax.Text = Format(Val(txtHeightMax.Text), "0.00")
        Else
            frmMsg.Show("Invalid Maximum Height Value", MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtHeightMax.Select()
        End If
    End Sub

    Private Sub txtStubStartM_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtStubStartM.Leave
        ' No validation is done here. Val reads only the leading number, so "2.5m" becomes "2.50"
        ' and text with no leading digits becomes "0.00".
        txtStubStartM.Text = Format(Val(txtStubStartM.Text), "0.00")
    End Sub

    Private Sub txtMaxLiftRadius_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtMaxLiftRadius.Leave
        Dim result As Double = 0.0F
        ' Valid text is normalised to two decimals. Otherwise a message is shown and focus is
        ' returned to the box.
        If Double.TryParse(txtMaxLiftRadius.Text, result) Then
            txtMaxLiftRadius.Text = Format(Val(txtMaxLiftRadius.Text), "0.00")
        Else
            frmMsg.Show("Invalid Maximum Radius Value", MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtMaxLiftRadius.Select()
        End If
    End Sub

    Private Sub txtMinLiftRadius_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtMinLiftRadius.Leave
        Dim result As Double = 0.0F
        ' This uses the same rule as the maximum radius: two decimals when valid, otherwise a
        ' message and focus returned.
        If Double.TryParse(txtMinLiftRadius.Text, result) Then
            txtMinLiftRadius.Text = Format(Val(txtMinLiftRadius.Text), "0.00")
        Else
            frmMsg.Show("Invalid Minimum Radius Value", MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtMinLiftRadius.Select()
        End If
    End Sub

    Private Sub txtSetLeftDistanceToCentre_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSetLeftDistanceToCentre.Leave
        Dim result As Double = 0.0F
        If Double.TryParse(txtSetLeftDistanceToCentre.Text, result) Then
            ' With only the right wall ticked, this box holds the left slew angle in degrees and
            ' is rounded to a whole number, so "224.6" becomes "225". In every other mode it is a
            ' distance in metres with two decimals.
            If chkwallright.Checked = True And chkwallleft.Checked = False Then
                txtSetLeftDistanceToCentre.Text = Format(Val(txtSetLeftDistanceToCentre.Text), "0")
            Else
                txtSetLeftDistanceToCentre.Text = Format(Val(txtSetLeftDistanceToCentre.Text), "0.00")
            End If
        Else
            frmMsg.Show("Invalid Left Distance to Centre Value", MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtSetLeftDistanceToCentre.Select()
        End If
    End Sub

End Class
