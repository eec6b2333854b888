' Single or tandem lift on Form1 (Form1.OptionsAndEntries.vb), the COP008 target-load calculator
' (Cop008.vb) and the target load that the lift search takes from them (SetupTargetLoad).
<Collection("Program")>
Public Class TandemTests

    ''' <summary>A mouse click on a lift-type button, as the user makes it: checked, then MouseClick.</summary>
    Private Shared Sub ClickLiftType(ByVal btn As RadioButton)
        ' Checked is set and then the protected OnMouseClick is raised through reflection, which
        ' gives the two events of a real click in that order; PerformClick is not used.
        btn.Checked = True
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(btn, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>Starts the program and chooses tandem, not wireless, COP0008: the calculator opens.</summary>
    Private Shared Function StartWithCop008() As StartedProgram
        ' StartedProgram does not reset cop008shown, so it is set back to 0 here before each
        ' start.
        cop008shown = 0
        ' The first Msg box is answered No (not wireless) and the second Yes (COP0008), which
        ' opens the calculator.
        Dim p As New StartedProgram(replies:={DialogResult.No, DialogResult.Yes})
        ClickLiftType(p.Form.btntandem)
        Return p
    End Function

    Private Shared Function OpenCop008() As COP008
        ' Returns Nothing once the calculator has closed; SingleOrDefault throws if two are open
        ' at once.
        Return Application.OpenForms.OfType(Of COP008)().SingleOrDefault()
    End Function

    Private Shared Sub CloseCop008()
        ' The list is copied first because each Close takes a form out of OpenForms while the loop
        ' runs.
        For Each f In Application.OpenForms.OfType(Of COP008)().ToList()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub TandemNotWirelessWithCop0008OpensCop008AndLocksLiftType()
        Using p = StartWithCop008()
            Try
                Assert.NotNull(OpenCop008())
                Assert.True(OpenCop008().Visible)
                Assert.False(p.Form.btnsingle.Enabled)
                Assert.False(p.Form.btntandem.Enabled)
                Assert.True(TandemLiftRequired)
                Assert.False(OldStyleTandemLift)
            Finally
                ' Closed in Finally so that a failing assert leaves no calculator open for the
                ' next test in the collection.
                CloseCop008()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WirelessTandemIsPlannedAsASingleLift()
        ' Yes says the tandem is wireless, and OK answers the box that tells the user to plan a
        ' single lift.
        Using p As New StartedProgram(replies:={DialogResult.Yes, DialogResult.OK})
            ClickLiftType(p.Form.btntandem)
            Assert.Contains(p.Answers.Seen, Function(m) m.StartsWith("Plan as a single lift."))
            Assert.True(p.Form.btnsingle.Checked)
            Assert.False(TandemLiftRequired Or OldStyleTandemLift)
        End Using
    End Sub

    <Fact>
    Public Sub EvenLoadPutsItsTargetLoadInThePickLoad()
        Using p = StartWithCop008()
            Try
                Dim cop = OpenCop008()
                cop.loadkg.Text = "10"
                cop.attach.Text = "2"
                cop.btnCalc.PerformClick()
                ' The calculator's target load for these entries lands in Form1's pick-load box
                ' with two decimals.
                Assert.Equal("9.00", p.Form.txtPickLoad.Text)
            Finally
                CloseCop008()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UnevenLoadTakesOneAndAHalfTimesTheLargerShare()
        Using p = StartWithCop008()
            Try
                Dim cop = OpenCop008()
                ' With uneven ticked the two shares are used: the larger one, 8, times 1.5 gives
                ' 12.00.
                cop.uneven.Checked = True
                cop.load1.Text = "4"
                cop.load2.Text = "8"
                cop.btnCalc.PerformClick()
                Assert.Equal("12.00", p.Form.txtPickLoad.Text)
                ' Loads typed with their unit are read by their number, as the 40 t check reads them.
                cop.load1.Text = "4t"
                cop.load2.Text = "6 t"
                cop.btnCalc.PerformClick()
                ' Read as 4 and 6, the larger share, 6, times 1.5 gives 9.00.
                Assert.Equal("9.00", p.Form.txtPickLoad.Text)
            Finally
                CloseCop008()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EmptyLoadIsRefused()
        Using p = StartWithCop008()
            Try
                Dim cop = OpenCop008()
                Dim before = p.Form.txtPickLoad.Text
                cop.attach.Text = "2"
                cop.btnCalc.PerformClick()
                ' Only the attachment box is filled, so the missing load is refused with a Msg
                ' box, the pick load keeps its old text and no image can be copied.
                Assert.Contains("Please enter a load to be lifted", p.Answers.Seen)
                Assert.Equal(before, p.Form.txtPickLoad.Text)
                Assert.False(cop.btnClipImage.Enabled)
            Finally
                CloseCop008()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ExitFreesTheLiftTypeAndOffersTheCalculatorAgain()
        Using p = StartWithCop008()
            Try
                ' Exit closes the calculator and frees the lift type again, and the button that
                ' offers COP008 shows once more.
                OpenCop008().BtnExit.PerformClick()
                Assert.Null(OpenCop008())
                Assert.True(p.Form.btnsingle.Enabled)
                Assert.True(p.Form.btntandem.Enabled)
                Assert.True(p.Form.btncop008.Visible)
            Finally
                CloseCop008()
            End Try
        End Using
    End Sub

    ''' <summary>Types a lift of the given load at 5 m radius, 2 m height, slew 0-90 and presses Calculate.</summary>
    Private Shared Sub Calculate(ByVal f As Form1, ByVal load As String)
        ' Equal minimum and maximum radius and height make a single lift point at 5 m radius and 2
        ' m height.
        f.txtPickLoad.Text = load
        f.txtMinLiftRadius.Text = "5.00"
        f.txtMaxLiftRadius.Text = "5.00"
        f.txtHeightMin.Text = "2.00"
        f.txtHeightMax.Text = "2.00"
        f.txtSlewMin.Text = "0"
        f.txtSlewMax.Text = "90"
        f.btnCalc.PerformClick()
    End Sub

    <Fact>
    Public Sub SixtySixPercentDutyFailsALoadThatASingleLiftCarries()
        Using p As New StartedProgram()
            Calculate(p.Form, "1.20")
            ' The same 1.20 load passes as a single lift, which the green OK label shows.
            Assert.Equal(Color.LimeGreen, p.Form.lblLiftOk.BackColor)
        End Using
        ' Two No answers pick a tandem lift without wireless and without COP0008, the old-style
        ' tandem lift with the 66 percent duty of the test's name.
        Using p As New StartedProgram(replies:={DialogResult.No, DialogResult.No})
            ClickLiftType(p.Form.btntandem)
            Assert.True(OldStyleTandemLift)
            Calculate(p.Form, "1.20")
            Assert.True(p.Form.LblNotOk.Visible)
            Assert.Equal("Out of Capacity", p.Form.LblNotOk.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CopyImageLeavesAPictureOnTheClipboard()
        Using p = StartWithCop008()
            Try
                Dim cop = OpenCop008()
                cop.loadkg.Text = "10"
                cop.attach.Text = "2"
                cop.btnCalc.PerformClick()
                ' Clearing the clipboard first means an image can only come from the copy button.
                Clipboard.Clear()
                cop.btnClipImage.PerformClick()
                Assert.True(Clipboard.ContainsImage())
            Finally
                CloseCop008()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Form1CopyImageLeavesAPictureOnTheClipboard()
        Using p As New StartedProgram()
            ' Form1 copies its own image without any calculation being made first.
            Clipboard.Clear()
            p.Form.btnClipImage.PerformClick()
            Assert.True(Clipboard.ContainsImage())
        End Using
    End Sub

End Class
