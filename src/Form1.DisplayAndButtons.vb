' Turns calculation results into on-screen text and handles the calculate, help, clipboard and
' option controls of the form. btnCalc_Click checks reach and virtual-wall settings, resets the
' display through ClearResults, ClearDataFoundAtLowestCapacity and resetPicResult, then runs
' InitialiseCalculation and DoCalc, shows the stability state and re-enables buttons through
' EnableAfterCalc. SetupSafeArcs fills the shared GntoRd and RdtoGn tables and numberOfArcsFound,
' which DisplayFrontBackArcs and SetUpDisplayInfoForMultipleArcs then read. ReflectSlewRange
' mirrors a slew range between the calculated and displayed frames, and the height and radius
' searches, slew toggle and end swap all use it. Form-level fields such as endswapped, fullcircle
' and the wall flags carry state between these handlers.
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Event Handlers"


    ''' <summary>
    ''' Builds safe-arc text for at most two arcs from the tables SetupSafeArcs filled: arc 0 is
    ''' treated as the front and arc 1 as the back, and -1, the tables' unset value, leaves the dash
    ''' placeholder in place of an angle.
    ''' </summary>
    Private Sub DisplayFrontBackArcs()
        b = "−−−"
        c = "−−−"
        d = "−−−"
        g = "−−−"
        FtLt = -1
        FtRt = -1
        BkLt = -1
        BkRt = -1

        ' Front arc: its left end is the red-to-green angle and its right end the green-to-red
        ' angle, so the text reads clockwise from where green starts to where it stops.
        If numberOfArcsFound > 0 Then
            FtRt = GntoRd(0)
            FtLt = RdtoGn(0)
        End If
        ' The back arc reads the same tables with the roles crossed, so BkLt holds GntoRd(1) and
        ' BkRt holds RdtoGn(1).
        If numberOfArcsFound > 1 Then
            BkLt = GntoRd(1)
            BkRt = RdtoGn(1)
        End If
        If FtLt <> -1 Then
            b = FtLt
        End If
        If FtRt <> -1 Then
            c = FtRt
        End If
        If BkRt <> -1 Then
            g = BkRt
        End If
        If BkLt <> -1 Then
            d = BkLt
        End If


        ' A front arc is written only when both ends are known and differ, so equal ends give no
        ' front text.
        If FtLt <> -1 And FtRt <> -1 And FtLt <> FtRt Then
            lblInfoA.Text = " Safe arc"
            txtSafeArcs.text = "   from " & b & "° clockwise to " & c & "° slew" & termstr
            ' The label is chosen by the right end: FtRt strictly between 90 and 270 goes to the
            ' bottom label, anything else to the top; e.g. FtRt 200 fills lblArcBot and FtRt 30
            ' fills lblArcTop.
            If FtRt > 90 And FtRt < 270 Then
                lblArcBot.text = lblInfoA.text & " " & b & " - " & c
            Else
                lblArcTop.text = lblInfoA.text & " " & b & " - " & c
            End If
        End If

        ' The back arc text is appended after any front text, running from g (RdtoGn(1)) to d
        ' (GntoRd(1)), which keeps the clockwise start-to-end order.
        If BkLt <> -1 And BkRt <> -1 And BkLt <> BkRt Then
            lblInfoA.Text = " Safe arc"
            With txtSafeArcs
                .text = .text & "   from " & g & "° clockwise to " & d & "° slew" & termstr
                ' The back arc takes the bottom label only if the front arc left it empty;
                ' otherwise it takes the top label.
                If lblArcBot.Text = "" Then
                    lblArcBot.Text = lblInfoA.text & " " & g & " - " & d
                Else
                    lblArcTop.text = lblInfoA.text & " " & g & " - " & d
                End If
            End With
            ' The heading becomes plural only when the front ends differ as well.
            If FtLt <> FtRt Then
                lblInfoA.Text = " Two safe arcs"
            End If
        End If
        ' dblHeightMax is divided by 1000 and shown with one decimal, e.g. 12345 becomes "12.3 m".
        With lblInfoA
            .text = .text & " at height " & Format(dblHeightMax / 1000, "0.0") & " m" & termstr
        End With
        ' txtResult1 builds up the report text that btnClipBoard_Click later copies to the
        ' clipboard.
        txtResult1 = txtResult1 & termstr & lblInfoA.Text & txtSafeArcs.Text
    End Sub


    ''' <summary>
    ''' Orange YES when backwards stability cuts were applied, green NO otherwise; Info is written
    ''' only in the unstable case, so any earlier value stays otherwise.
    ''' </summary>
    Private Sub DisplayBackWardsStabilityState()
        If BackwardsStabilityCutsActivated Then
            lblBackRestrict.BackColor = Color.Orange
            lblBackRestrict.Text = "YES"
            Info = " Backwards unstable" & vbCrLf
        Else
            lblBackRestrict.BackColor = Color.LimeGreen
            lblBackRestrict.Text = "NO"
        End If
    End Sub


    ''' <summary>
    ''' Lists every found arc, from RdtoGn(i) to GntoRd(i), appending one line per arc to whatever
    ''' txtSafeArcs already holds; safey is local and only pairs the two table entries before they
    ''' are written.
    ''' </summary>
    Private Sub SetUpDisplayInfoForMultipleArcs()

        Dim zzz As Integer
        Dim safey(360) As safeArc

        For zzz = 0 To numberOfArcsFound - 1
            safey(zzz).startArc = RdtoGn(zzz)
            safey(zzz).endArc = GntoRd(zzz)
        Next
        For zzz = 0 To numberOfArcsFound - 1
            txtSafeArcs.Text = txtSafeArcs.Text & " " & " from " & safey(zzz).startArc & "° clockwise to " & safey(zzz).endArc & "° slew" & termstr
        Next
    End Sub


    ''' <summary>
    ''' For each slew step in dwSlewMin..dwSlewMax, scans height downward from 20000 in dblStepped
    ''' steps at radiusMax, keeping the highest height DoRadHgt reports reachable over all slews.
    ''' The scan for a slew stops at the first reachable height above the best so far, at the
    ''' current best (nothing higher can come below it), or one step above dblHeightMin. E.g. with
    ''' steps of 100 and a best of 18000, the next slew checks 20000, 19900 and so on, and stops at
    ''' 18000 at the latest.
    ''' </summary>
    Private Function GetMaxReachableHeightAtMaxRadius() As Double
        Dim MaxReachableHeight As Double
        Dim HeightToCheck As Double
        Dim upper As Integer
        Dim lower As Integer
        Dim doOtherSide As Boolean
        Dim SlewToCheck As Integer

        MaxReachableHeight = 0
        HeightToCheck = 0
        lower = dwSlewMin
        upper = dwSlewMax
        ' When true, a second pass runs over the reflected slew range once the first range is
        ' done.
        doOtherSide = doCalculationsForBothEndsOfMachine

