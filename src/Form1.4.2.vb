' Keeps the option controls of a lift-planning form consistent with each other. Click and
' CheckedChanged handlers show, hide, enable and relabel related inputs, and set integer flags
' held on Form1: endswapped, fullcircle, WallRestrict, HgtRestrict and dwStabDuty. Many handlers
' assign Checked on other checkboxes, which raises those boxes' own handlers. So wall restriction,
' set distance to centre, both ends and the left and right wall boxes cascade into each other, and
' the order of assignments matters. Label71 describes the lift end in distance-to-centre mode and
' Label72 in slew-range mode. Both are re-derived wherever the mode changes: endswapped picks the
' end, and road use with dwRoadLocked = 1 picks end wording over axle wording.
Partial Public Class Form1
    Inherits Form

#Region "buttons"

    ''' <summary>
    ''' Flips endswapped between 0 and 1 to move the lift to the other end of the machine; any other
    ''' value of endswapped matches neither branch and changes nothing. When exactly one wall box is
    ''' ticked, the slew angle in the opposite side's box goes through ReflectSlewRange first. With
    ''' both or neither ticked, only the label and the flag change, so distances typed for two walls
    ''' are kept as they are.
    ''' </summary>
    Private Sub btnSwapEnd_Click(sender As System.Object, e As System.EventArgs) Handles btnSwapEnd.Click
        '06/06/13 allow for LULT leads with both ends wall resctricted using same virtual centre
        'check which box (or boxes) is ticked, left or right, for wall restriction
        'then check if 'end swapped bool is true or false

        If (endswapped = 0) Then ' If membership UnSwapped
            ' Left wall only: the right box holds the right slew angle, which
            ' chkwallleft_CheckedChanged seeds with 135, so that is the value passed in.
            If (chkwallleft.Checked = True) And (chkwallright.Checked = False) Then

                '23/05/09 New Left Hand wall restriction code
                'reverence slew rate for starting at other end of machine
                Dim oldx, newx As Integer
                ' oldx starts at 225, and the right box afterwards receives oldx as it stands once
                ' ReflectSlewRange has returned.
                oldx = 225
                Try
                    ' Val reads the leading number and gives 0 for text without one, e.g. "135"
                    ' gives 135 and "abc" gives 0. Storing into an Integer rounds half to even, so
                    ' "12.5" becomes 12. A value beyond Integer range raises OverflowException,
                    ' which the Catch turns into 0.
                    newx = Val(txtSetRightDistanceToCentre.Text)
                Catch
                    newx = 0
                End Try
                ReflectSlewRange(newx, oldx)
                txtSetRightDistanceToCentre.Text = oldx.ToString
            ElseIf (chkwallright.Checked = True) And (chkwallleft.Checked = False) Then

                'reverence slew rate for starting at other end of machine
                Dim oldy, newy As Integer
                ' Right wall only: the left box holds the left slew angle, which
                ' chkwallright_CheckedChanged seeds with 225, and oldy starts at 45.
                oldy = 45
                Try
                    newy = Val(txtSetLeftDistanceToCentre.Text)
                Catch
                    newy = 0
                End Try
                '07/06/13 Second Leg in Reflect slew Range, Corrected from oldx, newy to oldy, newy
                ReflectSlewRange(oldy, newy) '3/8/2010
                txtSetLeftDistanceToCentre.Text = oldy.ToString

            End If

            ' Road use with dwRoadLocked = 1 is described by front and rear ends, every other case
            ' by float and fixed axles. Having just left the unswapped state, the lift is now over
            ' the front end or the float axle.
            If (btnRoadUse.Checked = True) And (dwRoadLocked = 1) Then
                Label71.Text = "Lifting Over Front End"
            Else
                Label71.Text = "Lifting Over Float Axle"
            End If

            ' Set after the label so the next click takes the swapped branch.
            endswapped = 1

        ElseIf (endswapped = 1) Then ' If membership Swapped

            ' Same reflection as the unswapped branch, so each click reflects the slew angle again
            ' and the wording goes back to the rear end or the fixed axle.
            If (chkwallleft.Checked = True) And (chkwallright.Checked = False) Then

                '23/05/09 New Left Hand wall restriction code
                'reverence slew rate for starting at other end of machine
                Dim oldx, newx As Integer
                oldx = 225
                Try
                    newx = Val(txtSetRightDistanceToCentre.Text)
                Catch
                    newx = 0
                End Try
                ReflectSlewRange(newx, oldx)
                txtSetRightDistanceToCentre.Text = oldx.ToString

            ElseIf (chkwallright.Checked = True) And (chkwallleft.Checked = False) Then

                'reverence slew rate for starting at other end of machine
                Dim oldy, newy As Integer
                oldy = 45
                Try
                    newy = Val(txtSetLeftDistanceToCentre.Text)
                Catch
                    newy = 0
                End Try
                ReflectSlewRange(oldy, newy) '3/8/2010
                txtSetLeftDistanceToCentre.Text = oldy.ToString

            End If


            If (btnRoadUse.Checked = True) And (dwRoadLocked = 1) Then
                Label71.Text = "Lifting Over Rear End"
            Else
                Label71.Text = "Lifting Over Fixed Axle"
            End If

            ' Back to 0, the value every reset in this form also returns endswapped to.
            endswapped = 0

        End If


    End Sub

    ''' <summary>
    ''' Toggles fullcircle between a 0–360 slew range and the default 135–225 range, labelling the
    ''' button with the mode the next click selects. Both directions clear endswapped.
    ''' </summary>
    Private Sub btnFullCircle_Click(sender As System.Object, e As System.EventArgs) Handles btnFullCircle.Click
        If fullcircle = 0 Then
            txtSlewMin.Text = "0"
            txtSlewMax.Text = "360"
            btnFullCircle.Text = "90° Fixed"
            Label72.Text = "Lifting Full Circle"

            endswapped = 0
            fullcircle = 1
            ' The slew-range toggle stays disabled while the range is 0–360 and is enabled again
            ' only when the 135–225 range returns; chkDoBothEndsOfMachine_CheckedChanged also
            ' keeps it disabled while fullcircle is 1.
            btnToggleSlewRange.Enabled = False
        ElseIf fullcircle = 1 Then
            ' 135 to 225 is the same default range chkSetDistanceToCentre_CheckedChanged restores
            ' when it is unticked.
            txtSlewMin.Text = "135"
            txtSlewMax.Text = "225"
            btnFullCircle.Text = "Full Circle"

            ' endswapped is forced to 0 just below, so only the unswapped wording (rear end or
            ' fixed axle) is needed.
            If (btnRoadUse.Checked = True) And (dwRoadLocked = 1) Then
                Label72.Text = "Lifting Over Rear End"
            Else
                Label72.Text = "Lifting Over Fixed Axle"
            End If

            endswapped = 0
            fullcircle = 0
            btnToggleSlewRange.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the options form closes, so the label is rebuilt from
    ''' fourboomCalcOpt only after the user has finished with that form.
    ''' </summary>
    Private Sub btn4BoomOpt_Click(sender As System.Object, e As System.EventArgs) Handles btn4BoomOpt.Click
        Dim fr As New _4BoomCalcOptions
        fr.ShowDialog()

        lbl4BoomOpt.Text = get4boomOptText(fourboomCalcOpt)
    End Sub

    ''' <summary>
    ''' COP008 is shown modelessly through its default instance, so the single and tandem buttons
    ''' are disabled at once while that form stays open beside this one.
    ''' </summary>
    Private Sub btncop008_Click(sender As System.Object, e As System.EventArgs) Handles btncop008.Click
        COP008.Show()
        btnsingle.Enabled = False
        btntandem.Enabled = False
    End Sub

    Private Sub LblModel_Click(sender As System.Object, e As System.EventArgs) Handles LblModel.Click

        If "v9.45".Contains("d") Then
            If LblMachine.Text = "COLMAR" Then
                chkAxleLockFront.Checked = True
                txtCant.Text = "50"
                btnCantUp.Checked = True
                txtGrad.Text = "30"
                btnGradDn.Checked = True
                txtPickLoad.Text = "1.00"
                txtMinLiftRadius.Text = "6.90"
                txtMaxLiftRadius.Text = "6.90"
                txtHeightMin.Text = "2.10"
                txtHeightMax.Text = "2.10"
                txtSlewMin.Text = "0"
                txtSlewMax.Text = "5"
            Else
                txtCant.Text = "50"
                btnCantUD.Checked = True
                txtGrad.Text = "300"
                btnGradUD.Checked = True
                txtPickLoad.Text = "1.00"
                txtMinLiftRadius.Text = "0.00"
                txtMaxLiftRadius.Text = "5.00"
                txtHeightMin.Text = "1.00"
                txtHeightMax.Text = "3.00"
            End If


            lbldev.Visible = False
            lbldev2.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Any exception from creating or showing the chart form becomes a fixed message; the exception
    ''' itself is not reported.
    ''' </summary>
    Private Sub btnLoadChart_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadChart.Click
        Try
            Dim o As New LoadChart
            o.ShowDialog()
        Catch ex As Exception
            MsgBox("Could not access chart control ")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Shared by three radio buttons. A change of selection raises CheckedChanged on both the
    ''' button losing the check and the one gaining it, so setValidOptions runs twice per change.
    ''' </summary>
    Private Sub radAltDipOpt_CheckedChanged(sender As Object, e As EventArgs) Handles radStandardDipper.CheckedChanged, _
                                                                                     radAltDip.CheckedChanged, _
                                                                                     radJib.CheckedChanged
        setValidOptions()
    End Sub


    ''' <summary>
    ''' dwStabDuty becomes 1 when ticked and 0 when not, because CInt(True) is -1 in Visual Basic
    ''' and negating it gives 1. Ticked means lifting over the rear or front end and unticked over
    ''' the fixed or float axle, each picked by endswapped.
    ''' </summary>
    Private Sub chkStabiliser_CheckedChanged(sender As System.Object, e As System.EventArgs)
        dwStabDuty = -CInt(chkStabiliser.Checked)
        If chkStabiliser.Checked Then
            If endswapped = 0 Then ' If UnSwapped
                Label71.Text = "Lifting Over Rear End"
                Label72.Text = "Lifting Over Rear End"
            ElseIf endswapped = 1 Then 'If Swapped
                Label71.Text = "Lifting Over Front End"
                Label72.Text = "Lifting Over Front End"
            End If
            ' dwStabilisers selects the hardware. A value of 1 drives the yellow stabiliser
            ' picture and hides both track pictures, and 2 drives the tracks-in and tracks-out
            ' pictures. Any other value leaves the pictures and the checkbox text as they were.
            If dwStabilisers = 1 Then
                picStabiliserYellow.Visible = True
                chkStabiliser.Text = "Stabs Deployed"
                pictracksin.Visible = False '11/06/10 add in tracks retracted switch into stabs deployed code flow
                pictracksout.Visible = False
            ElseIf dwStabilisers = 2 Then
                pictracksin.Visible = False
                pictracksout.Visible = True
                chkStabiliser.Text = "Tracks Extended"
            End If
        Else
            If endswapped = 0 Then ' If UnSwapped
                Label71.Text = "Lifting Over Fixed Axle"
                Label72.Text = "Lifting Over Fixed Axle"
            ElseIf endswapped = 1 Then 'If Swapped
                Label71.Text = "Lifting Over Float Axle"
                Label72.Text = "Lifting Over Float Axle"
            End If
            If dwStabilisers = 1 Then
                picStabiliserYellow.Visible = False
                chkStabiliser.Text = "Stabs Retracted"
                pictracksin.Visible = False '11/06/10 add in tracks retracted switch into stabs deployed code flow
                pictracksout.Visible = False
            ElseIf dwStabilisers = 2 Then
                pictracksin.Visible = True
                pictracksout.Visible = False
                chkStabiliser.Text = "Tracks Retracted"
            End If
        End If


    End Sub

    Private Sub chkCwtOut_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCwtOut.CheckedChanged
        ' Exactly one of the two counterweight pictures is visible in either state, and the text
        ' names the state shown.
        If chkCwtOut.Checked Then
            chkCwtOut.Text = "Counterweight Extended"
            piccwin.Visible = False
            piccwout.Visible = True
        Else
            chkCwtOut.Text = "Counterweight Retracted"
            piccwin.Visible = True
            piccwout.Visible = False
        End If
    End Sub

    Private Sub chkHgtRestrict_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkHgtRestrict.CheckedChanged
        ' HgtRestrict follows the box as 1 or 0 through the same negated CInt as dwStabDuty. The
        ' stub-start input is visible only while the restriction is on.
        HgtRestrict = -CInt(chkHgtRestrict.Checked)
        If chkHgtRestrict.Checked Then

            chkHgtRestrict.Text = "Height Restriction"
            txtStubStartM.Visible = True
            lblStubStartM.Visible = True
        Else

            ' Unticking discards any earlier dipper pin height result and puts StubStart back to
            ' dblStubMax, so no value from the restricted case survives.
            dipperheightfound = False
            lbldippinhgt.Text = "Max Dipper Ram Pin Height yet to be calculated"
            chkHgtRestrict.Text = "Height Restriction required?"
            txtStubStartM.Visible = False
            lblStubStartM.Visible = False
            StubStart = dblStubMax
        End If
    End Sub

    Private Sub chkWallRestrict_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkWallRestrict.CheckedChanged
        ' Ticking switches the left and right inputs to virtual walls. The two wall checkboxes
        ' appear, and the distance boxes stay hidden until a wall box is ticked and its handler
        ' shows them.
        WallRestrict = -CInt(chkWallRestrict.Checked)
        If chkWallRestrict.Checked Then


            chkWallRestrict.Text = "Wall Restriction"
            ' 21.06.11 the default options are used to start the
            ' input boxes where left wall is calculated from the tail distance and
            ' the right wall is an input angle of 135 degs, which can be changed
            chkwallleft.Visible = True
            chkwallright.Visible = True
            Label64.Visible = True 'this is the contolling 'or' label for the 2 wall restrictions

            chkleft.Visible = False
            chkright.Visible = False
            txtSetLeftDistanceToCentre.Visible = False '21.06.11
            Label60.Visible = False
            Label50.Visible = False
            txtSetRightDistanceToCentre.Visible = False '21.06.11
            Label61.Visible = False
            Label47.Visible = False

            Label27.Text = "Virtual Wall Restriction"
            Label59.Text = "Shown as Red line(s) on diagram"
            ' Ticking chkSetDistanceToCentre raises its handler, which hides the max and
            ' slew-range panels and shows the left/right panel. Because chkWallRestrict is already
            ' ticked by then, that handler skips its own distance setup. Disabling the box keeps
            ' this layout in place while walls are on.
            chkSetDistanceToCentre.Checked = True '21.06.11
            chkSetDistanceToCentre.Enabled = False '21.06.11
            ' Swap end and its label are hidden here and shown again by chkwallleft_CheckedChanged
            ' or chkwallright_CheckedChanged once a wall is chosen.
            btnSwapEnd.Visible = False
            Label71.Visible = False

            ' centrelineinfoshown makes the explanatory message appear at most once, because this
            ' handler never sets it back to 0.
            If centrelineinfoshown = 0 Then
                Info = "When planning with Virtual Walls, Enter the Radius and the distance between centre line of Rail and lift position/destination closest to wall (in metres)"
                frmMsg.Show(Info, MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
                centrelineinfoshown = 1
            End If

        Else


            chkWallRestrict.Text = "Wall Restriction required?"

            chkwallleft.Visible = False
            chkwallright.Visible = False
            ' Unticking these raises the wall boxes' own handlers. Their reset branches hide the
            ' distance boxes, clear endswapped and untick the opposite wall box.
            chkwallleft.Checked = False
            chkwallright.Checked = False
            Label64.Visible = False

            Label27.Text = "Set Distance To Centre"
            Label59.Text = "Shown as Blue line(s) on diagram"

            ' Unticking raises chkSetDistanceToCentre_CheckedChanged, which restores the 135–225
            ' slew range, the max and slew-range panels and the full-circle state. Its own
            ' assignment of False to chkWallRestrict raises no event, because that box is already
            ' unticked.
            chkSetDistanceToCentre.Checked = False
            chkSetDistanceToCentre.Enabled = True
            btnSwapEnd.Visible = False

            Label71.Visible = False
            ' The label stays hidden, but its text is reset to the unswapped wording so it is
            ' correct when next shown.
            endswapped = 0
            If (btnRoadUse.Checked = True) And (dwRoadLocked = 1) Then
                Label71.Text = "Lifting Over Rear End"
            Else
                Label71.Text = "Lifting Over Fixed Axle"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Ticking shows the left/right perpendicular-distance panel in place of the max and slew-range
    ''' panels. The inputs inside are set up here only when wall restriction is off, because
    ''' chkWallRestrict_CheckedChanged and the wall boxes prepare them in their own way.
    ''' </summary>
    Private Sub chkSetDistanceToCentre_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSetDistanceToCentre.CheckedChanged
        If chkSetDistanceToCentre.Checked Then

            '21.06.11 If the centre radius button is Checked make pnlmax invisible

            pnlmax.Visible = False
            pnlslewrange.Visible = False
            pnlLeftAndRightPerpDistance.Visible = True
            ' If both ends was ticked, this raises chkDoBothEndsOfMachine_CheckedChanged. This box
            ' is already ticked at that point, so that handler re-enables btnSwapEnd rather than
            ' the slew-range toggle.
            chkDoBothEndsOfMachine.Checked = False

            If chkWallRestrict.Checked = False Then 'these methods of calc can NOT be used with walls enabled at both ends

                chkWallRestrict.Checked = False ' added 6 March 2010
                ' Wall restriction cannot be ticked while this mode is on; the Else branch enables
                ' it again.
                chkWallRestrict.Enabled = False ' added 6 March 2010

                ' Both distance boxes start disabled at 2.00 m; chkleft and chkright enable each
                ' one, so only the sides the user ticks can be edited.
                txtSetLeftDistanceToCentre.Visible = True '21.06.11
                txtSetLeftDistanceToCentre.Enabled = False '21.06.11
                ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Distance from centre line Left, in metres")
                chkleft.Visible = True
                Label60.Visible = True
                txtSetRightDistanceToCentre.Visible = True '21.06.11
                txtSetRightDistanceToCentre.Enabled = False '21.06.11
                ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Distance from centre line Right, in metres")
                chkright.Visible = True
                Label61.Visible = True
                txtSetLeftDistanceToCentre.Text = "2.00" '21.06.11
                txtSetRightDistanceToCentre.Text = "2.00" '21.06.11

                ' Set only when walls are off, and cleared in the Else branch.
                usingSetDistanceToCentre = True
                btnSwapEnd.Visible = True
                Label71.Visible = True
                ' virtualwallinfoshown limits this message to the first time the mode is entered.
                If virtualwallinfoshown = 0 Then

                    Info = "Enter the Radius and the distance between centre line of Rail and lift position/destination (in metres)"
                    frmMsg.Show(Info, MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
                    virtualwallinfoshown = 1

                End If
            End If

        Else
            ' Same cascade as above, but this box is now unticked, so the both-ends handler
            ' re-enables btnToggleSlewRange if fullcircle is 0. That handler also relabels using
            ' endswapped before it is cleared below; the labels are rewritten at the end of this
            ' branch anyway.
            chkDoBothEndsOfMachine.Checked = False

            ' Leaving distance-to-centre mode also leaves wall mode, since wall mode forces this
            ' box on. If walls were on, this raises chkWallRestrict_CheckedChanged, which unticks
            ' the wall boxes.
            chkWallRestrict.Checked = False '21.06.11
            chkWallRestrict.Enabled = True  '21.06.11
            chkleft.Checked = False
            chkright.Checked = False

            pnlmax.Visible = True
            ' Full-circle state is reset together with the default 135–225 range, matching what
            ' btnFullCircle_Click sets when fullcircle is 0.
            txtSlewMin.Text = "135"
            txtSlewMax.Text = "225"
            btnFullCircle.Text = "Full Circle"
            fullcircle = 0
            btnToggleSlewRange.Enabled = True
            pnlslewrange.Visible = True
            pnlLeftAndRightPerpDistance.Visible = False
            txtSetLeftDistanceToCentre.Enabled = False
            ' The placeholder replaces any typed distance, so a later return to this mode starts
            ' from the 2.00 defaults set above.
            txtSetLeftDistanceToCentre.Text = "--.--"
            txtSetRightDistanceToCentre.Enabled = False
            txtSetRightDistanceToCentre.Text = "--.--"

            usingSetDistanceToCentre = False
            btnSwapEnd.Visible = False
            Label71.Visible = False
            endswapped = 0
            ' endswapped was just cleared, so both labels need only the unswapped wording.
            If (btnRoadUse.Checked = True) And (dwRoadLocked = 1) Then
                Label71.Text = "Lifting Over Rear End"
                Label72.Text = "Lifting Over Rear End"
            Else
                Label71.Text = "Lifting Over Fixed Axle"
                Label72.Text = "Lifting Over Fixed Axle"
            End If
        End If
    End Sub

    Private Sub chkDoBothEndsOfMachine_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDoBothEndsOfMachine.CheckedChanged
        ' doCalculationsForBothEndsOfMachine mirrors the box. When ticked, the active mode's label
        ' reads "Lifting Both Ends": Label71 for distance to centre, Label72 for slew range. The
        ' control that picks one end is also disabled. When unticked, both labels get the wording
        ' for endswapped and that control is enabled again.
        doCalculationsForBothEndsOfMachine = chkDoBothEndsOfMachine.Checked
        If chkDoBothEndsOfMachine.Checked Then
            '23/05/09 Check if we are calculating for both ends *** Set Distance To Centre *** or *** Slew Rate ***
            If chkSetDistanceToCentre.Checked Then
                Label71.Text = "Lifting Both Ends"
                btnSwapEnd.Enabled = False
            Else
                Label72.Text = "Lifting Both Ends"
                btnToggleSlewRange.Enabled = False
            End If

        Else
            ' endswapped values other than 0 and 1 leave both labels unchanged.
            If endswapped = 0 Then ' If UnSwapped
                If (btnRoadUse.Checked = True) And (dwRoadLocked = 1) Then
                    Label71.Text = "Lifting Over Rear End"
                    Label72.Text = "Lifting Over Rear End"
                Else
                    Label71.Text = "Lifting Over Fixed Axle"
                    Label72.Text = "Lifting Over Fixed Axle"
                End If

            ElseIf endswapped = 1 Then 'If Swapped
                If (btnRoadUse.Checked = True) And (dwRoadLocked = 1) Then
                    Label71.Text = "Lifting Over Front End"
                    Label72.Text = "Lifting Over Front End"
                Else
                    Label71.Text = "Lifting Over Float Axle"
                    Label72.Text = "Lifting Over Float Axle"
                End If

            End If
            ' In full circle the slew toggle stays disabled, matching btnFullCircle_Click.
            If chkSetDistanceToCentre.Checked Then
                btnSwapEnd.Enabled = True
            ElseIf fullcircle = 0 Then
                btnToggleSlewRange.Enabled = True
            End If
        End If
    End Sub

    Private Sub chkCantGradInter_CheckedChanged(sender As System.Object, e As System.EventArgs)
        ' Only relabels the box between two-wheel and one-wheel tip interpolation; no other state
        ' is set here.
        If chkCantGradInter.Checked Then
            chkCantGradInter.Text = "2 Wheel Tip Interp"
        Else
            chkCantGradInter.Text = "1 Wheel Tip Interp"
        End If
    End Sub

#Region "LOCKED_AND_UNLOCKED_FRONT"
    Private Sub btnRoadUse_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnRoadUse.CheckedChanged
        ' Acts only when road use becomes ticked; unticking does nothing here.
        If btnRoadUse.Checked = True Then
            ' Under road use, track-type machines (dwStabilisers = 2) start with tracks retracted
            ' but may change it, whereas btnRailUse_CheckedChanged disables the box.
            If dwStabilisers = 2 Then ' Stabiliser is Track retract or deploy
                chkStabiliser.Enabled = True
                chkStabiliser.Checked = False
            End If

            '19/04/2011
            'If right ride has been selected then control the front and rear
            'axle lock buttons. Twin rail cars can unlock their rear axles so if
            'if the lock switch has been set to r;oad then they are not allowed
            'to unlock
            If dwRoadLocked = 1 Then ' TRACKED MACHINE

                ' dwRoadLocked = 1 forces the front axle lock on and disabled. It is also the same
                ' condition that switches every Label71/Label72 update in this form to end
                ' wording.
                chkAxleLockFront.Checked = True
                chkAxleLockFront.Enabled = False
                chkAxleLockFront.Text = "Tracked Machine"
                If endswapped = 0 Then
                    Label71.Text = "Lifting Over Rear End"
                    Label72.Text = "Lifting Over Rear End"
                ElseIf endswapped = 1 Then
                    Label71.Text = "Lifting Over Front End"
                    Label72.Text = "Lifting Over Front End"
                End If
            ElseIf (blnTwinUnlockRailAxlesEnabled = True) Then
                chkAxleLockFront.Enabled = True
                ' Front lock is cleared just before its text is chosen, so the unlocked text is
                ' applied. The rear axle is then held locked and disabled for as long as road use
                ' lasts.
                chkAxleLockFront.Checked = False
                If chkAxleLockFront.Checked Then
                    chkAxleLockFront.Text = "Front Axle Locked ( Road )"
                Else
                    chkAxleLockFront.Text = "Front Axle Unlocked ( Road )"
                End If
                chkAxleLockRear.Checked = True 'so that check severals checks are not requried in the sequence of clacs when deciding, it is Locked any time 
                chkAxleLockRear.Enabled = False
                chkAxleLockRear.Text = "Rear Axle Locked ( Road )"

                If endswapped = 0 Then
                    Label71.Text = "Lifting Over Fixed Axle"
                    Label72.Text = "Lifting Over Fixed Axle"
                ElseIf endswapped = 1 Then
                    Label71.Text = "Lifting Over Float Axle"
                    Label72.Text = "Lifting Over Float Axle"
                End If


            Else
                ' Single-axle case: the same front-lock handling with plain Axle wording, and the
                ' rear box is left untouched.
                chkAxleLockFront.Enabled = True
                chkAxleLockFront.Checked = False
                If chkAxleLockFront.Checked Then
                    chkAxleLockFront.Text = "Axle Locked ( Road )"
                Else
                    chkAxleLockFront.Text = "Axle Unlocked ( Road )"
                End If
                If endswapped = 0 Then
                    Label71.Text = "Lifting Over Fixed Axle"
                    Label72.Text = "Lifting Over Fixed Axle"
                ElseIf endswapped = 1 Then
                    Label71.Text = "Lifting Over Float Axle"
                    Label72.Text = "Lifting Over Float Axle"
                End If
            End If


        End If
    End Sub
#End Region

#Region "LOCKED_AND_UNLOCKED_REAR"
    Private Sub btnRailUse_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnRailUse.CheckedChanged
        ' Rail use always takes axle wording, whatever dwRoadLocked is, and always starts with the
        ' front axle unlocked.
        If btnRailUse.Checked = True Then
            If endswapped = 0 Then ' If UnSwapped
                Label71.Text = "Lifting Over Fixed Axle"
                Label72.Text = "Lifting Over Fixed Axle"
            ElseIf endswapped = 1 Then 'If Swapped
                Label71.Text = "Lifting Over Float Axle"
                Label72.Text = "Lifting Over Float Axle"
            End If
            ' For dwStabilisers = 2 the stabiliser box is unticked and disabled under rail use.
            ' Other machine types have it enabled and keep their current tick.
            If dwStabilisers = 2 Then ' Stabiliser is Track retract or deploy
                chkStabiliser.Enabled = False
                chkStabiliser.Checked = False
            Else
                chkStabiliser.Enabled = True
            End If

            chkAxleLockFront.Enabled = True
            chkAxleLockFront.Checked = False

            ' Twin unlockable machines also get a rear lock box that starts unlocked and editable,
            ' undoing the forced lock applied under road use.
            If blnTwinUnlockRailAxlesEnabled = True Then
                chkAxleLockRear.Checked = False 'Rear Axle Unlocked ( Rail )
                chkAxleLockRear.Enabled = True

                chkAxleLockRear.Text = "Rear Axle Unlocked ( Rail )"
                If chkAxleLockFront.Checked Then
                    chkAxleLockFront.Text = "Front Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Front Axle Unlocked ( Rail )"
                End If
            Else

                If chkAxleLockFront.Checked Then
                    chkAxleLockFront.Text = "Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Axle Unlocked ( Rail )"
                End If
            End If

        End If
    End Sub
#End Region

#Region "LIFT_UNLOAD_LIFT_RAIL_USE"
    Private Sub btnLULUse_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnLULUse.CheckedChanged

        ' Same axle handling as btnRailUse_CheckedChanged but without the stabiliser step, so the
        ' stabiliser box keeps whatever enabled state the previous use left it in.
        If btnLULUse.Checked = True Then

            If endswapped = 0 Then ' If UnSwapped
                Label71.Text = "Lifting Over Fixed Axle"
                Label72.Text = "Lifting Over Fixed Axle"
            ElseIf endswapped = 1 Then 'If Swapped
                Label71.Text = "Lifting Over Float Axle"
                Label72.Text = "Lifting Over Float Axle"
            End If

            '19/04/2011
            'If right ride has been selected then control the front and rear
            'axle lock buttons. Twin rail cars can unlock their rear axles so if
            'if the lock switch has been set to rail then they are automatically 
            'locked
            chkAxleLockFront.Enabled = True
            chkAxleLockFront.Checked = False
            If blnTwinUnlockRailAxlesEnabled = True Then

                chkAxleLockRear.Checked = False 'Rear Axle Unlocked ( Rail )
                chkAxleLockRear.Enabled = True

                chkAxleLockRear.Text = "Rear Axle Unlocked ( Rail )"
                If chkAxleLockFront.Checked Then
                    chkAxleLockFront.Text = "Front Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Front Axle Unlocked ( Rail )"
                End If
            Else

                '19/04/2011
                'keep current functionality 
                If chkAxleLockFront.Checked Then
                    chkAxleLockFront.Text = "Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Axle Unlocked ( Rail )"
                End If
            End If

        End If

    End Sub
#End Region

#Region "AXEL_LOCK_FRONT"
    Private Sub chkAxleLockFront_CheckedChanged(sender As System.Object, e As System.EventArgs)

        ' Relabels the front lock by duty. dwRoadDuty = 0 gives Rail wording, with "Front" added
        ' for twin unlockable machines; any other value gives the plain Road wording.
        If dwRoadDuty = 0 Then ' Rail duty selected

            If blnTwinUnlockRailAxlesEnabled = True Then
                If chkAxleLockFront.Checked Then
                    chkAxleLockFront.Text = "Front Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Front Axle Unlocked ( Rail )"
                End If
            Else
                If chkAxleLockFront.Checked Then
                    chkAxleLockFront.Text = "Axle Locked ( Rail )"
                Else
                    chkAxleLockFront.Text = "Axle Unlocked ( Rail )"
                End If
            End If
        Else ' Road Duty selected
            If chkAxleLockFront.Checked Then
                chkAxleLockFront.Text = "Axle Locked ( Road )"
            Else
                chkAxleLockFront.Text = "Axle Unlocked ( Road )"
            End If
        End If


    End Sub
#End Region

#Region "AXEL_LOCK_REAR"
    Private Sub chkAxleLockRear_CheckedChanged(sender As System.Object, e As System.EventArgs)
        ' Only the text follows the tick, and the wording always says Rail; the rail and LUL use
        ' handlers are where this box is made editable.
        If chkAxleLockRear.Checked Then
            chkAxleLockRear.Text = "Rear Axle Locked ( Rail )"
        Else
            chkAxleLockRear.Text = "Rear Axle Unlocked ( Rail )"
        End If

    End Sub
#End Region

#Region "CheckBoxButtons"

#Region "chkwallleft"
    Private Sub chkwallleft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkwallleft.CheckedChanged

        ' Three cases by the pair of wall boxes: left only, both, or left unticked whatever the
        ' right box is. Left only turns the right box into a slew-angle input, both makes both
        ' boxes wall distances, and the last case resets everything and unticks the right wall
        ' too.
        If (chkwallleft.Checked = True) And (chkwallright.Checked = False) Then
            '2.09.11
            pnlmax2.Visible = True
            ' pnlmax2 is visible only with a single wall. The "-.--" text clears any earlier
            ' figure, and (R) matches the tooltip's right side.
            txtwallcl.Text = "-.--"
            ToolTip1.SetToolTip(txtwallcl, "Max distance from centre line right")
            lblwallcl1.Text = "(R)"


            chkwallleft.Text = "Left Wall Enabled"
            '21.06.11 BEGIN input number change for dwles and dwright
            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetLeftDistanceToCentre.Visible = True
            txtSetLeftDistanceToCentre.Enabled = True  '21.06.11
            ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Wall distance from centre line Left, in metres")
            Label60.Text = "M"
            Label60.Visible = True
            Label50.Text = "Left Wall"
            Label50.Visible = True
            Label47.Text = "Right Slew"
            Label47.Visible = True
            ' The right side becomes a slew angle in degrees starting at 135; btnSwapEnd_Click
            ' reflects this value when ends are swapped.
            txtSetRightDistanceToCentre.Text = "135" '21.06.11 
            txtSetRightDistanceToCentre.Visible = True
            txtSetRightDistanceToCentre.Enabled = True  '21.06.11
            ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Right slew angle, in degrees")
            Label61.Text = "°"
            Label61.Visible = True

            chkleft.Visible = False
            Label64.Visible = False
            ' Swap end appears once a wall is chosen; the reset branch hides it again and clears
            ' endswapped.
            btnSwapEnd.Visible = True
            Label71.Visible = True


        ElseIf (chkwallleft.Checked = True) And (chkwallright.Checked = True) Then
            '2.09.11
            pnlmax2.Visible = False


            ' Both walls: the right box may hold a slew angle from the left-only case, so it is
            ' reset to the tail distance and both boxes become distances in metres.
            chkwallleft.Text = "Left Wall Enabled"
            Label50.Text = "Left Wall"
            Label50.Visible = True
            '21.06.11 BEGIN input number change for right and left dists
            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetLeftDistanceToCentre.Visible = True
            txtSetLeftDistanceToCentre.Enabled = True  '21.06.11
            ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Wall distance from centre line Left, in metres")
            Label60.Text = "M"
            Label60.Visible = True

            chkwallright.Text = "Right Wall Enabled"
            Label47.Text = "Right Wall"
            Label47.Visible = True
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetRightDistanceToCentre.Visible = True
            txtSetRightDistanceToCentre.Enabled = True  '21.06.11
            ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Wall distance from centre line Right, in metres")
            Label61.Text = "M"
            Label61.Visible = True

            chkright.Visible = False
            chkleft.Visible = False
            Label64.Visible = False
            btnSwapEnd.Visible = True
            Label71.Visible = True

        Else
            'change back
            pnlmax2.Visible = False

            ' Reset branch, reached whenever left is unticked, even with right still ticked; both
            ' boxes are refilled with the tail distance and hidden.
            Label43.Visible = True
            lblMaxLeftDistanceToCL.Visible = True
            Label28.Visible = True
            chkwallleft.Text = "Left Wall required?"
            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetLeftDistanceToCentre.Visible = False
            txtSetLeftDistanceToCentre.Enabled = False  '21.06.11
            Label60.Visible = False
            Label50.Visible = False
            Label64.Visible = False
            Label47.Visible = False
            txtSetRightDistanceToCentre.Visible = False
            txtSetRightDistanceToCentre.Enabled = False  '21.06.11
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            Label61.Visible = False
            Label61.Text = "M"
            ' This raises chkwallright_CheckedChanged if right was ticked. Its reset branch
            ' repeats this reset and assigns False to chkwallleft, which is already unticked and
            ' raises nothing further.
            chkwallright.Checked = False

            btnSwapEnd.Visible = False
            Label71.Visible = False
            ' endswapped returns to 0 along with the hidden swap button, so a later wall choice
            ' starts unswapped.
            endswapped = 0
        End If
    End Sub
#End Region

#Region "chkwallright"
    Private Sub chkwallright_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkwallright.CheckedChanged
        ' Mirror of chkwallleft_CheckedChanged with the sides exchanged. Right only makes the left
        ' box a slew angle starting at 225, both makes both boxes distances, and unticking right
        ' also unticks left.
        If (chkwallright.Checked = True) And (chkwallleft.Checked = False) Then
            '2.09.11
            pnlmax2.Visible = True
            txtwallcl.Text = "-.--"
            ToolTip1.SetToolTip(txtwallcl, "Max distance from centre line left")
            lblwallcl1.Text = "(L)"


            chkwallright.Text = "Right Wall Enabled"
            '21.06.11 BEGIN input number change for right and left dists
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetRightDistanceToCentre.Visible = True
            txtSetRightDistanceToCentre.Enabled = True  '21.06.11
            ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Wall distance from centre line Right, in metres")
            Label61.Text = "M"
            Label61.Visible = True
            Label47.Text = "Right Wall"
            Label47.Visible = True
            Label50.Text = "Left Slew"
            Label50.Visible = True
            ' 225 is the left slew seed that btnSwapEnd_Click reflects, pairing it with 45 in
            ' ReflectSlewRange.
            txtSetLeftDistanceToCentre.Text = "225"
            txtSetLeftDistanceToCentre.Visible = True
            txtSetLeftDistanceToCentre.Enabled = True  '21.06.11
            ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Left slew angle, in degrees")
            Label60.Text = "°"
            Label60.Visible = True

            chkright.Visible = False
            Label64.Visible = False
            btnSwapEnd.Visible = True
            Label71.Visible = True


        ElseIf (chkwallright.Checked = True) And (chkwallleft.Checked = True) Then
            '2.09.11
            pnlmax2.Visible = False


            ' Both walls: the texts, values and visibility match the both-walls case of
            ' chkwallleft_CheckedChanged, so the layout does not depend on which box was ticked
            ' second.
            chkwallleft.Text = "Left Wall Enabled"
            Label50.Text = "Left Wall"
            Label50.Visible = True
            '21.06.11 BEGIN input number change for right and left dists
            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetLeftDistanceToCentre.Visible = True
            txtSetLeftDistanceToCentre.Enabled = True  '21.06.11
            ToolTip1.SetToolTip(txtSetRightDistanceToCentre, "Wall distance from centre line Right, in metres")
            Label60.Text = "M"
            Label60.Visible = True

            chkwallright.Text = "Right Wall Enabled"
            Label47.Text = "Right Wall"
            Label47.Visible = True
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetRightDistanceToCentre.Visible = True
            txtSetRightDistanceToCentre.Enabled = True  '21.06.11
            ToolTip1.SetToolTip(txtSetLeftDistanceToCentre, "Wall distance from centre line Left, in metres")
            Label61.Text = "M"
            Label61.Visible = True

            chkright.Visible = False
            chkleft.Visible = False
            Label64.Visible = False

            btnSwapEnd.Visible = True
            Label71.Visible = True

        Else
            'change back
            pnlmax2.Visible = False

            Label44.Visible = True
            lblMaxRightDistanceToCL.Visible = True
            Label25.Visible = True
            chkwallright.Text = "Right Wall required?"
            txtSetRightDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            txtSetRightDistanceToCentre.Visible = False
            txtSetRightDistanceToCentre.Enabled = False  '21.06.11
            Label61.Visible = False
            Label47.Visible = False
            Label64.Visible = False
            Label50.Visible = False
            txtSetLeftDistanceToCentre.Visible = False
            txtSetLeftDistanceToCentre.Enabled = False  '21.06.11
            txtSetLeftDistanceToCentre.Text = Format(Val(dblTailx / 1000), "0.00")
            Label60.Visible = False
            Label60.Text = "M"
            ' This raises chkwallleft_CheckedChanged if left was ticked. Its reset branch assigns
            ' False to this box again, which raises nothing since it is already unticked.
            chkwallleft.Checked = False


            btnSwapEnd.Visible = False
            Label71.Visible = False
            endswapped = 0
        End If
    End Sub
#End Region

#Region "chkleft"

    Private Sub chkleft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkleft.CheckedChanged
        ' In set-distance-to-centre mode each side's distance is editable only while its tick box
        ' is on; the wall handlers enable the boxes directly instead.
        If chkleft.Checked = True Then
            txtSetLeftDistanceToCentre.Enabled = True
        Else
            txtSetLeftDistanceToCentre.Enabled = False
        End If

    End Sub
#End Region

#Region "chkright"
    Private Sub chkright_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkright.CheckedChanged
        ' Right-side counterpart of chkleft_CheckedChanged for txtSetRightDistanceToCentre.
        If chkright.Checked = True Then

            txtSetRightDistanceToCentre.Enabled = True
        Else
            txtSetRightDistanceToCentre.Enabled = False
        End If


    End Sub
#End Region

#End Region

End Class
