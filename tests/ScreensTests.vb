' The other screens and commands: machine view, extra info, max height, clipboard, guide,
' load chart, boom angles, backwards stability settings, system errors, turret limits.
<Collection("Program")>
Public Class ScreensTests

    ''' <summary>
    ''' Answers OK to the modal boxes other than Msg (DoButton's entry box, MessageBox), typing the
    ''' given entries in turn into a box that asks for one, and counts the boxes answered.
    ''' </summary>
    Private Class BoxAnswers
        Implements IDisposable
        ''' <summary>
        ''' Entries are typed in order, one for each box that has a text box; once the queue is
        ''' empty, later boxes are still answered OK with their text left as it is.
        ''' </summary>
        Private ReadOnly entries As New Queue(Of String)
        ''' <summary>
        ''' A WinForms timer ticks on the UI thread, even inside a ShowDialog loop, so it can answer
        ''' a box while the code that opened it waits.
        ''' </summary>
        Private WithEvents poll As New Timer With {.Interval = 50}
        ''' <summary>
        ''' Counts every box answered, whether or not it received an entry.
        ''' </summary>
        Public Answered As Integer

        Public Sub New(ParamArray typed As String())
            For Each t In typed
                entries.Enqueue(t)
            Next
            ' Polling starts in the constructor, so the helper has to exist before the action that
            ' opens a box.
            poll.Start()
        End Sub

        Private Sub poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
            ' ToList takes a copy, because setting DialogResult closes the form and changes
            ' OpenForms.
            For Each f In Application.OpenForms.OfType(Of Form)().ToList()
                ' Only visible modal forms are answered, and Msg forms are left alone.
                If f.Visible AndAlso f.Modal AndAlso Not TypeOf f Is Msg Then
                    ' Only a TextBox sitting directly in the form's Controls is found; one nested
                    ' inside a panel would be missed.
                    Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                    If box IsNot Nothing AndAlso entries.Count > 0 Then box.Text = entries.Dequeue()
                    Answered += 1
                    ' On a modal form, setting DialogResult closes it and makes ShowDialog return
                    ' OK.
                    f.DialogResult = DialogResult.OK
                End If
            Next
        End Sub

        ''' <summary>
        ''' Stopping the timer here keeps it from answering the boxes of later tests.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            poll.Stop()
            poll.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' The minimum and maximum are equal, which gives a single lift point of 1.0 at radius 5 and
    ''' height 2; the slew range stays as the form holds it.
    ''' </summary>
    Private Shared Sub Calculate(f As Form1)
        f.txtPickLoad.Text = "1.0"
        f.txtMinLiftRadius.Text = "5"
        f.txtMaxLiftRadius.Text = "5"
        f.txtHeightMin.Text = "2"
        f.txtHeightMax.Text = "2"
        f.btnCalc.PerformClick()
    End Sub

    ''' <summary>The number before the last word, e.g. 5 in "Bucket Pin radius is 5 metres".</summary>
    Private Shared Function Figure(text As String) As Double
        ' After splitting on spaces and reversing, the last word is at index 0 and the number
        ' before it at index 1. For "Bucket Pin radius is 5 metres" the reversed words are metres,
        ' 5, is, so Val gives 5.
        Return Val(text.Split(" "c).Reverse().ElementAt(1))
    End Function

    <Fact>
    Public Sub ViewMachineAfterCalculateShowsTheSideViewAndClosingReturnsToForm1()
        Using p As New StartedProgram()
            Calculate(p.Form)
            p.Form.btnViewMachine.PerformClick()
            Dim m = Application.OpenForms.OfType(Of Machine)().Single()
            Assert.True(m.Visible)
            ' The lift point of the side view stands at the radius and height of the result.
            Assert.Equal(5.0, Figure(m.lblLPRadius.Text), 1)
            Assert.Equal(2.0, Figure(m.lblLPHeight.Text), 1)
            m.Close()
            Assert.Empty(Application.OpenForms.OfType(Of Machine)())
            Assert.True(p.Form.Visible)
            ' Closing the side view returns to the very same Form1 instance, not a new one.
            Assert.Same(p.Form, Application.OpenForms.OfType(Of Form1)().Single())
        End Using
    End Sub

    <Fact>
    Public Sub AdditionalInfoSwapsThePanelsAndBack()
        Using p As New StartedProgram()
            Dim f = p.Form
            f.btnAdditionalInfo.PerformClick()
            Assert.True(f.pnlinfo.Visible)
            Assert.False(f.pnlArcs.Visible)
            Assert.Equal("Hide Additional Info", f.btnAdditionalInfo.Text)
            f.btnAdditionalInfo.PerformClick()
            Assert.False(f.pnlinfo.Visible)
            Assert.True(f.pnlArcs.Visible)
            Assert.Equal("Show Additional Info", f.btnAdditionalInfo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GetMaxHeightOffersAHeightAndOnYesPutsItInTheMaxHeightBox()
        ' The replies answer the program's questions in order: Yes accepts the offered height, and
        ' No declines setting the minimum height as well.
        Using p As New StartedProgram(replies:={DialogResult.Yes, DialogResult.No})
            Dim f = p.Form
            f.txtMaxLiftRadius.Text = "6"
            f.BtnGetMaxHeight.PerformClick()
            Dim offer = p.Answers.Seen(0)
            Assert.StartsWith("Max height of ", offer)
            Assert.Contains("achieveable at radius 6m", offer)
            ' Val reads the number right after the prefix and stops at the first character that
            ' cannot be part of a number.
            Dim height = Val(offer.Substring("Max height of ".Length))
            Assert.True(height > 0)
            Assert.Equal(height, Val(f.txtHeightMax.Text))
            Assert.StartsWith("Would you also like to set the Min Lift Height", p.Answers.Seen(1))
            Assert.Equal("0.00", f.txtHeightMin.Text)
        End Using
        ' Declined, the offer still gives View Machine back.
        Using p As New StartedProgram(replies:={DialogResult.No})
            p.Form.BtnGetMaxHeight.PerformClick()
            Assert.True(p.Form.btnViewMachine.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CopyTextSaysThereIsNoResultBeforeCalculateAndLeavesTheReportAfter()
        Using p As New StartedProgram()
            ' Clearing the shared report ensures that the first copy finds no result, whatever
            ' earlier tests left behind.
            txtResult1 = Nothing
            p.Form.btnClipText.PerformClick()
            Assert.Equal("Could not copy to clipboard as no result from CALCULATE", p.Answers.Seen.Last())
            Calculate(p.Form)
            p.Form.btnClipText.PerformClick()
            Assert.StartsWith("Result text has been saved to clipboard", p.Answers.Seen.Last())
            Assert.Contains("Rated Min. Capacity " & p.Form.lblRat.Text & " t", Clipboard.GetText())
            ' The clipboard must hold exactly the report text.
            Assert.Equal(txtResult1, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub ManualButtonStartsTheGuide()
        Dim guide = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NORVINIX Capacity Planner guide.pdf")
        Assert.True(File.Exists(guide))
        Using p As New StartedProgram(), boxes As New BoxAnswers()
            ' helpProcess is shared, so it is cleared first to show that the click itself set it.
            helpProcess = Nothing
            p.Form.btnHelp.PerformClick()
            ' No answered box means the guide was started without any box being raised.
            Assert.Equal(0, boxes.Answered)
            Assert.NotNull(helpProcess)
            ' The reader that xdg-open starts has the guide open; the test closes it again.
            Dim readers As New List(Of Integer)
            ' The reader starts in another process, so /proc is polled for up to 20 seconds.
            Dim until = Date.Now.AddSeconds(20)
            Do While readers.Count = 0 AndAlso Date.Now < until
                Threading.Thread.Sleep(100)
                ' Only the numeric entries of /proc are processes. Their cmdline separates
                ' arguments with NUL characters, which are replaced by spaces so that a substring
                ' match works.
                For Each d In Directory.GetDirectories("/proc").Where(Function(x) Char.IsDigit(IO.Path.GetFileName(x)(0)))
                    Dim cmd = ""
                    Try
                        cmd = File.ReadAllText(d & "/cmdline").Replace(ChrW(0), " ")
                    Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                    End Try
                    ' The launcher's own command line also names the guide, so it is excluded, and
                    ' only the programs that opened the file are collected.
                    If cmd.Contains(guide) AndAlso Not cmd.Contains("xdg-open") Then readers.Add(CInt(IO.Path.GetFileName(d)))
                Next
            Loop
            For Each pid In readers
                ' The readers are killed so that no window outlasts the test.
                Process.GetProcessById(pid).Kill()
            Next
            helpProcess = Nothing
            Assert.NotEmpty(readers)
        End Using
    End Sub

    ' The logo, as big as the designer sets it, hands the vendor's address to the desktop's opener
    ' (xdg-open, which gives it to $BROWSER here).
    <Fact>
    Public Sub LogoClickOpensTheVendorAddress()
        ' A GUID in the folder name keeps repeated or parallel runs apart.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "melvivik-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim browser = IO.Path.Combine(folder, "browser"), opened = IO.Path.Combine(folder, "opened")
        ' A shell script stands in as the browser and writes its first argument to a file, so the
        ' test can read which address was handed over.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & opened & "'" & vbLf)
        ' The opener can run the script only once it is executable.
        Process.Start("chmod", "+x '" & browser & "'").WaitForExit()
        ' The environment is process-wide, so the old BROWSER value is kept and restored in
        ' Finally.
        Dim oldBrowser = Environment.GetEnvironmentVariable("BROWSER")
        Environment.SetEnvironmentVariable("BROWSER", browser)
        Try
            Using p As New StartedProgram()
                Assert.Equal(New Size(108, 36), p.Form.PictureBox1.Size)
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.Form.PictureBox1, {EventArgs.Empty})
                Dim until = Date.Now.AddSeconds(20)
                ' The script runs in another process, so its output file is awaited for up to 20
                ' seconds.
                Do Until File.Exists(opened) OrElse Date.Now > until
                    Threading.Thread.Sleep(100)
                Loop
                Assert.Equal("http://www.machine-vendor.example", File.ReadAllText(opened).Trim())
            End Using
        Finally
            Environment.SetEnvironmentVariable("BROWSER", oldBrowser)
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub LoadChartShownDirectlyDrawsTwoSeriesForSlew0And90()
        ' The chart form is created directly, not through Form1, and Show draws it for the slew
        ' angle typed beforehand.
        Using p As New StartedProgram(), chart As New LoadChart()
            chart.txtSlewAngle.Text = "0"
            chart.Show()
            AssertHighestOverLowest(chart, "0")
            chart.txtSlewAngle.Text = "90"
            chart.btnDrawLoadChart.PerformClick()
            AssertHighestOverLowest(chart, "90")
        End Using
    End Sub

    Private Shared Sub AssertHighestOverLowest(chart As LoadChart, slew As String)
        Dim series = chart.Chart1.Series
        Assert.Equal({"Highest Reachable @ " & slew, "Lowest Reachable @ " & slew}, series.Select(Function(s) s.Name))
        Assert.NotEmpty(series(0).Points)
        For Each top In series(0).Points
            ' Single requires exactly one lowest point at each radius of the highest series, so
            ' the two series must share their radii.
            Dim bottom = series(1).Points.Single(Function(b) b.XValue = top.XValue)
            Assert.True(top.YValues(0) >= bottom.YValues(0))
        Next
    End Sub

    <Fact>
    Public Sub BoomAnglesSavesAChangedAngleIntoDataDatAndReadsItBack()
        Using p As New StartedProgram(), boxes As New BoxAnswers()
            ' The shipped bytes are kept and written back in Finally, so that later tests read the
            ' original angles.
            Dim dataFile = IO.Path.Combine(strDir, "data.dat")
            Dim shipped = File.ReadAllBytes(dataFile)
            Try
                Using angles As New BoomAngles()
                    angles.Show()
                    ' The form shows the stub's maximum angle with one decimal place.
                    Assert.Equal(Format(dblStubMax, "0.0"), angles.txtStubMax.Text)
                    angles.txtStubMax.Text = "65.0"
                    angles.btnSave.PerformClick()
                End Using
                ' Saving raises exactly one box, which BoxAnswers answers.
                Assert.Equal(1, boxes.Answered)
                ' The value is written as 65 followed by spaces and a commented name.
                Assert.Contains("65   ' dblStubMax", File.ReadAllText(dataFile))
                ' Zeroing the shared value before DataFileRead shows that the 65 comes from the
                ' file.
                dblStubMax = 0
                DataFileRead()
                Assert.Equal(65.0, dblStubMax)
                Using angles As New BoomAngles()
                    angles.Show()
                    Assert.Equal("65.0", angles.txtStubMax.Text)
                End Using
            Finally
                File.WriteAllBytes(dataFile, shipped)
                ' Rereading the restored file resets the shared angles.
                DataFileRead()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CBstabSettingsShowsItsSettingsOverForm1AndReadsTheValuesOfBackingCsv()
        ' Lines starting with an apostrophe are comments, and lines without a comma are not rows,
        ' so rows(1) is the second data row.
        Dim rows = File.ReadAllLines(IO.Path.Combine(strDir, "BACKING.CSV")).Where(Function(l) Not l.StartsWith("'") AndAlso l.Contains(",")).ToList()
        Dim second = rows(1).Split(","c)
        Using p As New StartedProgram(), settings As New CBstabSettings()
            settings.Show()
            ' A few rounds of message pumping let the form's load and placement run before its
            ' location is checked.
            For i = 1 To 10
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Next
            ' The settings form opens at Form1's location.
            Assert.Equal(p.Form.Location, settings.Location)
            Assert.Equal(Format(dwBStabDutyPerCent, "0") & "%", settings.lblCBMinimum.Text)
            Assert.False(settings.chkCalcBStab.Checked)
            ' A fresh, empty entry in slot (0, 0, 1) makes the checks below show that the click
            ' read the table.
            BackingCRl(0, 0, 1) = New BackingCS
            ' Ticking the box switches the calculation on and reads the backing table.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(settings.chkCalcBStab, {EventArgs.Empty})
            Try
                Assert.Equal(1, dwCalcBStabEn)
                ' Columns 1, 4 and 7 of the second data row fill Stub, Slew and r of entry (0, 0,
                ' 1).
                Assert.Equal(Val(second(1)), BackingCRl(0, 0, 1).Stub)
                Assert.Equal(Val(second(4)), BackingCRl(0, 0, 1).Slew)
                Assert.Equal(Val(second(7)), BackingCRl(0, 0, 1).r)
            Finally
                ' The switch is shared, so it is set back even when an assertion fails.
                dwCalcBStabEn = 0
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SystemErrorsListsAnErrorThatReportSystemErrorsRecorded()
        Using p As New StartedProgram(), errors As New SystemErrors()
            ' The error is recorded before the window opens, so the list already holds it when the
            ' window is shown.
            ReportSystemErrors.ReportSystemError("screens test fault")
            errors.Show()
            Assert.Contains(errors.SystemErrorsListBox.Items.Cast(Of String)(), Function(x) x.EndsWith(" screens test fault"))
        End Using
    End Sub

    <Fact>
    Public Sub LimitsControlRefusesAValueOutsideItsRangeAndTakesOneInside()
        ' The limits control runs in a plain host form, with no StartedProgram.
        Using host As New Form(), ctl As New ctlNorvinixLimitsSetup()
            host.Controls.Add(ctl)
            host.Show()
            ' The three entries answer the three edits in turn: 50 is refused, 30 is accepted, and
            ' 350 is accepted.
            Using msgs As New MsgAnswers(), typed As New BoxAnswers("50", "30", "350")
                ' 50 lies outside the 0 to 45 range, so CW keeps 5.0 and one Msg box states the
                ' ranges.
                ctl.btFrontCW.PerformClick()
                Assert.Equal(5.0, ctl.FrontLimits.CW)
                Assert.StartsWith("Limit Ranges are: 0.0° To 45.0°", msgs.Seen.Single())
                ctl.btFrontCW.PerformClick()
                Assert.Equal(30.0, ctl.FrontLimits.CW)
                Assert.Equal("30.0°", ctl.lblFrontCW.Text)
                ' The front counter-clockwise range runs from 315 through 360 to 0.
                ctl.btFrontCCW.PerformClick()
                Assert.Equal(350.0, ctl.FrontLimits.CCW)
                ' Only the refused value raised a Msg box.
                Assert.Single(msgs.Seen)
            End Using
        End Using
    End Sub

End Class