#Region "code for both endsofmachine = false"
        Do
            For SlewToCheck = lower To upper Step dwStepped
                ' dblSlewAngle and dblSlewTarg are form fields set before each DoRadHgt call;
                ' afterwards they hold the last slew checked.
                dblSlewAngle = SlewToCheck
                ' Angles pushed past 360 by the wrap-around pass are brought back, e.g. 370
                ' becomes 10.
                If dblSlewAngle >= 360# Then dblSlewAngle = dblSlewAngle - 360#
                dblSlewTarg = dblSlewAngle

                HeightToCheck = 20000
                Do
                    If DoRadHgt(radiusMax, HeightToCheck) = eLiftState.enumReachable Then
                        If MaxReachableHeight < HeightToCheck Then
                            MaxReachableHeight = HeightToCheck
                            Exit Do
                        End If
                    End If
                    ' Stops once a further step would go below dblHeightMin.
                    If HeightToCheck < dblHeightMin + dblStepped Then Exit Do
                    If HeightToCheck <= MaxReachableHeight Then Exit Do
                    HeightToCheck = HeightToCheck - dblStepped
                Loop

            Next

            If Not doOtherSide = True Then
                Exit Do
            Else
                'we get here if the slew range crosses 0 degrees. The range needs to be split into upper and lower here. 
                ReflectSlewRange(lower, upper)
                ' A reflected range that crosses 0 comes back with lower above upper; adding 360
                ' lets the For loop run through it. E.g. 135..225 reflects to 315..45, becomes
                ' 315..405, and the wrap above turns 360..405 into 0..45.
                If lower > upper Then upper = upper + 360
                'we've successfully done the first loop with lower and upper slew assigned. Now we check the other end if necessary
                doOtherSide = False

            End If

        Loop
#End Region

        ' Stays 0 when no checked height was reachable at any slew.
        GetMaxReachableHeightAtMaxRadius = MaxReachableHeight

    End Function


    ''' <summary>
    ''' Same search as the height version, but scans radius downward from 20000 at dblHeightMax and
    ''' keeps the largest reachable radius over all slews, with radiusMin as the lower stop.
    ''' </summary>
    Private Function GetMaxReachableRadiusAtMaxHeight() As Double
        Dim MaxReachableRadius As Double
        Dim RadiusToCheck As Double
        Dim upper As Integer
        Dim lower As Integer
        Dim doOtherSide As Boolean
        Dim SlewToCheck As Integer

        MaxReachableRadius = 0
        lower = dwSlewMin
        upper = dwSlewMax
        doOtherSide = doCalculationsForBothEndsOfMachine

#Region "code for both endsofmachine = false"
        Do
            For SlewToCheck = lower To upper Step dwStepped
                dblSlewAngle = SlewToCheck
                If dblSlewAngle >= 360# Then dblSlewAngle = dblSlewAngle - 360#
                dblSlewTarg = dblSlewAngle
                RadiusToCheck = 20000
                Do
                    If DoRadHgt(RadiusToCheck, dblHeightMax) = eLiftState.enumReachable Then
                        If MaxReachableRadius < RadiusToCheck Then
                            MaxReachableRadius = RadiusToCheck
                            Exit Do
                        End If
                    End If
                    If RadiusToCheck < radiusMin + dblStepped Then Exit Do
                    If RadiusToCheck <= MaxReachableRadius Then Exit Do
                    RadiusToCheck = RadiusToCheck - dblStepped
                Loop
            Next

            If Not doOtherSide = True Then
                'we've finished
                Exit Do
            Else
                'we get here if the slew range crosses 0 degrees. The range needs to be split into upper and lower here. 
                ReflectSlewRange(lower, upper)
                ' Same wrap handling as the height search: lower above upper means the range
                ' crosses 0, so upper is raised by 360 and the slew is reduced again inside the
                ' loop.
                If lower > upper Then upper = upper + 360
                'we've successfully done the first loop with lower and upper slew assigned. Now we check the other end if necessary
                doOtherSide = False

            End If

        Loop
