' Virtual walls and the distance to the centre line: Calculate (btnCalc_Click) with the wall and
' centre-line boxes of Form1, through DistanceToCentreLineCalcs, wallcalcs and DoCounterweightCheck.
' The shipped machine's turret tail stands 2215 mm back and 1270 mm across (data.dat).
<Collection("Program")>
Public Class WallTests

    ' Ticks the wall restriction and one wall, enters the wall distance (and the other box), and
    ' presses Calculate.
    Private Shared Sub CalculateWithWall(form As Form1, leftWall As Boolean, wall As String, other As String)
        form.txtMaxLiftRadius.Text = "5.00"
        form.chkWallRestrict.Checked = True
        If leftWall Then
            form.chkwallleft.Checked = True
            form.txtSetLeftDistanceToCentre.Text = wall
            form.txtSetRightDistanceToCentre.Text = other
        Else
            form.chkwallright.Checked = True
            form.txtSetRightDistanceToCentre.Text = wall
            form.txtSetLeftDistanceToCentre.Text = other
        End If
        form.btnCalc.PerformClick()
    End Sub

    ' The lift at 5.00 m only: closer in, the load stands inside the tipping lines, where the
    ' shipped machine (user.dat's line method) rates 0 t, so the lowest capacity lies at radius 0.
    <Fact>
    Public Sub LeftWallFarEnoughCalculatesAndReportsTheDistanceToTheCentreLine()
        Using program As New StartedProgram()
            program.Form.txtMinLiftRadius.Text = "5.00"
            CalculateWithWall(program.Form, True, "3.00", "135")
            Assert.True(CalculationDone)
            Assert.NotEqual("Wall Hit By CW", program.Form.LblNotOk.Text)
            Assert.True(Val(program.Form.txtwallcl.Text) > 0, program.Form.txtwallcl.Text)
            Assert.Equal(program.Form.txtwallcl.Text, program.Form.lblMaxLeftDistanceToCL.Text)
        End Using
    End Sub

    ' At 2.22 m the tail corner passes the wall 31° off the end line; 150° is the last slew clear
    ' of it, and with it Calculate runs.
    <Fact>
    Public Sub WallInTheCounterweightsSwingStopsWithTheSlewAngleToUse()
        Using program As New StartedProgram()
            CalculateWithWall(program.Form, True, "2.22", "135")
            Assert.False(CalculationDone)
            Assert.Equal("Wall Hit By CW", program.Form.LblNotOk.Text)
            Assert.Contains(program.Answers.Seen, Function(m) m.StartsWith("Use Slew angle 150 "))
            program.Form.txtSetRightDistanceToCentre.Text = "150"
            program.Form.btnCalc.PerformClick()
            Assert.True(CalculationDone)
        End Using
    End Sub

    <Fact>
    Public Sub WallCloserThanTheCabIsTooClose()
        Using program As New StartedProgram()
            CalculateWithWall(program.Form, True, "1.20", "135")
            Assert.False(CalculationDone)
            Assert.Equal("Wall Too Close", program.Form.LblNotOk.Text)
            Assert.Contains(program.Answers.Seen, Function(m) m.StartsWith("Virtual Wall distance is smaller than Cab"))
        End Using
    End Sub

    <Fact>
    Public Sub DistanceToCentreWithNeitherSideTickedAsksForOne()
        Using program As New StartedProgram()
            program.Form.chkSetDistanceToCentre.Checked = True
            program.Form.btnCalc.PerformClick()
            Assert.False(CalculationDone)
            Assert.Contains("Please enter distance from centre line, left and/or right", program.Answers.Seen)
        End Using
    End Sub

    ' Without walls the ticked distance bounds the slew range: 2.00 m at 5.00 m radius reaches the
    ' distance at asin 0.4, 23.6° left of 180.
    <Fact>
    Public Sub LeftDistanceToCentreBoundsTheSlewRange()
        Using program As New StartedProgram()
            program.Form.txtMaxLiftRadius.Text = "5.00"
            program.Form.chkSetDistanceToCentre.Checked = True
            program.Form.chkleft.Checked = True
            program.Form.txtSetLeftDistanceToCentre.Text = "2.00"
            program.Form.btnCalc.PerformClick()
            Assert.Equal("90", program.Form.txtSlewMin.Text)
            Assert.Equal("204", program.Form.txtSlewMax.Text)
            Assert.True(CalculationDone)
        End Using
    End Sub

    ' With the left wall only, the right box holds the right slew angle; none at all is refused like
    ' one under 90, before any calculation.
    <Fact>
    Public Sub AnEmptyRightSlewAngleIsRefused()
        Using program As New StartedProgram()
            CalculateWithWall(program.Form, True, "3.00", "")
            Assert.False(CalculationDone)
            Assert.Contains("Please enter a Right Slew angle of 90 degrees or more", program.Answers.Seen)
        End Using
    End Sub

    ' Slewing left swings the tail into a right wall; over the front end the slew range lies round
    ' 0/360, so the angle to use is read from 0 (the right slew box holds 45 after the swap).
    <Fact>
    Public Sub TheSlewAngleToUseFollowsTheWallSideAndTheEnd()
        Using program As New StartedProgram()
            CalculateWithWall(program.Form, False, "2.22", "225")
            Assert.Contains(program.Answers.Seen, Function(m) m.StartsWith("Use Slew angle 210 "))
        End Using
        Try
            Using program As New StartedProgram()
                program.Form.chkWallRestrict.Checked = True
                program.Form.chkwallleft.Checked = True
                program.Form.btnSwapEnd.PerformClick()
                Assert.Equal("45", program.Form.txtSetRightDistanceToCentre.Text)
                CalculateWithWall(program.Form, True, "2.22", "45")
                Assert.Equal("Wall Hit By CW", program.Form.LblNotOk.Text)
                Assert.Contains(program.Answers.Seen, Function(m) m.StartsWith("Use Slew angle 30 "))
            End Using
        Finally
            endswapped = 0
        End Try
    End Sub

    ' Over the front end a left wall out of reach leaves the left side open, down to 270.
    <Fact>
    Public Sub AWallOutOfReachLeavesItsSideOpen()
        Try
            Using program As New StartedProgram()
                program.Form.chkWallRestrict.Checked = True
                program.Form.chkwallleft.Checked = True
                program.Form.btnSwapEnd.PerformClick()
                CalculateWithWall(program.Form, True, "9.00", "45")
                Assert.Equal("270", program.Form.txtSlewMin.Text)
            End Using
        Finally
            endswapped = 0
        End Try
    End Sub

    ' Retracted, the tail is shorter by dblTailMax - dblTailMaxRet and clears the wall further round.
    <Fact>
    Public Sub RetractedCounterweightSwingsShorter()
        Dim tailMax = dblTailMax, tailMaxRet = dblTailMaxRet
        Try
            Using program As New StartedProgram()
                dblTailMax = 1000
                dblTailMaxRet = 500
                program.Form.chkCwtOut.Checked = True
                CalculateWithWall(program.Form, True, "2.00", "135")
                program.Form.chkCwtOut.Checked = False
                program.Form.btnCalc.PerformClick()
                Assert.Equal({"Use Slew angle 159", "Use Slew angle 147"},
                             program.Answers.Seen.Where(Function(m) m.StartsWith("Use Slew angle")).Select(Function(m) m.Substring(0, 18)).ToArray())
            End Using
        Finally
            dblTailMax = tailMax
            dblTailMaxRet = tailMaxRet
        End Try
    End Sub

End Class
