' The program's start: Form1 as My.MyApplication starts it (Load, PowerUpTimer, StartupForm and its
' checks) with the data files that ship beside the program.
<Collection("Program")>
Public Class StartTests

    Private Shared ReadOnly StartupFile As String =
        IO.Path.Combine(StartedProgram.ProgramFolder, "NORVINIX Capacity Planner Startup.rtf")

    <Fact>
    Public Sub OpensEnabledAfterStartupFormShowsTheStartupText()
        ' Enabled as it shows: under Mono a form enabled later keeps refusing the mouse.
        Dim enabledAsShown As Boolean
        ' Fetched before StartedProgram shows it, so the Shown handler is attached in time;
        ' StartedProgram uses this same default instance.
        Dim main = Global.MelviVik.My.MyProject.Forms.Form1
        AddHandler main.Shown, Sub() enabledAsShown = main.Enabled
        Using program As New StartedProgram()
            Assert.Contains("machine information", program.StartupText)
            Assert.Same(main, program.Form)
            Assert.True(enabledAsShown)
            Assert.True(program.Form.Enabled)
            Assert.Same(program.Form, frmForm1)
            Assert.Empty(program.Answers.Seen)
        End Using
    End Sub

    <Theory>
    <InlineData("not the passcode")>
    <InlineData("")>
    Public Sub WithoutPlannerDatAWrongPasscodeClosesTheProgram(passcode As String)
        ' With behindCheck False no planner.dat is written, so the start asks for the passcode;
        ' the given text is typed into the box and the box is answered OK.
        Using program As New StartedProgram(behindCheck:=False, typed:=passcode)
            Assert.Contains(program.Answers.Seen, Function(m) m.Contains("planner.dat") AndAlso m.Contains("passcode"))
            Assert.True(program.Form.IsDisposed)
            Assert.False(File.Exists(StartedProgram.PlannerFile))
        End Using
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub AStartupFileRemovedOrChangedIsReportedAndClosesTheProgram(changed As Boolean)
        Dim original = File.ReadAllText(StartupFile)
        Try
            If changed Then
                ' planner.dat is written for the unedited text first, so the length it counts no
                ' longer matches once each "planning only" loses its five characters " only".
                StartedProgram.WritePlanner()
                File.WriteAllText(StartupFile, original.Replace("planning only", "planning"))
            Else
                ' StartedProgram's own WritePlanner then finds no startup file, so it writes no
                ' planner.dat.
                File.Delete(StartupFile)
            End If
            Using program As New StartedProgram()
                Assert.Contains(program.Answers.Seen, Function(m) m.Contains("startup file has been modified or removed"))
                Assert.True(program.Form.IsDisposed)
            End Using
        Finally
            File.WriteAllText(StartupFile, original)
            ' StartedProgram leaves planner.dat alone when it already existed before the start, as
            ' it does in the changed case, so the test removes it itself.
            File.Delete(StartedProgram.PlannerFile)
        End Try
    End Sub

    <Fact>
    Public Sub OffersTheDipperJibAndHookOptionsOfTheShippedMachine()
        Using program As New StartedProgram()
            Dim form = program.Form
            Assert.Equal("SK135", form.LblModel.Text)
            Assert.True(form.chkBP.Visible AndAlso form.chkALP1.Visible AndAlso form.chkALP2.Visible)
            Assert.False(form.chkQH.Visible)
            ' Choosing the jib swaps the dipper check boxes for the jib label and the boom-option
            ' button; the standard dipper brings them back.
            form.radJib.PerformClick()
            Assert.True(form.lblJib.Visible AndAlso form.btn4BoomOpt.Visible)
            Assert.False(form.chkBP.Visible OrElse form.chkALP1.Visible)
            form.radStandardDipper.PerformClick()
            Assert.False(form.lblJib.Visible)
            Assert.True(form.chkALP1.Visible AndAlso form.chkALP2.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheWindowEndsTheProgram()
        ' This test runs the real application loop instead of StartedProgram, so a WinForms timer
        ' ticking inside Run both drives the start and ends it.
        Dim mainForm As Form1 = Nothing
        Dim startupShown = False
        Dim until = Date.Now.AddSeconds(30)
        Dim poll As New Timer With {.Interval = 50}
        AddHandler poll.Tick,
            Sub()
                Dim startup = Application.OpenForms.OfType(Of StartupForm)().FirstOrDefault()
                ' The last Form1 seen is kept, because once closed it leaves OpenForms and could
                ' not be found for the final assert.
                mainForm = If(Application.OpenForms.OfType(Of Form1)().FirstOrDefault(), mainForm)
                If startup IsNot Nothing AndAlso startup.Visible Then
                    startupShown = True
                    startup.btnOK.PerformClick()
                ElseIf startupShown AndAlso mainForm IsNot Nothing AndAlso mainForm.Enabled Then
                    mainForm.Close()
                End If
                ' Past the 30-second deadline, ExitThread ends Run, so a stuck start fails on the
                ' deadline assert instead of hanging.
                If Date.Now > until Then Application.ExitThread()
            End Sub
        StartedProgram.WritePlanner()
        Try
            poll.Start()
            Global.MelviVik.My.MyProject.Application.Run(New String() {})
        Finally
            poll.Dispose()
            Global.MelviVik.My.MyProject.Forms.StartupForm = Nothing
            File.Delete(StartedProgram.PlannerFile)
        End Try
        ' Being still within the deadline means Run returned because the window closed, not
        ' because of ExitThread.
        Assert.True(Date.Now <= until)
        Assert.True(mainForm.IsDisposed)
    End Sub

End Class