#End Region

        GetMaxReachableRadiusAtMaxHeight = MaxReachableRadius

    End Function

    ''' <summary>
    ''' Shared by both slew boxes: ValidAngle decides and fills ErrorMessage, and on failure the
    ''' event is cancelled so focus stays in the box.
    ''' </summary>
    Private Sub textDegrees_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSlewMin.Validating, txtSlewMax.Validating
        Dim Svar As String
        Dim ErrorMessage As String = ""
        Dim TheTextBox As TextBox
        Dim passed As Boolean

        TheTextBox = CType(sender, TextBox)

        Svar = CType(sender, System.Windows.Forms.TextBox).Text
        Svar = TheTextBox.Text

        passed = ValidAngle(Svar, ErrorMessage)

        If passed = False Then
            e.Cancel = True
            ' All the text is selected so the user can type over the bad value; the ErrorProvider
            ' shows ErrorMessage beside the box.
            TheTextBox.Select(0, TheTextBox.Text.Length)
            ' Sets the ErrorProvider error with the text to display.  
            Me.errorProvider1.SetError(TheTextBox, ErrorMessage)
        End If

    End Sub


    ''' <summary>
    ''' Runs only after Validating passed, so the error icon for that box is cleared.
    ''' </summary>
    Private Sub textDegrees_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSlewMin.Validated, txtSlewMax.Validated
        Dim TheTextBox As TextBox
        ' If all conditions have been met, clear the ErrorProvider of errors.  
        TheTextBox = CType(sender, TextBox)

        Me.errorProvider1.SetError(TheTextBox, "")
    End Sub


    ''' <summary>
    ''' Reads both slew boxes, mirrors the range with ReflectSlewRange and writes it back; e.g. 135
    ''' and 225 become 315 and 45. Val returns 0 for text that is not a number, and a value too
    ''' large for Integer raises an exception, which is caught and turned into 0.
    ''' </summary>
    Private Sub Toggleslewrange()
        Dim upperSlew As Integer
        Dim lowerSlew As Integer
        Try
            lowerSlew = Val(txtSlewMin.Text)
        Catch
            lowerSlew = 0
        End Try
        Try
            upperSlew = Val(txtSlewMax.Text)
        Catch
            upperSlew = 0
        End Try

        ReflectSlewRange(lowerSlew, upperSlew)
        txtSlewMin.Text = lowerSlew.ToString
        txtSlewMax.Text = upperSlew.ToString
    End Sub
  

