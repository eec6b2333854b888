' The advanced options behind CONFIGURE MACHINE and the passcode (Form1.StartAndChecksums.vb),
' Save User, and the four-boom calculation options (_4BoomCalcOptions).
<Collection("Program")>
Public Class AdvancedTests

    ''' <summary>
    ''' These flags reach the protected instance members of a control or timer, so OnClick and
    ''' OnTick can be raised directly, without a real mouse click or waiting for the timer to run.
    ''' </summary>
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' A label has no PerformClick, so this raises its Click event by invoking Control.OnClick
    ''' through reflection.
    ''' </summary>
    Private Shared Sub ClickOn(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Flags).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Fires one Tick at once, so the test can count ticks exactly instead of waiting out the
    ''' timer's interval.
    ''' </summary>
    Private Shared Sub Tick(ByVal t As Timer)
        GetType(Timer).GetMethod("OnTick", Flags).Invoke(t, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' True only when all three advanced controls are visible together.
    ''' </summary>
    Private Shared Function AdvancedShown(ByVal f As Form1) As Boolean
        Return f.chkCantGradInter.Visible AndAlso f.chkRadMethod.Visible AndAlso f.btnSave.Visible
    End Function

    <Fact>
    Public Sub ConfigureMachineShowsThePasscodeBox()
        Using p As New StartedProgram()
            Assert.False(p.Form.AdvPassword.Visible)
            ClickOn(p.Form.lblConfigMachine)
            Assert.True(p.Form.AdvPassword.Visible)
            Assert.False(AdvancedShown(p.Form))
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasscodeShowsNothingMore()
        Using p As New StartedProgram()
            ClickOn(p.Form.lblConfigMachine)
            ' Setting Text raises TextChanged, so the code is judged at once, without any button
            ' being pressed.
            p.Form.AdvPassword.Text = "1234"
            Assert.False(p.Form.chkCantGradInter.Visible Or p.Form.chkRadMethod.Visible Or p.Form.btnSave.Visible)
            ' codeentered is shared program state: it stays 0 after a wrong code, while the stored
            ' code sets it to 1.
            Assert.Equal(0, codeentered)
            Assert.False(p.Form.AdvancedTimer.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PasscodeShowsTheAdvancedOptionsUntilTwentyTicks()
        Using p As New StartedProgram()
            ClickOn(p.Form.lblConfigMachine)
            ' Typing dwPassword as text keeps the test following whatever value the program holds.
            p.Form.AdvPassword.Text = CStr(dwPassword)
            Assert.True(AdvancedShown(p.Form))
            Assert.Equal(1, codeentered)
            Assert.True(p.Form.AdvancedTimer.Enabled)
            ' Nineteen ticks leave the options shown, and the twentieth hides them, brings View
            ' Machine back and resets codeentered to 0.
            For i = 1 To 19
                Tick(p.Form.AdvancedTimer)
            Next
            Assert.True(AdvancedShown(p.Form))
            Tick(p.Form.AdvancedTimer)
            Assert.False(p.Form.chkCantGradInter.Visible Or p.Form.chkRadMethod.Visible Or p.Form.btnSave.Visible)
            Assert.True(p.Form.btnViewMachine.Visible)
            Assert.Equal(0, codeentered)
        End Using
    End Sub

    <Fact>
    Public Sub SavedSettingSurvivesARestart()
        ' CodeBase is a file URI, so it goes through Uri to give the folder that user.dat sits in.
        Dim folder = IO.Path.GetDirectoryName(New Uri(GetType(Form1).Assembly.CodeBase).LocalPath)
        Dim userFile = IO.Path.Combine(folder, "user.dat")
        Dim sumsFile = IO.Path.Combine(folder, "checksums.dat")
        ' The old bytes, and whether checksums.dat existed, are kept so that the Finally block can
        ' restore both even when an assertion fails.
        Dim original = File.ReadAllBytes(userFile)
        Dim hadSums = File.Exists(sumsFile)
        Dim changed As Boolean
        Try
            Using p As New StartedProgram()
                ClickOn(p.Form.lblConfigMachine)
                p.Form.AdvPassword.Text = CStr(dwPassword)
                ' With user.dat deleted first, the check after Save proves that a fresh file was
                ' written.
                File.Delete(userFile)
                ' Flipping the current state makes the saved value differ from what the first
                ' start read, whatever user.dat held.
                changed = Not p.Form.chkRadMethod.Checked
                p.Form.chkRadMethod.Checked = changed
                p.Form.btnSave.PerformClick()
                Assert.True(File.Exists(userFile))
            End Using
            Using p As New StartedProgram()
                Assert.Equal(changed, p.Form.chkRadMethod.Checked)
            End Using
        Finally
            File.WriteAllBytes(userFile, original)
            If Not hadSums Then File.Delete(sumsFile)
            ' Rereads the restored file so that the shared settings match it for the tests that
            ' follow.
            UserFileRead()
        End Try
    End Sub

    <Fact>
    Public Sub CalcMethodButtonOpensTheOptionsAndTheLabelShowsTheChoice()
        Dim picked As Boolean
        ' The options window blocks PerformClick, but timer ticks are still processed in its modal
        ' loop, so the handler answers it from there.
        Using p As New StartedProgram(), poll As New Timer With {.Interval = 50}
            AddHandler poll.Tick, Sub()
                                      ' ToList copies OpenForms before OK closes a form, which
                                      ' would change the collection during enumeration.
                                      For Each f In Application.OpenForms.OfType(Of _4BoomCalcOptions)().ToList()
                                          f.radShortReach.Checked = True
                                          picked = True
                                          f.btnOk.PerformClick()
                                      Next
                                  End Sub
            Try
                p.Form.radJib.Checked = True
                Assert.True(p.Form.btn4BoomOpt.Visible)
                poll.Start()
                p.Form.btn4BoomOpt.PerformClick()
                Assert.True(picked)
                Assert.Equal(eCalcOptions.shortReach, fourboomCalcOpt)
                Assert.Equal("SHORT RADIUS", p.Form.lbl4BoomOpt.Text)
            Finally
                ' fourboomCalcOpt is shared, so it is set back to full even when an assertion
                ' fails.
                fourboomCalcOpt = eCalcOptions.full
            End Try
        End Using
    End Sub

End Class
