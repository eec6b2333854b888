Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Media
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' *****************************************************************************
    ' Proc name : DisplayFrontBackArcs
    ' Purpose : Displays the previously calculated safe lifting arcs
    ' Returns : None
    '
    'Radio button 0 is pressed when at least one arc has been found, Color change on radio button depending on number of arcs and non lift over ends front back and replace slew angle with width of arc found.
    ' *****************************************************************************
    Private Sub DisplayFrontBackArcs()
        Dim forwardNonLiftOverRt As String
        Dim forwardNonLiftOverLt As String
        Dim backwardNonLiftOverRt As String
        Dim backwardNonLiftOverLt As String

        forwardNonLiftOverLt = "−−−"
        forwardNonLiftOverRt = "−−−"
        backwardNonLiftOverLt = "−−−"
        backwardNonLiftOverRt = "−−−"

        ' No Lift over arcs available yet
        planning.FtLt = -1
        planning.FtRt = -1
        planning.BkLt = -1
        planning.BkRt = -1

        ' The first arc is the front one and the second the back one. Further arcs are not shown
        ' here.
        If (numberOfArcsFound > 0) Then
            ' FtRt is the arc end (GntoRd) and FtLt its start (RdtoGn), so the text reads from
            ' start clockwise to end.
            planning.FtRt = planning.GntoRd(0)
            planning.FtLt = planning.RdtoGn(0)
        End If

        If (numberOfArcsFound > 1) Then
            planning.BkLt = planning.GntoRd(1)
            planning.BkRt = planning.RdtoGn(1)
        End If

        If (planning.FtLt <> -1) Then
            forwardNonLiftOverLt = planning.FtLt
        End If

        If (planning.FtRt <> -1) Then
            forwardNonLiftOverRt = planning.FtRt
        End If

        If (planning.BkRt <> -1) Then
            backwardNonLiftOverRt = planning.BkRt
        End If

        If (planning.BkLt <> -1) Then
            backwardNonLiftOverLt = planning.BkLt
        End If


        ' An arc whose start equals its end is not shown.
        If (planning.FtLt <> -1 AndAlso planning.FtRt <> -1 AndAlso planning.FtLt <> planning.FtRt) Then

            lblInfoA.Text = " Safe arc"
            txtSafeArcs.Text = "   from " & forwardNonLiftOverLt & "° clockwise to " & forwardNonLiftOverRt & "° slew" & planning.termstr

            ' The front arc goes to the bottom label when its end lies strictly between 90 and
            ' 270, otherwise to the top one.
            If (planning.FtRt > 90 And planning.FtRt < 270) Then
                lblArcBot.Text = lblInfoA.Text & " " & forwardNonLiftOverLt & " - " & forwardNonLiftOverRt

            Else
                lblArcTop.Text = lblInfoA.Text & " " & forwardNonLiftOverLt & " - " & forwardNonLiftOverRt
            End If

        End If

        If (planning.BkLt <> -1 AndAlso planning.BkRt <> -1 AndAlso planning.BkLt <> planning.BkRt) Then

            lblInfoA.Text = " Safe arc"
            txtSafeArcs.Text &= "   from " & backwardNonLiftOverRt & "° clockwise to " & backwardNonLiftOverLt & "° slew" & planning.termstr

            ' The back arc takes the bottom label only if the front arc has not used it.
            If (lblArcBot.Text = "") Then
                lblArcBot.Text = lblInfoA.Text & " " & backwardNonLiftOverRt & " - " & backwardNonLiftOverLt

            Else
                lblArcTop.Text = lblInfoA.Text & " " & backwardNonLiftOverRt & " - " & backwardNonLiftOverLt
            End If

            ' "Two safe arcs" is set only when the front arc was also non-empty.
            If (planning.FtLt <> planning.FtRt) Then
                lblInfoA.Text = " Two safe arcs"
            End If
        End If
        lblInfoA.Text &= " at height " & Format(dblHeightMax / 1000.0, "0.0") & " m" & planning.termstr
        ' This appends to txtResult1, which is the text the clipboard button copies.
        planning.txtResult1 &= planning.termstr & lblInfoA.Text & txtSafeArcs.Text

    End Sub

    ' *****************************************************************************
    ' Proc name: DisplayBackWardsStabilityState
    ' Purpose : displays backwards stablity state
    '
    'Background Color above cabview allocated Limegreen = no stability issue, Orange for stability issue 
    ' *****************************************************************************

    Private Sub DisplayBackWardsStabilityState()
        ' planning.Info is written only when unstable; otherwise it keeps its earlier value.
        If planning.BackwardsStabilityCutsActivated = True Then
            lblBackRestrict.BackColor = Color.Orange
            lblBackRestrict.Text = "YES"
            planning.Info = " Backwards unstable" & vbCrLf
        Else
            lblBackRestrict.BackColor = Color.LimeGreen
            lblBackRestrict.Text = "NO"
        End If
    End Sub


    ' *****************************************************************************
    ' Proc name : SetUpDisplayInfoForMultipleArcs
    ' Parameters : None
    ' Returns :  None
    ' Desc:  Setup text box for more than two arcs [GnToRd,RdToGn]
    ' *****************************************************************************
    Private Sub SetUpDisplayInfoForMultipleArcs()
        Dim safeLifting(360) As safeArc
        Dim i As Integer
        Dim j As Integer

        ' Same start (RdtoGn) to end (GntoRd) order as the front and back arc text. The lines are
        ' appended after any text already in txtSafeArcs.
        For i = 0 To (numberOfArcsFound - 1) Step 1
            safeLifting(i).startArc = planning.RdtoGn(i)
            safeLifting(i).endArc = planning.GntoRd(i)
        Next i

        For j = 0 To (numberOfArcsFound - 1) Step 1
            txtSafeArcs.Text &= "  from " & safeLifting(j).startArc & "° clockwise to " & safeLifting(j).endArc & "° slew" & planning.termstr
        Next j
    End Sub

    ' *****************************************************************************
    ' Proc: GetMaxReachableHeightAtMaxRadius
    ' Purpose: FindMaxHeightAtMaxRadius
    ' Returns: maximum reachable height when at max lift radius
    ' *****************************************************************************
    Private Function GetMaxReachableHeightAtMaxRadius() As Double
        Dim slewMax As Integer
        Dim slewMin As Integer
        Dim maxRangeHit As Boolean
        Dim maxHeightFound As Double = 0.0
        Dim maxHeightTested As Double = 0.0

        slewMin = planning.dwSlewMin
        slewMax = planning.dwSlewMax
        maxRangeHit = planning.doCalculationsForBothEndsOfMachine

        ' The first pass covers dwSlewMin..dwSlewMax. When both ends are calculated, one more pass
        ' runs over the mirrored range, then maxRangeHit is cleared so the loop ends.
        Do
            'Find if there is a max reachable height in each arc
            For maxhgtslew = slewMin To slewMax Step planning.dwStepped

                dblSlewAngle = maxhgtslew
                ' Slew values up to 719 are brought back into 0..359 by a single subtraction.
                If ((dblSlewAngle >= 360.0)) Then
                    dblSlewAngle = dblSlewAngle - 360.0
                End If

                dblSlewTarg = dblSlewAngle
                ' Each slew searches downward from 20000.0 in dblStepped steps for the first
                ' height reachable at radiusMax.
                maxHeightTested = 20000.0

                Do

                    ' The search stops once the tested height is no longer above the best so far,
                    ' so later slews only look for improvements. It also stops near dblHeightMin.
                    ' If nothing is reachable the result is 0.0. dblSlewAngle and dblSlewTarg are
                    ' left at the last slew tried.
                    If ((DoRadHgt(planning.radiusMax, maxHeightTested) = eLiftState.enumReachable)) Then
                        If (maxHeightFound < maxHeightTested) Then
                            maxHeightFound = maxHeightTested
                        End If
                        Exit Do
                    ElseIf ((maxHeightTested >= dblHeightMin + planning.dblStepped) AndAlso (maxHeightTested > maxHeightFound)) Then
                        maxHeightTested = maxHeightTested - planning.dblStepped
                    Else
                        Exit Do
                    End If
                Loop
            Next

            If (Not maxRangeHit) Then
                Exit Do

            Else
                ReflectSlewRange(slewMin, slewMax)
                ' A mirrored range such as 200..160 is widened to 200..520 so the For loop runs;
                ' the wrap above turns 400 back into 40.
                If (slewMin > slewMax) Then
                    slewMax = slewMax + 360.0
                End If
                maxRangeHit = False
            End If
        Loop

        'get the maximum getatble height at max radius
        Return maxHeightFound

    End Function

    ' *****************************************************************************
    ' Proc: GetMaxReachableRadiusAtMaxHeight
    ' Purpose: FindMaxRadiusAtMaxTopFound
    ' Returns: maximum reachable radius when at max height
    ' *****************************************************************************
    Private Function GetMaxReachableRadiusAtMaxHeight() As Double
        Dim slewMax As Integer
        Dim slewMin As Integer
        Dim maxRadiusFound As Double = 0.0

        slewMin = planning.dwSlewMin
        slewMax = planning.dwSlewMax

        Dim maxRangeHit As Boolean = planning.doCalculationsForBothEndsOfMachine

        Do
            'Find if there is a max reachable radius in each arc
            For maxradslew = slewMin To slewMax Step planning.dwStepped

                dblSlewAngle = maxradslew
                If ((dblSlewAngle >= 360.0)) Then
                    dblSlewAngle = dblSlewAngle - 360.0
                End If

                dblSlewTarg = dblSlewAngle

                ' This is the same downward search as for height, here on radius at dblHeightMax,
                ' stopping near radiusMin. If no radius is reachable the result is 0.0.
                Dim maxRadiusTested As Double = 20000.0

                Do
                    If ((DoRadHgt(maxRadiusTested, dblHeightMax) = eLiftState.enumReachable)) Then
                        If (maxRadiusFound < maxRadiusTested) Then
                            maxRadiusFound = maxRadiusTested
                        End If
                        Exit Do

                    ElseIf ((maxRadiusTested >= planning.radiusMin + planning.dblStepped) AndAlso (maxRadiusTested > maxRadiusFound)) Then
                        maxRadiusTested = maxRadiusTested - planning.dblStepped
                    Else
                        Exit Do

                    End If
                Loop
            Next

            If (Not maxRangeHit) Then
                Exit Do
            Else
                ReflectSlewRange(slewMin, slewMax)
                ' A mirrored range with min above max gets 360 added to max, for example 200..160
                ' becomes 200..520.
                If (slewMin > slewMax) Then
                    slewMax = slewMax + 360.0
                End If
                maxRangeHit = False
            End If
        Loop

        Return maxRadiusFound

    End Function

    ' *****************************************************************************
    ' Proc name: textDegrees_Validating
    ' Parameters: sender represents the object calling this procedure.
    '             eobject representing additional information about the event..
    '
    ' *****************************************************************************
    Private Sub textDegrees_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim theTextBox As TextBox = DirectCast(sender, TextBox)
        Dim theText As String = ""
        Dim theAngleString As String = DirectCast(sender, TextBox).Text
        theAngleString = theTextBox.Text
        If (Not ValidAngle(theAngleString, theText)) Then
            ' Cancelling keeps focus in the box. The text is selected so the next typing replaces
            ' it.
            e.Cancel = True
            theTextBox.Select(0, theTextBox.Text.Length)
            errorProvider1.SetError(theTextBox, theText)
        End If
    End Sub

    ' *****************************************************************************
    ' Proc name: textDegrees_Validated
    ' Purpose: shows validation error message. when error is corrected hides error message.
    '          Precise criteria to determine valid/invalid is applied in ValidAngle()
    '
    ' *****************************************************************************
    Private Sub textDegrees_Validated(ByVal sender As Object, ByVal e As EventArgs)
        ' Validated fires only when Validating was not cancelled, so this clears the error once
        ' the angle is accepted.
        Dim theTextBox As TextBox = DirectCast(sender, TextBox)
        'validation error message disappears when error is corrected.
        errorProvider1.SetError(theTextBox, "")
    End Sub

    '**********************************************************************
    'Name: Toggleslewrange
    'Purpose: Translate an absolute slew range into the trig-based
    'system that the capacity code expects.  The two systems look like:
    '0->360 Absolute 
    ' 0->180->-180 Trig
    'Due to the reflection about the left/right, the system is a little
    'more complicated.  If the slew angles are left/right 20 degrees for
    'instance, then in trig-based systems, the range for all purposes is
    'equivalent to 20->-20. (shifted by 180 degrees in absolute.)
    'This makes things slightly more complicated, but not too bad.  If the
    '160->340, then the range is equivalent to 160->20 in absolute, or
    'if x is the trig slewmin.  then y=180-x -> 540-x.
    'similarly, the other side.  If y is slewmax, then x is
    '180-y->540-y.
    '**********************************************************************
    Private Sub Toggleslewrange()

        ' Get input slew range into local variables
        Dim slewMax As Integer
        Dim slewMin As Integer

        Try
            ' Val gives 0 for non-numeric text. The Catch covers CInt overflow on huge numbers,
            ' which also gives 0.
            slewMin = CInt(Val(txtSlewMin.Text))
        Catch
            slewMin = 0
        End Try

        Try
            slewMax = CInt(Val(txtSlewMax.Text))
        Catch
            slewMax = 0
        End Try

        ' Mirroring twice restores the range, so each press swaps between the two ends and a
        ' second press undoes the first.
        ReflectSlewRange(slewMin, slewMax)

        txtSlewMin.Text = slewMin.ToString
        txtSlewMax.Text = slewMax.ToString

    End Sub

    ' *****************************************************************************
    ' Proc name: btnCalc_Click
    ' Parameters: sender represents the object calling this procedure.
    '             eobject representing additional information about the event..
    ' *****************************************************************************

    Private Sub btnCalc_Click(sender As System.Object, e As System.EventArgs)
        If File.Exists(strDir & "\log.dat") Then
            File.Delete(strDir & "\log.dat")
        End If

        ' These placeholders use U+2212 minus signs. The check at the end of this method compares
        ' against this exact string.
        lblLiftOk.Text = "−−%"
        lblRat.Text = "-.--"
        txtinfo.Text = ""
        lblMaxHeight.Text = "-.--"
        txtwallcl.Text = "-.--"
        lblMaxLeftDistanceToCL.Text = "-.--"
        lblMaxRightDistanceToCL.Text = "-.--"

        minbackstabmsgshown = False
        maxbackstabmsgshown = False
        colmarwithcwtout = False
        ' Both are set to 1 here so that only wallcalcs() below can block the calculation.
        leftwallallow = 1
        rightwallallow = 1

        txtcantval = txtCant.Text
        ' An extension that is too long is clamped to the maximum and the method returns without
        ' calculating. Pressing Calculate again uses the clamped value.
        If Val(txtExtension.Text) > AnalogInputChannels(eInputIndex.Dipper_Extn).MaxPressureOrLength Then
            frmMsg.Show("Max Dipper extension length of " & CStr(AnalogInputChannels(eInputIndex.Dipper_Extn).MaxPressureOrLength) & "mm exceeded." & vbNewLine & vbNewLine & "Extension length has been set to maximium.", vbOKOnly, 20000, "Ok", "Cancel")
            CalculationDone = False
            txtExtension.Text = AnalogInputChannels(eInputIndex.Dipper_Extn).MaxPressureOrLength

            Return
        End If

        If chkSetDistanceToCentre.Checked AndAlso _
         chkWallRestrict.Checked = False AndAlso _
         chkleft.Checked = False AndAlso _
         chkright.Checked = False Then

            frmMsg.Show("Please enter distance from centre line, left and/or right", vbOKOnly, 20000, "Ok", "Cancel")
            CalculationDone = False
            Return
        End If
        If (radStandardDipper.Checked = True) Then

            If chkExt.Checked = False Then
                ' Reach is the sum of segment lengths in mm, divided by 1000 below to compare with
                ' the radius in metres. If none of the three dipper options is checked, maxreach
                ' keeps its earlier value.
                maxreach = dblXs + dblSb + dblFb + dblDb
            Else
                maxreach = dblXs + dblSb + dblFb + dblDb + AnalogInputChannels(eInputIndex.Dipper_Extn).MaxPressureOrLength
            End If
        ElseIf radAltDip.Checked Then
            maxreach = dblXs + dblSb + dblFb + dblAltDb
        ElseIf radJib.Checked Then
            maxreach = dblXs + dblSb + dblFb + dblDb + dblAltDb
        End If

        Dim lifts As Double
        If Not Double.TryParse(txtMaxLiftRadius.Text, lifts) Then
            frmMsg.Show("Please enter a valid Max Lift Radius", vbOKOnly, 20000, "Ok", "Cancel")
            CalculationDone = False
            Return
        End If

        Dim dblmaxreach As Double = maxreach / 1000.0

        If (lifts > dblmaxreach) Then
            LblNotOk.Visible = True
            LblNotOk.Text = "Past Max Reach"
            lblLiftOk.BackColor = Color.Red

            Info = "Max Lift Radius exceeds machines reach of " & Format(Val(dblmaxreach), "0.00") & "m"

            frmMsg.Show(Info, vbOKOnly, 20000, "Ok", "Cancel")
            CalculationDone = False
        Else
            wallcalcs()

            If leftwallallow = 1 AndAlso rightwallallow = 1 Then

                ' Disabled during the run because DoEvents would otherwise let a second click
                ' start another calculation.
                btnCalc.Enabled = False
                ClearDataFoundAtLowestCapacity()
                resetPicResult()
                Application.DoEvents()
                InitialiseCalculation()
                DoCalc()
                btnCalc.Enabled = True
                CalculationDone = True
                DisplayBackWardsStabilityState()
            ElseIf (leftwallallow = 0 Or rightwallallow = 0) Then
                LblNotOk.Visible = True
                LblNotOk.Text = "Wall Too Close"
                lblLiftOk.BackColor = Color.Red

                CalculationDone = False
                frmMsg.Show("Virtual Wall distance is too close to the Machine." & vbCrLf & "Please check the Virtual Wall dimension.", vbOKOnly, 10000, "Ok", "Cancel")
            ElseIf wallallow = 2 Then
                ' don't do calc if the lift is only on the left of the machine
                CalculationDone = False
                frmMsg.Show("Please enter a Right Slew angle of 90 degrees or more", vbOKOnly, 10000, "Ok", "Cancel")
            ElseIf wallallow = 3 Then
                ' don't do calc if the lift is only on the right of the machine

                CalculationDone = False
                frmMsg.Show("Please enter a Left Slew angle of 270 degrees or less", vbOKOnly, 10000, "Ok", "Cancel")
            End If

        End If

        ' Label20 shows while no percentage has been written.
        If lblLiftOk.Text = "−−%" Then
            Label20.Visible = True
            Label70.Visible = False
        Else

            Label20.Visible = False
            Label70.Visible = True
        End If
        picResult.Refresh()

    End Sub

    ' *****************************************************************************
    ' Proc name: btnHelp_Click
    ' Purpose: launches help file.
    '          It tries first to resize if window is visible, but not active.
    '          if we already have a window which is not active at the front, then sends it there
    '          Catch failure to start with message dialog
    ' *****************************************************************************
    Private Sub btnHelp_Click(sender As Object, e As EventArgs)

        'if first time around create new process
        If helpProcess Is Nothing Then

            Try
                StartHelpProcessWindow(planning.path & "NORVINIX Capacity Planner guide.pdf")

            Catch
                MsgBox("Could not find file: NORVINIX Capacity Planner guide")

            End Try

        Else
            Try
                ' Refresh drops cached process data so MainWindowHandle is read again.
                helpProcess.Refresh()
                Dim hWnd As IntPtr
                hWnd = helpProcess.MainWindowHandle()
                ' 9 is SW_RESTORE, which restores a minimised viewer before it is brought to the
                ' front.
                ShowWindow(hWnd, 9)
                SetForegroundWindow(hWnd)

            Catch ex As Exception
                MsgBox("Help Button " & ex.Message)

            End Try
        End If  ' if helpprocess is nothing 
    End Sub


    ' *****************************************************************************
    ' Proc name: StartHelpProcessWindow
    ' Purpose:  launches help file process.
    '       Start a new process, so we can restore and set focus to it.
    '       Also handle if user quits the help process.
    ' *****************************************************************************

    Private Sub StartHelpProcessWindow(helpFileName As String)
        Try
            'Process for the help windows
            helpProcess = New System.Diagnostics.Process()
            helpProcess.StartInfo.FileName = helpFileName
            helpProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            ' Exited is raised only when EnableRaisingEvents is set. The handler clears
            ' helpProcess so the next Help click starts the viewer again.
            helpProcess.EnableRaisingEvents = True
            AddHandler helpProcess.Exited, AddressOf HelpProcessExited
            helpProcess.Start()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' On failure the half-made process is dropped so the next click retries.
            If helpProcess IsNot Nothing Then
                helpProcess.Close()
                helpProcess = Nothing
            End If
        Finally
        End Try
    End Sub

    ' *****************************************************************************
    ' Proc name: HelpProcessExited
    ' Purpose: unassigns helpProcess to ensure reload when next necessary
    ' *****************************************************************************

    Private Sub HelpProcessExited(sender As Object, e As EventArgs)
        Try

            ' Without a SynchronizingObject, Exited is raised on a pool thread rather than the UI
            ' thread.
            If helpProcess IsNot Nothing Then
                helpProcess.Close()
                helpProcess = Nothing
            End If

        Catch ex As Exception
            MsgBox("ProcessExited " & ex.Message)
        End Try

    End Sub

    ' *****************************************************************************
    ' Proc name : btnClipBoard_Click
    ' Parameters: sender represents the object calling this procedure.
    '             eobject representing additional information about the event.
    ' Purpose: copy selected arcs to buffer
    ' *****************************************************************************
    Private Sub btnClipBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' SetDataObject throws ArgumentNullException when txtResult1 is Nothing, before any
            ' calculation has filled it.
            Clipboard.SetDataObject(planning.txtResult1)
        Catch ex1 As ArgumentNullException
            frmMsg.Show("Could not copy to clipboard as no result from CALCULATE", vbOKOnly, 10000, "Ok", "Cancel")
            Exit Sub
        Catch ex2 As Exception
            frmMsg.Show("Could not copy to clipboard", vbOKOnly, 10000, "Ok", "Cancel")
            Exit Sub
        End Try
        frmMsg.Show("Result text has been saved to clipboard and is availabe to paste to your report", vbOKOnly, 10000, "Ok", "Cancel")
    End Sub

    ' *****************************************************************************
    ' Proc name : btnClipImage_Click
    ' Parameters: sender represents the object calling this procedure.
    '             eobject representing additional information about the event.
    ' Purpose: copy screen to clipboard
    ' *****************************************************************************
    Private Sub btnClipImage_Click(sender As Object, e As EventArgs)

        If planning.windowmax = 1 Then
            Dim g1 As Graphics
            Dim memoryImage1 As Bitmap
            g1 = CreateGraphics()

            ' The bitmap is client-sized, so the fixed 1000 x 812 blit (1348 x 812 in the other
            ' branch) is clipped to it. &HCC0020 is SRCCOPY.
            memoryImage1 = New Bitmap(Me.ClientRectangle.Width, ClientRectangle.Height, g1)
            Dim g2 As Graphics = Graphics.FromImage(memoryImage1)

            Dim dc1 As IntPtr = g1.GetHdc()
            Dim dc2 As IntPtr = g2.GetHdc()

            BitBlt(dc2, 0, 0, 1000, 812, dc1, 0, 0, &HCC0020)
            ' Both device contexts are released before the bitmap is handed to the clipboard.
            g1.ReleaseHdc(dc1)
            g2.ReleaseHdc(dc2)
            g1.Dispose()
            g2.Dispose()

            Clipboard.SetDataObject(memoryImage1)
        Else
            Dim g1 As Graphics, g2 As Graphics
            Dim memoryImage1 As Bitmap
            g1 = CreateGraphics()
            memoryImage1 = New Bitmap(ClientRectangle.Width, ClientRectangle.Height, g1)
            g2 = Graphics.FromImage(memoryImage1)
            Dim dc1 As IntPtr = g1.GetHdc()
            Dim dc2 As IntPtr = g2.GetHdc()

            BitBlt(dc2, 0, 0, 1348, 812, dc1, 0, 0, &HCC0020)
            g1.ReleaseHdc(dc1)
            g2.ReleaseHdc(dc2)
            g1.Dispose()
            g2.Dispose()
            Clipboard.SetDataObject(memoryImage1)
        End If
        frmMsg.Show("Window has been saved to clipboard and is available to paste to your report", vbOKOnly, 10000, "Ok", "Cancel")
    End Sub


    ''*****************************************************************************
    ''Proc name : PictureBox1_Click
    ''Parameters: sender represents the object calling this procedure.
    ''            eobject representing additional information about the event.
    ''Purpose: open website
    ''*****************************************************************************
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Process.Start("http://www.vendor.example")
    End Sub

    ''*****************************************************************************
    ''Proc name : btnToggleSlewRange_Click
    ''Parameters: sender represents the object calling this procedure.
    ''            eobject representing additional information about the event.
    ''Purpose: Toggle lifting over top end or fixd axle
    ''*****************************************************************************
    Private Sub btnToggleSlewRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToggleSlewRange.Click

        Toggleslewrange()

        ' endswapped flips between 0 and 1 on each press, in step with the mirrored slew range.
        ' The label names the end after the swap, using road wording only when road use is checked
        ' and locked.
        If planning.endswapped = 0 Then
            If btnRoadUse.Checked = True AndAlso dwRoadLocked = 1 Then
                Label72.Text = "Lifting Over Front End"
            Else
                Label72.Text = "Lifting Over Float Axle"
            End If

            planning.endswapped = 1
        ElseIf planning.endswapped = 1 Then
            If btnRoadUse.Checked = True AndAlso dwRoadLocked = 1 Then
                Label72.Text = "Lifting Over Rear End"
            Else
                Label72.Text = "Lifting Over Fixed Axle"
            End If
            planning.endswapped = 0
        End If

    End Sub

End Class