#Region " Calculate "

    ''' <summary>
    ''' Order matters: results are cleared first, inputs are checked next, then wall and centre-line
    ''' work sets the wall flags that the branches below test, and only if none of those refuses
    ''' does the calculation run.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        ClearResults()
        ' The log file is deleted before each run so nothing from an earlier run stays in it.
        If File.Exists(strDir & "\log.dat") Then File.Delete(strDir & "\log.dat")

        ' An extension above channel 1's maximum is clamped in the box and the run stops; the user
        ' has to press Calculate again.
        If Val(txtExtension.Text) > AnalogInputChannels(1).MaxPressureOrLength Then
            frmMsg.Show("Max Dipper extension length of " & CStr(AnalogInputChannels(1).MaxPressureOrLength) & "mm exceeded." & vbCrLf & vbCrLf & "Extension length has been set to maximium.", vbOKOnly, 20000, "Ok", "Cancel")
            CalculationDone = False
            txtExtension.Text = AnalogInputChannels(1).MaxPressureOrLength
            Exit Sub
        End If

        ' With centre-line distance chosen and no wall restriction, at least one of left or right
        ' must be ticked.
        If chkSetDistanceToCentre.Checked = True Then
            If chkWallRestrict.Checked = False Then
                If chkleft.Checked = False Then
                    If chkright.Checked = False Then
                        frmMsg.Show("Please enter distance from centre line, left and/or right", vbOKOnly, 20000, "Ok", "Cancel")
                        CalculationDone = False
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' maxreach adds the arm lengths for the chosen attachment; with ALP2 ticked the longer of
        ' dblAlp2X and dblDb is used. These are in millimetres, so 7500 gives tempreach 7.5 m, and
        ' a max radius of 7.6 m is refused.
        If radStandardDipper.Checked = True Then
            If chkExt.Checked = True Then
                maxreach = dblXs + dblSb + dblFb + dblDb + AnalogInputChannels(1).MaxPressureOrLength
            Else
                If chkALP2.Checked = True Then
                    If dblAlp2X > dblDb Then
                        maxreach = dblXs + dblSb + dblFb + dblAlp2X
                    Else
                        maxreach = dblXs + dblSb + dblFb + dblDb
                    End If
                Else
                    maxreach = dblXs + dblSb + dblFb + dblDb
                End If
            End If
        ElseIf radAltDip.Checked = True Then
            maxreach = dblXs + dblSb + dblFb + dblAltDb
        ElseIf radJib.Checked = True Then
            maxreach = dblXs + dblSb + dblFb + dblDb + dblAltDb
        End If

        Dim tempradius As Double
        Dim tempreach As Double
        tempreach = maxreach / 1000

        ' The box must hold a number in metres; anything else is refused as its Leave refuses it.
        If Not Double.TryParse(txtMaxLiftRadius.Text, tempradius) Then
            frmMsg.Show("Invalid Maximum Radius Value", vbOKOnly, 20000, "Ok", "Cancel")
            CalculationDone = False
        ElseIf tempradius > tempreach Then
            'radius beyond maxreach
            LblNotOk.Visible = True
            LblNotOk.Text = "Past Max Reach"
            lblLiftOk.BackColor = Color.Red
            Info = "Max Lift Radius exceeds machines reach of " & Format(Val(tempreach), "0.00") & "m"
            frmMsg.Show(Info, vbOKOnly, 20000, "Ok", "Cancel")
            CalculationDone = False
        Else
            ' DistanceToCentreLineCalcs and wallcalcs run before the checks below because they set
            ' RightWallHit, LeftWallHit, wallallow, WallSetTooClose and the left and right allow
            ' values.
            If chkSetDistanceToCentre.Checked = True Then
                DistanceToCentreLineCalcs()
            End If

            If chkWallRestrict.Checked = True Then
                RightWallHit = False
                LeftWallHit = False
                wallcalcs()
                DoCounterweightCheck()
            End If

            If RightWallHit Or LeftWallHit Then
                'else the wall is hit before max radius achieved
                CalculationDone = False
                LblNotOk.Visible = True
                LblNotOk.Text = "Wall Hit By CW"
                lblLiftOk.BackColor = Color.Red
                frmMsg.Show("Use Slew angle " & SlewAngleToShow & " to ensure the machine can operate up to the Virtual Wall ", vbOKOnly, 10000, "Ok", "Cancel")
                EnableAfterCalc()
            ElseIf wallallow = 2 Then
                'wall behind cab
                CalculationDone = False
                frmMsg.Show("Please enter a Right Slew angle of 90 degrees or more", vbOKOnly, 120000, "Ok", "Cancel")
            ElseIf wallallow = 3 Then
                'wall behind cab
                CalculationDone = False
                frmMsg.Show("Please enter a Left Slew angle of 270 degrees or less", vbOKOnly, 120000, "Ok", "Cancel")
            ElseIf WallSetTooClose Then
                CalculationDone = False
                LblNotOk.Visible = True
                LblNotOk.Text = "Wall Too Close"
                lblLiftOk.BackColor = Color.Red
                frmMsg.Show("Virtual Wall distance is smaller than Cab of the Machine." & vbCrLf & "Machine might cannot be used.", vbOKOnly, 120000, "Ok", "Cancel")
            Else
                ' ClearResults sets both allow values to 1, so this warning shows only when
                ' wallcalcs set one to 0, and the calculation still goes ahead.
                If leftwallallow = 0 Or rightwallallow = 0 Then
                    'wall is really close
                    frmMsg.Show("Virtual Wall distance is close to the Machine." & vbCrLf & "Machine might not be usable.", vbOKOnly, 120000, "Ok", "Cancel")
                End If

                ' The button is disabled while DoCalc runs, and DoEvents lets the cleared display
                ' repaint first; a click that DoEvents processes finds the button disabled.
                btnCalc.Enabled = False
                ClearDataFoundAtLowestCapacity()
                resetPicResult()
                Application.DoEvents()

                InitialiseCalculation()
                DoCalc()

                btnCalc.Enabled = True
                CalculationDone = True

                DisplayBackWardsStabilityState()
            End If
        End If
        ' Label20 or Label70 is chosen by whether lblLiftOk still shows the placeholder
        ' ClearResults put there, that is, whether UpdateDisplay wrote a percentage.
        If lblLiftOk.Text = "−−%" Then
            Label20.Visible = True
            Label70.Visible = False
        Else
            Label20.Visible = False
            Label70.Visible = True
        End If

        ' The early Exit Sub returns above skip this, so the buttons ClearResults disabled stay
        ' disabled until a later run reaches here.
        EnableAfterCalc()

    End Sub

    ''' <summary>
    ''' Resets the result labels and per-run flags before each calculation; the wall allow values
    ''' start at 1, which means not close.
    ''' </summary>
    Private Sub ClearResults()
        ProgressBar1.Value = 0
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

        wallallow = 0
        leftwallallow = 1
        rightwallallow = 1
        WallSetTooClose = False
        RightWallHit = False
        LeftWallHit = False

        ' CDbl raises an exception when txtCant does not hold a number, before any calculation
        ' starts.
        txtcantval = CDbl(txtCant.Text)
        ' endswapped 1 is taken to mean lifting over the front.
        LiftingOverTheFront = (endswapped = 1)

        btnViewMachine.Enabled = False
        btnAdditionalInfo.Enabled = False
        btnHelp.Enabled = False
        btnClipText.Enabled = False
        btnClipImage.Enabled = False

    End Sub

    ''' <summary>
    ''' Repaints the result picture, turns the buttons ClearResults disabled back on, then calls
    ''' Focus on Label19.
    ''' </summary>
    Private Sub EnableAfterCalc()

        picResult.Refresh()

        btnViewMachine.Enabled = True
        btnAdditionalInfo.Enabled = True
        btnHelp.Enabled = True
        btnClipText.Enabled = True
        btnClipImage.Enabled = True 'can be always enabled as it widens height if less than limits to keep picresults proportionate

        Label19.Focus()

    End Sub

