' Calculate (btnCalc_Click, Form1.DisplayAndButtons.vb) and the lift search behind it
' (Form1.Calculate.vb), on the machine of the shipped data files, through Form1 as the program
' starts it.
<Collection("Program")>
Public Class CalculateTests

    ''' <summary>Types the lift into the form as a user does and presses Calculate.</summary>
    Private Shared Sub Calculate(f As Form1, load As String, radius As String, height As String, Optional slewMin As String = Nothing, Optional slewMax As String = Nothing)
        f.txtPickLoad.Text = load
        f.txtMinLiftRadius.Text = radius
        f.txtMaxLiftRadius.Text = radius
        f.txtHeightMin.Text = height
        f.txtHeightMax.Text = height
        If slewMin IsNot Nothing Then f.txtSlewMin.Text = slewMin
        If slewMax IsNot Nothing Then f.txtSlewMax.Text = slewMax
        f.btnCalc.PerformClick()
    End Sub

    <Fact>
    Public Sub LiftInReachShowsCapacityPercentageArcsAndReport()
        Using p As New StartedProgram()
            Dim f = p.Form
            Calculate(f, "1.00", "5.00", "2.00", "0", "90")
            Assert.Matches("^\d+\.\d\d$", f.lblRat.Text)
            Assert.Matches("^\d+%$", f.lblLiftOk.Text)
            Assert.Contains(f.lblLiftOk.BackColor, {Color.LimeGreen, Color.Orange})
            Assert.Equal("LIFT OK AT", f.Label70.Text)
            Assert.True(f.Label70.Visible)
            Assert.Contains("Safe arc", f.lblArcTop.Text & f.lblArcBot.Text)
            Assert.Contains("Rated Min. Capacity " & f.lblRat.Text & " t", txtResult1)
            Assert.Contains("Min available capacity in lift range " & f.lblRat.Text, f.txtinfo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HeavierLoadOnTheSameLiftIsNotOk()
        Using p As New StartedProgram()
            Dim f = p.Form
            Calculate(f, "1.00", "5.00", "2.00", "0", "90")
            Assert.False(f.LblNotOk.Visible)
            Calculate(f, "9.00", "5.00", "2.00", "0", "90")
            Assert.Equal("Out of Capacity", f.LblNotOk.Text)
            Assert.True(f.LblNotOk.Visible)
            Assert.Equal("−−%", f.lblLiftOk.Text)
            Assert.True(f.Label20.Visible)
            ' A load typed with a thousands separator is read whole when the box is left.
            f.txtPickLoad.Focus()
            f.txtPickLoad.Text = "1,000"
            f.btnCalc.Focus()
            Assert.Equal("1000.00", f.txtPickLoad.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RadiusPastTheMachinesReachSaysPastMaxReach()
        Using p As New StartedProgram()
            Dim f = p.Form
            Calculate(f, "1.00", "20.00", "2.00")
            Assert.Equal("Past Max Reach", f.LblNotOk.Text)
            Assert.Contains(p.Answers.Seen, Function(m) m.StartsWith("Max Lift Radius exceeds machines reach of"))
            Assert.Equal("-.--", f.lblRat.Text)
        End Using
    End Sub

    ' A short tipping file for the retracted counterweight is cleared on its own: the next Calculate,
    ' on the standard tables, rates the lift from TIPPING.CSV and leaves that file as it was.
    <Fact>
    Public Sub AShortTippingFileSpoilsNoOtherTable()
        Using p As New StartedProgram(), folder As New TempDataFolder()
            For Each stored In Directory.GetFiles(StartedProgram.ProgramFolder, "*.dat").Concat(Directory.GetFiles(StartedProgram.ProgramFolder, "*.CSV"))
                File.Copy(stored, IO.Path.Combine(folder.Path, IO.Path.GetFileName(stored)))
            Next
            Dim alt = IO.Path.Combine(folder.Path, "TIPPALT.CSV"), tipping = IO.Path.Combine(folder.Path, "TIPPING.CSV")
            File.WriteAllLines(alt, File.ReadAllLines(alt).Take(20))
            Dim before = File.ReadAllText(tipping)
            p.Form.chkCwtOut.Checked = True
            Calculate(p.Form, "1.00", "5.00", "2.00", "0", "90")
            p.Form.chkCwtOut.Checked = False
            Calculate(p.Form, "1.00", "5.00", "2.00", "0", "90")
            Assert.Equal(before, File.ReadAllText(tipping))
            Assert.Equal("LIFT OK AT", p.Form.Label70.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyOrNonNumericRadiusOrHeightIsRefused()
        Using p As New StartedProgram()
            Dim f = p.Form
            ' Pressed with the box emptied but never left, Calculate refuses it too, and the result
            ' buttons work again.
            f.txtMaxLiftRadius.Text = ""
            f.btnCalc.PerformClick()
            Assert.True(f.btnViewMachine.Enabled)
            f.txtMaxLiftRadius.Focus()
            f.txtMaxLiftRadius.Text = ""
            f.btnCalc.Focus()
            Assert.Equal({"Invalid Maximum Radius Value", "Invalid Maximum Radius Value"}, p.Answers.Seen)
            Assert.Equal("", f.txtMaxLiftRadius.Text)
            f.txtMaxLiftRadius.Text = "5"
            f.txtHeightMax.Focus()
            f.txtHeightMax.Text = "two"
            f.btnCalc.Focus()
            Assert.Equal({"Invalid Maximum Radius Value", "Invalid Maximum Radius Value", "Invalid Maximum Height Value"}, p.Answers.Seen)
            Assert.Equal("two", f.txtHeightMax.Text)
            Assert.Equal("5.00", f.txtMaxLiftRadius.Text)
        End Using
    End Sub

    ' A refusal box answered after a click moved the focus: the button pressed lets the mouse go,
    ' so the next click reaches the control under it (under Mono it kept the capture).
    <Fact>
    Public Sub AfterARefusalBoxTheButtonPressedLetsTheMouseGo()
        Using p As New StartedProgram()
            Dim f = p.Form
            f.txtPickLoad.Focus()
            f.txtPickLoad.Text = ""
            Dim press = Message.Create(f.btnCalc.Handle, &H201, New IntPtr(1), New IntPtr(&H50005))
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.btnCalc, {press})
            Assert.Equal({"Invalid Target Load Value"}, p.Answers.Seen)
            Application.DoEvents()
            Assert.False(f.btnCalc.Capture)
        End Using
    End Sub

    ' The safe arcs follow the verdict: a lift that is OK at every slew of the range is one safe arc,
    ' even where some points of the radius and height range are out of reach.
    <Fact>
    Public Sub SafeArcsAgreeWithTheLiftVerdict()
        Using p As New StartedProgram()
            Dim f = p.Form
            f.radJib.Checked = True
            f.txtPickLoad.Text = "1.50"
            f.txtMinLiftRadius.Text = "3.00"
            f.txtMaxLiftRadius.Text = "5.00"
            f.txtHeightMin.Text = "0.00"
            f.txtHeightMax.Text = "3.00"
            f.btnCalc.PerformClick()
            Assert.Equal(Color.LimeGreen, f.lblLiftOk.BackColor)
            Assert.Contains("Safe arc 135 - 225", f.lblArcTop.Text & f.lblArcBot.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SlewRangeButtonsChangeTheRangeTheNextCalculateUses()
        Using p As New StartedProgram()
            Dim f = p.Form
            f.btnToggleSlewRange.PerformClick()
            Calculate(f, "1.00", "5.00", "2.00")
            Assert.Equal({315, 45}, {dwSlewMin, dwSlewMax})
            Assert.True(Val(f.txtSlew.Text) >= 315 Or Val(f.txtSlew.Text) <= 45)
            f.btnFullCircle.PerformClick()
            Calculate(f, "1.00", "5.00", "2.00")
            Assert.Equal({0, 360}, {dwSlewMin, dwSlewMax})
            f.btnFullCircle.PerformClick()
            Calculate(f, "1.00", "5.00", "2.00")
            Assert.Equal({135, 225}, {dwSlewMin, dwSlewMax})
            ' Set-distance mode, left again, brings back the 90° sector, and full circle is one click away.
            f.btnFullCircle.PerformClick()
            f.chkSetDistanceToCentre.Checked = True
            f.chkSetDistanceToCentre.Checked = False
            f.btnFullCircle.PerformClick()
            Assert.Equal({"0", "360"}, {f.txtSlewMin.Text, f.txtSlewMax.Text})
        End Using
    End Sub

    <Fact>
    Public Sub PicturesShowTheResultBySlewAndTheRailCant()
        Using p As New StartedProgram()
            Dim f = p.Form
            f.btnCantDn.Checked = True
            Calculate(f, "1.00", "5.00", "2.00", "240", "300")
            Dim pic = Snap(f.picResult)
            Dim at = Function(slew As Double) pic.GetPixel(CInt(pic.Width / 2 + 100 * Math.Sin(slew * Math.PI / 180)), CInt(pic.Height / 2 - 100 * Math.Cos(slew * Math.PI / 180))).ToArgb()
            Assert.Equal(Color.LimeGreen.ToArgb(), at(245))
            Assert.Equal(Color.Orange.ToArgb(), at(270))
            Assert.Equal(Color.White.ToArgb(), at(90))
            Dim rail = Snap(f.picRailCant)
            Dim railY = Function(x As Integer) Enumerable.Range(0, rail.Height).First(Function(y) rail.GetPixel(x, y).GetBrightness() < 0.5)
            Assert.True(railY(80) > railY(20))
            f.btnCantUp.Checked = True
            rail = Snap(f.picRailCant)
            Assert.True(railY(80) < railY(20))
        End Using
    End Sub

    Private Shared Function Snap(c As Control) As Bitmap
        Dim bmp As New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(bmp, New Rectangle(0, 0, c.Width, c.Height))
        Return bmp
    End Function

    ' Reach: the posture kept for the lowest capacity puts the lift point on the lift asked for,
    ' inside the arm's limits; a height above the arm's reach at that radius is out of reach.
    <Fact>
    Public Sub LiftPointIsPutOnTheLiftAskedForAndOutOfReachIsSaid()
        Using p As New StartedProgram()
            Dim f = p.Form
            Calculate(f, "1.00", "6.00", "1.50", "0", "90")
            With f.dataFoundAtLowestCapacity
                SetAGlobs(.stub, .fore, .dipp)
            End With
            DoArm()
            Assert.InRange(dblRadiusHook, 5980, 6020)
            Assert.InRange(dblHeightHook, 1480, 1520)
            Assert.InRange(dblFPreBoomA, dblStubMin, dblStubMax)
            Assert.InRange(IncludedAngles(1), dblForeMin, dblForeMax)
            Assert.InRange(IncludedAngles(2), dblDipperMin, dblDipperMax)

            Calculate(f, "1.00", "5.00", "9.50", "0", "90")
            Assert.Equal(Messages.dsOutOfReach, f.LblNotOk.Text)
            Assert.Equal("-.--", f.lblRat.Text)
        End Using
    End Sub

    ' Four-boom option: with the jib fitted and "jib horizontal" chosen, the kept posture holds the
    ' jib level and still puts its end on the lift asked for.
    <Fact>
    Public Sub JibHorizontalOptionKeepsTheJibLevelOnTheLift()
        Using p As New StartedProgram()
            Dim f = p.Form
            f.radJib.Checked = True
            fourboomCalcOpt = eCalcOptions.jibhoriz
            Try
                Calculate(f, "0.50", "6.00", "1.50", "0", "90")
                With f.dataFoundAtLowestCapacity
                    Assert.Equal(0.0, .jib)
                    SetAGlobs(.stub, .fore, .dipp, .jib)
                End With
                DoArm()
                Assert.InRange(dblRadiusHook, 5980, 6020)
                Assert.InRange(dblHeightHook, 1480, 1520)
            Finally
                fourboomCalcOpt = eCalcOptions.full
            End Try
        End Using
    End Sub

    ' The load chart's points: at each radius the highest and lowest heights the search reaches.
    <Fact>
    Public Sub ReachablePointsAtASlewBoundTheLiftsThatCanBeMade()
        Using p As New StartedProgram()
            Dim f = p.Form
            Dim highest As New List(Of ReachableLiftPoint), lowest As New List(Of ReachableLiftPoint)
            Calculate(f, "1.00", "5.00", "2.00", "90", "90")
            f.FindHighestReachablePointsAtSlewAngle(90, highest)
            f.FindLowestReachablePointsAtSlewAngle(90, lowest)
            Assert.Equal(highest.Select(Function(pt) pt.radius), lowest.Select(Function(pt) pt.radius))
            Assert.All(highest.Zip(lowest, Function(h, l) h.height - l.height), Sub(d) Assert.True(d >= 0))
            Dim at5 = highest.Single(Function(pt) pt.radius = 5)
            Calculate(f, "1.00", "5.00", Format(at5.height, "0.00"), "90", "90")
            Assert.Equal(Format(at5.rci, "0.00"), f.lblRat.Text)
            Calculate(f, "1.00", "5.00", Format(at5.height + 0.25, "0.00"), "90", "90")
            Assert.Equal(Messages.dsOutOfReach, f.LblNotOk.Text)
        End Using
    End Sub

    ' Tipping capacity: less further out, less over the side than over the end, more with the
    ' counterweight out (the alternate tables).
    <Fact>
    Public Sub CapacityFallsWithRadiusAndOverTheSide()
        Using p As New StartedProgram()
            Dim f = p.Form
            Calculate(f, "1.00", "4.00", "1.00", "80", "100")
            Dim near = Val(f.lblRat.Text)
            Calculate(f, "1.00", "7.00", "1.00", "80", "100")
            Dim far = Val(f.lblRat.Text)
            Calculate(f, "1.00", "7.00", "1.00", "170", "190")
            Dim overEnd = Val(f.lblRat.Text)
            Assert.True(near > far, near & " at 4 m, " & far & " at 7 m")
            Assert.True(overEnd > far, overEnd & " over the end, " & far & " over the side")
            Assert.InRange(Val(f.txtSlew.Text), 170, 190)
            f.chkCwtOut.Checked = True
            Calculate(f, "1.00", "7.00", "1.00", "80", "100")
            Assert.True(Val(f.lblRat.Text) > far, f.lblRat.Text & " with the counterweight out, " & far & " in")
            Assert.Contains("Counterweight Extended", f.txtinfo.Text)
        End Using
    End Sub

    ' Backwards stability: with the cant down, slewing round the high side lowers the stub, and
    ' where no lower posture reaches the lift that part of the range is lost; with the cant up it is not.
    <Fact>
    Public Sub BackwardsStabilityCutsFollowTheCant()
        Using p As New StartedProgram()
            Dim f = p.Form
            f.btnCantDn.Checked = True
            Calculate(f, "1.00", "5.00", "2.00", "240", "300")
            Assert.Equal("YES", f.lblBackRestrict.Text)
            Assert.Contains(bsslewmin + 180 & "° to " & bsslewmax + 180 & "°", f.Label14.Text)
            Assert.DoesNotContain("from 240° clockwise to 300°", f.txtSafeArcs.Text)
            f.btnCantUp.Checked = True
            Calculate(f, "1.00", "5.00", "2.00", "240", "300")
            Assert.Equal("NO", f.lblBackRestrict.Text)
        End Using
    End Sub

End Class