#End Region


    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' With no help process recorded, the guide PDF in path is opened; otherwise the running
        ' reader is restored and brought to the front instead of opening a second copy.
        If helpProcess Is Nothing Then
            Try
                StartHelpProcessWindow(path & "NORVINIX Capacity Planner guide.pdf")
            Catch
                MsgBox("Could not find file: NORVINIX Capacity Planner guide")
            End Try

        Else
            Try
                ' Refresh updates the cached process data so MainWindowHandle is current;
                ' ShowWindow with 9 restores a minimised window before SetForegroundWindow.
                helpProcess.Refresh()
                Dim hWnd As IntPtr = helpProcess.MainWindowHandle
                ShowWindow(hWnd, 9)
                SetForegroundWindow(hWnd)
            Catch Ex As Exception
                MsgBox("Help Button " & Ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Records the started process in helpProcess, which btnHelp_Click tests; the Exited handler
    ''' clears it, so the next click starts a new reader.
    ''' </summary>
    Private Sub StartHelpProcessWindow(ByVal helpFileName As String)
        Try
            ' Start the help file with its associated reader
            helpProcess = New Process()
            helpProcess.StartInfo.FileName = helpFileName
            ' Mono's shell open of a document reaches no reader on Linux: there the desktop's opener,
            ' xdg-open, is started with the file.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                ' The path is wrapped in quotes so a file name containing spaces reaches xdg-open
                ' as one argument.
                helpProcess.StartInfo.Arguments = """" & helpFileName & """"
                helpProcess.StartInfo.FileName = "xdg-open"
            End If
            helpProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            ' Exited is raised only when EnableRaisingEvents is set, and HelpProcessExited depends
            ' on that event to reset helpProcess.
            helpProcess.EnableRaisingEvents = True
            AddHandler helpProcess.Exited, AddressOf HelpProcessExited

            helpProcess.Start()

        Catch ex As Exception
            ' We could very well have a file named whose extension is registered to open
            ' with a program that we aren't handling.  It could also be that the filename
            ' doesn't exist.  Display the error message.
            MsgBox(ex.Message)

            ' Ensure that the help Process object is again ready for reuse
            If helpProcess IsNot Nothing Then
                helpProcess.Close()
                helpProcess = Nothing
            End If

        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Closes and clears helpProcess once the reader exits, so btnHelp_Click starts a new one next
    ''' time rather than trying to restore a closed window.
    ''' </summary>
    Private Sub HelpProcessExited(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If helpProcess IsNot Nothing Then
                helpProcess.Close()
                helpProcess = Nothing
            End If
        Catch ex As Exception
            MsgBox("ProcessExited " & ex.Message)
        End Try

    End Sub
    Private Sub btnClipBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipText.Click

        Try
            ' SetDataObject raises ArgumentNullException when txtResult1 is Nothing, which is
            ' reported as no result from Calculate; in either failure the success message is
            ' skipped.
            Clipboard.SetDataObject(txtResult1)
        Catch nullEx As ArgumentNullException
            frmMsg.Show("Could not copy to clipboard as no result from CALCULATE", vbOKOnly, 10000, "Ok", "Cancel")
            Exit Sub
        Catch ex As Exception
            frmMsg.Show("Could not copy to clipboard", vbOKOnly, 10000, "Ok", "Cancel")
            Exit Sub
        End Try

        frmMsg.Show("Result text has been saved to clipboard and is availabe to paste to your report", vbOKOnly, 10000, "Ok", "Cancel")
    End Sub

    Private Sub btnClipImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipImage.Click

        ' The form draws itself into a bitmap the size of the window.
        Dim MyImage As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(MyImage, New Rectangle(0, 0, MyImage.Width, MyImage.Height))

        Clipboard.SetImage(MyImage)

        frmMsg.Show("Window has been saved to clipboard and is available to paste to your report", vbOKOnly, 10000, "Ok", "Cancel")

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Mono's shell open reaches no browser on Linux: there xdg-open is started with the address.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", "http://www.machine-vendor.example")
        Else
            System.Diagnostics.Process.Start("http://www.machine-vendor.example")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the slew boxes, then flips endswapped between 0 and 1 and sets Label72 to match;
    ''' road use with road lock names front or rear end instead of float or fixed axle, and any
    ''' other endswapped value changes only the boxes.
    ''' </summary>
    Private Sub btnToggleSlewRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToggleSlewRange.Click
        Toggleslewrange()
        If endswapped = 0 Then
            'end is float end
            If btnRoadUse.Checked = True And dwRoadLocked = 1 Then
                Label72.Text = "Lifting Over Front End"
            Else
                Label72.Text = "Lifting Over Float Axle"
            End If
            endswapped = 1
        ElseIf endswapped = 1 Then
            'end is fixed end
            If btnRoadUse.Checked = True And dwRoadLocked = 1 Then
                'if stabs demand is that road use pick up can only used with road locked then I have to use the access over the rear when checked.
                'but if tehchnically not road locked, the same is theoretically true, 
                'but we don't mind about this bearing we could still use the rear axle that maybe wanted
                Label72.Text = "Lifting Over Rear End"
            Else
                Label72.Text = "Lifting Over Fixed Axle"
            End If
            endswapped = 0
        End If
    End Sub

    ''' <summary>
    ''' With exactly one wall side ticked, one distance box is mirrored through ReflectSlewRange.
    ''' The fixed 225 or 45 only fills the other ByRef slot: the box receives 180 minus its value up
    ''' to 180, or 540 minus a larger one, e.g. 100 becomes 80. Both endswapped branches mirror the
    ''' box the same way; only Label71 and the flag differ.
    ''' </summary>
    Private Sub btnSwapEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwapEnd.Click

        If endswapped = 0 Then
            If chkwallleft.Checked = True And chkwallright.Checked = False Then
                'get values in the box, max to the smallest value of the virtual wall so not to hit the wall
                Dim maxCW As Integer = 225
                Dim currentminslew As Integer
                Try
                    currentminslew = Val(txtSetRightDistanceToCentre.Text)
                Catch
                    currentminslew = 0
                End Try

                ' After the call maxCW holds the mirrored box value, not 225.
                ReflectSlewRange(currentminslew, maxCW)
                txtSetRightDistanceToCentre.Text = maxCW.ToString
            ElseIf chkwallright.Checked = True And chkwallleft.Checked = False Then
                Dim mincw As Integer = 45
                Dim currentmaxslew As Integer
                Try
                    currentmaxslew = Val(txtSetLeftDistanceToCentre.Text)
                Catch
                    currentmaxslew = 0
                End Try

                ' After the call mincw holds the mirrored box value, not 45.
                ReflectSlewRange(mincw, currentmaxslew)
                txtSetLeftDistanceToCentre.Text = mincw.ToString
            End If

            If btnRoadUse.Checked = True And dwRoadLocked = 1 Then
                Label71.Text = "Lifting Over Front End"
            Else
                Label71.Text = "Lifting Over Float Axle"
            End If
            endswapped = 1
        ElseIf endswapped = 1 Then
            'get values in the box, max to the smallest value of the virtual wall so not to hit the wall

            If chkwallleft.Checked = True And chkwallright.Checked = False Then
                Dim maxCW As Integer
                Dim currentminslew As Integer
                maxCW = 225
                Try
                    currentminslew = Val(txtSetRightDistanceToCentre.Text)
                Catch
                    currentminslew = 0
                End Try
                ReflectSlewRange(currentminslew, maxCW)
                txtSetRightDistanceToCentre.Text = maxCW.ToString
            ElseIf chkwallright.Checked = True And chkwallleft.Checked = False Then
                Dim mincw As Integer
                Dim currentmaxslew As Integer
                mincw = 45
                Try
                    currentmaxslew = Val(txtSetLeftDistanceToCentre.Text)
                Catch
                    currentmaxslew = 0
                End Try

                ReflectSlewRange(mincw, currentmaxslew)
                txtSetLeftDistanceToCentre.Text = mincw.ToString
            End If
            If btnRoadUse.Checked = True And dwRoadLocked = 1 Then
                Label71.Text = "Lifting Over Rear End"
            Else
                Label71.Text = "Lifting Over Fixed Axle"
            End If
            endswapped = 0
        End If

    End Sub

    ''' <summary>
    ''' Switches between the full 0..360 range and the fixed 135..225 range and resets endswapped to
    ''' 0 each time; ReflectSlewRange leaves 0..360 unchanged, and the toggle button is disabled
    ''' while in full circle.
    ''' </summary>
    Private Sub btnFullCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullCircle.Click

        If fullcircle = 0 Then
            'change it to 360 deg lift/slew range and interrogate change in programme

            txtSlewMin.Text = "0"
            txtSlewMax.Text = "360"
            btnFullCircle.Text = "90° Fixed"
            Label72.Text = "Lifting Full Circle"
            endswapped = 0
            fullcircle = 1
            btnToggleSlewRange.Enabled = False
        ElseIf fullcircle = 1 Then
            txtSlewMin.Text = "135"
            txtSlewMax.Text = "225"

            btnFullCircle.Text = "Full Circle"
            If btnRoadUse.Checked = True And dwRoadLocked = 1 Then
                'if stabs demand is that road use pick up can only used with road locked then I have to use the access over the rear when checked.
                'but if tehchnically not road locked, the same is theoretically true, 
                'but we don't mind about this bearing we could still use the rear axle that maybe wanted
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
    ''' ShowDialog blocks until the options dialog closes, so the label reads fourboomCalcOpt after
    ''' the user's choice.
    ''' </summary>
    Private Sub btn4BoomOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4BoomOpt.Click

        Dim frm4f As New _4BoomCalcOptions
        frm4f.ShowDialog()

        lbl4BoomOpt.Text = get4boomOptText(fourboomCalcOpt)

    End Sub

    ''' <summary>
    ''' COP008 is shown without blocking, and the single and tandem buttons are disabled once it is
    ''' opened.
    ''' </summary>
    Private Sub btncop008_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncop008.Click

        COP008.Show()

        btnsingle.Enabled = False
        btntandem.Enabled = False

    End Sub

    Private Sub LblModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblModel.Click
        If "v9.58.0".Contains("d") Then
            chkAxleLockFront.Checked = True
            txtCant.Text = "50"
            btnCantUD.Checked = True
            txtGrad.Text = "300"
            btnGradUD.Checked = True
            txtPickLoad.Text = "1.00"
            txtMinLiftRadius.Text = "6.90"
            txtMaxLiftRadius.Text = "6.90"
            txtHeightMin.Text = "2.10"
            txtHeightMax.Text = "2.10"
            lbldev.Visible = False
            lbldev2.Visible = False
        End If

    End Sub


    Private Sub btnViewMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewMachine.Click
        Machine.Show()

    End Sub

    ''' <summary>
    ''' One handler serves all three attachment radios; CheckedChanged fires for the radio being
    ''' cleared as well as the one being set, so a switch calls setValidOptions twice.
    ''' </summary>
    Private Sub radAltDipOpt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radStandardDipper.CheckedChanged, radAltDip.CheckedChanged, radJib.CheckedChanged
        setValidOptions()
    End Sub
    Private Sub chkStabiliser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStabiliser.CheckedChanged
        ' In VB CInt(True) is -1, so negating gives 1 when checked and 0 when not.
        dwStabDuty = -CInt(chkStabiliser.Checked)
        If chkStabiliser.Checked = True Then
            ' Deployed stabilisers name the rear or front end by endswapped; retracted ones, in
            ' the Else branch, name the fixed or float axle. dwStabilisers 1 shows the stabiliser
            ' picture and 2 the track pictures.
            If endswapped = 0 Then 'set end and then get the stabs to match
                Label71.Text = "Lifting Over Rear End"
                Label72.Text = "Lifting Over Rear End"
            ElseIf endswapped = 1 Then
                Label71.Text = "Lifting Over Front End"
                Label72.Text = "Lifting Over Front End"
            End If
            If dwStabilisers = 1 Then
                picStabiliserYellow.Visible = True
                chkStabiliser.Text = "Stabs Deployed"
                pictracksin.Visible = False
                pictracksout.Visible = False
            ElseIf dwStabilisers = 2 Then
                pictracksin.Visible = False
                pictracksout.Visible = True
                chkStabiliser.Text = "Tracks Extended"
            End If
        Else
            If endswapped = 0 Then 'set end and then get the stabs to match
                Label71.Text = "Lifting Over Fixed Axle"
                Label72.Text = "Lifting Over Fixed Axle"
            ElseIf endswapped = 1 Then
                Label71.Text = "Lifting Over Float Axle"
                Label72.Text = "Lifting Over Float Axle"
            End If
            If dwStabilisers = 1 Then
                picStabiliserYellow.Visible = False
                chkStabiliser.Text = "Stabs Retracted"
                pictracksin.Visible = False
                pictracksout.Visible = False
            ElseIf dwStabilisers = 2 Then
                pictracksin.Visible = True
                pictracksout.Visible = False
                chkStabiliser.Text = "Tracks Retracted"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the label text and the two counterweight pictures in step with the checkbox, with
    ''' exactly one picture visible.
    ''' </summary>
    Private Sub chkCwtOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCwtOut.CheckedChanged
        If chkCwtOut.Checked = True Then
            chkCwtOut.Text = "Counterweight Extended"
            piccwin.Visible = False
            piccwout.Visible = True
        Else
            chkCwtOut.Text = "Counterweight Retracted"
            piccwin.Visible = True
            piccwout.Visible = False
        End If

    End Sub


    Private Sub chkHgtRestrict_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHgtRestrict.CheckedChanged

        ' Same -CInt conversion as the stabiliser flag; clearing the restriction also discards any
        ' found dipper pin height and puts StubStart back to dblStubMax.
        HgtRestrict = -CInt(chkHgtRestrict.Checked)
        If chkHgtRestrict.Checked = True Then
            chkHgtRestrict.Text = "Height Restriction"
            txtStubStartM.Visible = True
            lblStubStartM.Visible = True
        Else
            dipperheightfound = False
            lbldippinhgt.Text = "Max Dipper Ram Pin Height yet to be calculated"
            chkHgtRestrict.Text = "Height Restriction required?"
            txtStubStartM.Visible = False
            lblStubStartM.Visible = False
            StubStart = dblStubMax
        End If

    End Sub

#End Region

#Region " Display, slew range and safe arcs "

    ' *****************************************************************************
    ' Proc name : UpdateDisplay
    ' Parameters :
    ' Returns :  None 
    ' Desc: Display results on screen
    '
    ' *****************************************************************************
    Private Sub UpdateDisplay()
        ' The capacity block runs only for capacities below 99000. The lift is shown as OK only
        ' when the rating beats the total load and the top found equals dblHeightMax; the
        ' percentage is TargetLoad over the rating in kg, e.g. 2800 over 3.00 gives 93, which is
        ' above 90 and so triggers the authorisation warning, while 2700 gives 90 and does not.
        Dim ht As Double
        Dim num As Double

        If dataFoundAtLowestCapacity.capacity < 99000.0 Then

            colmarcwtout()

            If dataFoundAtLowestCapacity.pressureLtd = 1 Then

                updatecapacity()

                ' The asterisk marks a rating limited by hydraulic pressure rather than stability.
                lblRat.Text &= "*"
                LblNotOk.Visible = True
                LblNotOk.Text = "Hydraulics Lmtd"

            Else
                updatecapacity()

            End If
            ' get max highest lift point >  < highest reached lift point

            If Val(lblRat.Text) > Val(lblTotalLoad.Text) And planning.TopFound = dblHeightMax Then
                lblLiftOk.BackColor = Color.LimeGreen
                Try

                    ' Format with "00" rounds to a whole number, and that rounded text is parsed
                    ' back for the 90 test, so 90.4 shows as 90 and passes.
                    Dim strpercentage As String = Format(((planning.TargetLoad / (Val(lblRat.Text) * 1000)) * 100), "00")
                    lblLiftOk.Text = strpercentage & "%"
                    Double.TryParse(strpercentage, num)

                    If num > 90.0 Then
                        LblNotOk.Visible = True
                        LblNotOk.Text = "Authorisation Req"
                        lblLiftOk.BackColor = Color.Orange
                        planning.Info = "Available lift capacity is above the 90% threshold allowed by COP Standard."
                        frmMsg.Show(planning.Info, vbOKOnly, 20000, "Ok", "Cancel")

                        txtinfo.Text &= "Available lift capacity is above the 90% threshold allowed by COP" & planning.termstr

                    End If

                Catch

                End Try

            Else


                ' With the out-of-reach message already shown, that text replaces the
                ' out-of-capacity text.
                If (planning.heightOutOfReachMessageShown = True) Then
                    LblNotOk.Visible = True
                    LblNotOk.Text = Messages.dsOutOfReach
                Else
                    LblNotOk.Visible = True
                    LblNotOk.Text = "Out of Capacity"
                End If

            End If

        End If
        ht = dblCabHeight

        If (dwRoadDuty <> 1) Then

            ht = ht + dblYsRl - dblYs

        ElseIf (dwStabDuty = 1) Then

            ht = ht + dblYsStab - dblYs

        End If
        ' TopHighest is divided by 1000 and shown with two decimals, e.g. 4567 becomes "4.57".
        lblMaxHeight.Text = Format((planning.TopHighest / 1000.0), "0.00")

        txtinfo.Text &= "Machine Overall Max Height " & lblMaxHeight.Text & " m" & planning.termstr

    End Sub

    ' *****************************************************************************
    ' Proc name : ReflectSlewRange
    ' Parameters : slewMin (ByRef) - notional slew minimum
    '              slewMax (ByRef) - notional slew maximum
    ' Returns :  None 
    ' Desc: converts a calculated slew range to a display one
    ' *****************************************************************************
    Private Sub ReflectSlewRange(ByRef slewMin As Integer, ByRef slewMax As Integer)
        ' Each angle a becomes 180 - a, taken mod 360, and the two ends swap, so new max comes
        ' from old min and new min from old max, which keeps the clockwise order. E.g. 135..225
        ' becomes 315..45, and applying it again gives 135..225 back. 0..360 is returned untouched
        ' because mirroring it would collapse to 180..180.
        If ((slewMin = 0) AndAlso (slewMax = 360)) Then
            Return
        End If

        Dim temp As Integer = slewMin
        Dim temp2 As Integer = slewMax

        If temp <= 180 Then
            slewMax = 180 - temp
        Else
            slewMax = 540 - temp
        End If

        If temp2 > 180 Then
            slewMin = 540 - temp2
        Else
            slewMin = 180 - temp2
        End If
    End Sub

    ' *****************************************************************************
    ' Proc name : SetupSafeArcs
    ' Parameters : None
    ' Returns :  boolean - were arcs found?
    ' Desc: setup safe gn to rd arcs
    '
    ' *****************************************************************************
    Private Function SetupSafeArcs() As Boolean
        ' Clears both tables to -1, then looks from 270 through 629 for the first red slew,
        ' meaning Gn is False. From there it scans one full turn and records each green-to-red
        ' step as the last green angle in GntoRd and each red-to-green step as the first green
        ' angle in RdtoGn. E.g. with step 1 and green over 300..30, RdtoGn(0) is 300 and GntoRd(0)
        ' is 390, reduced to 30.
        Dim arcsFoundFlag As Boolean = False
        planning.StubStart = txtStub.Text

        'initialise GNRD tables
        Dim i As Integer = 0
        Do While i < 360
            GntoRd(i) = -1
            RdtoGn(i) = -1
            i = i + 1
        Loop

        ' DoEvents lets the form repaint before the slew scans.
        Application.DoEvents()

        'outer loop across entire machine slew range, find where next GnToRd and RdToGn combination occurs
        numberOfArcsFound = 0
        planning.Redfound = False
        Dim slew As Integer
        ' Slews 270 to 629 cover one full turn starting behind the machine; Gn is asked for angles
        ' above 360.
        For slew = 270 To 629 Step planning.dwStepped
            If Gn(slew) = False Then
                planning.Redfound = True
                Exit For
            End If
        Next slew

        'second loop up to next set-up before turnaround, until end of safe arc is found
        If (Redfound = True) Then

            For inner = slew To (slew + 359) Step planning.dwStepped
                If (Gn(inner) = True And Gn(inner + planning.dwStepped) = False) Then
                    planning.GntoRd(numberOfArcsFound) = inner
                End If

                If (Gn(inner) = False And Gn(inner + planning.dwStepped) = True) Then
                    planning.RdtoGn(numberOfArcsFound) = inner + planning.dwStepped
                End If

                ' Once both ends of the current arc are set, they are reduced to 0..359 and the
                ' index moves on; the next entries are still -1 from the reset, so a new pair can
                ' form.
                If (planning.GntoRd(numberOfArcsFound) <> (-1) And planning.RdtoGn(numberOfArcsFound) <> (-1)) Then
                    arcsFoundFlag = True
                    planning.GntoRd(numberOfArcsFound) = planning.GntoRd(numberOfArcsFound) Mod 360
                    planning.RdtoGn(numberOfArcsFound) = planning.RdtoGn(numberOfArcsFound) Mod 360
                    numberOfArcsFound = numberOfArcsFound + 1
                End If
            Next inner

        Else
            ' With no red found the whole circle is safe: the result is True with
            ' numberOfArcsFound left at 0. A scan that finds red but no complete arc returns
            ' False.
            arcsFoundFlag = True
        End If

        Return arcsFoundFlag
    End Function

    ' *****************************************************************************
    ' Proc name : ClearDataFoundAtLowestCapacity
    ' Parameters : none
    ' Returns :  none
    ' Desc: Clears the data found from the calculation procedure
    '
    ' *****************************************************************************
    Private Sub ClearDataFoundAtLowestCapacity()
        ' Dashes mark fields with no result while a new calculation is pending.
        txtSlew.Text = "--.--"
        txtRad.Text = "--.--"
        txtHgt.Text = "--.--"
        txtCant2.Text = "--.--"
        txtGrad2.Text = "--.--"
        txtStub.Text = "--.--"
        txtFore.Text = "--.--"
        txtDipp.Text = "--.--"
        txtJib.Text = "--.--"
    End Sub

    ' *****************************************************************************
    ' Proc name : DisplayDataFoundAtLowestCapacity
    ' Returns :  none
    ' Desc: Displays the data found from the calculation procedure
    '
    ' *****************************************************************************
    Private Sub DisplayDataFoundAtLowestCapacity()
        ' Radius and height are divided by 1000 and shown with one decimal, e.g. 6900 shows as
        ' 6.9. The fore box is filled only when dblMf is non-zero and the jib box only with the
        ' jib radio checked; otherwise each is disabled and keeps its previous text.
        txtSlew.Text = Format(dataFoundAtLowestCapacity.slew, "0")
        txtRad.Text = Format(dataFoundAtLowestCapacity.radius / 1000.0, "0.0")
        txtHgt.Text = Format(dataFoundAtLowestCapacity.height / 1000.0, "0.0")
        txtCant2.Text = Format(dataFoundAtLowestCapacity.cant, "0.0")
        txtGrad2.Text = Format(dataFoundAtLowestCapacity.grad, "0.0")
        txtStub.Text = Format(dataFoundAtLowestCapacity.stub, "0")

        If (dblMf <> 0) Then
            txtFore.Text = Format(dataFoundAtLowestCapacity.fore, "0")
            txtFore.Enabled = True
        Else
            txtFore.Enabled = False
        End If

        txtDipp.Text = Format(dataFoundAtLowestCapacity.dipp, "0")

        If radJib.Checked Then
            txtJib.Text = Format(dataFoundAtLowestCapacity.jib, "0")
            txtJib.Enabled = True
        Else
            txtJib.Enabled = False
        End If
    End Sub
#End Region

End Class
