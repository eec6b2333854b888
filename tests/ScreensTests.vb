' The other screens and commands (issue 8): machine view, extra info, max height, clipboard, guide,
' load chart, boom angles, backwards stability settings, system errors, turret limits.
<Collection("Program")>
Public Class ScreensTests

    ''' <summary>Types the given entries in turn into the modal entry box that DoButton opens.</summary>
    Private Class EntryAnswers
        Implements IDisposable
        Private ReadOnly entries As New Queue(Of String)
        Private WithEvents poll As New Timer With {.Interval = 50}

        Public Sub New(ParamArray typed As String())
            For Each t In typed
                entries.Enqueue(t)
            Next
            poll.Start()
        End Sub

        Private Sub poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
            For Each f In Application.OpenForms.OfType(Of Form)().ToList()
                Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                If f.Modal AndAlso Not TypeOf f Is Msg AndAlso box IsNot Nothing AndAlso entries.Count > 0 Then
                    box.Text = entries.Dequeue()
                    f.DialogResult = DialogResult.OK
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            poll.Stop()
            poll.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub LimitsControlRefusesAValueOutsideItsRangeAndTakesOneInside()
        Using host As New Form(), ctl As New ctlNorvinixLimitsSetup()
            host.Controls.Add(ctl)
            host.Show()
            Using msgs As New MsgAnswers(), typed As New EntryAnswers("50", "30", "350")
                ctl.btFrontCW.PerformClick()
                Assert.Equal(5.0, ctl.FrontLimits.CW)
                Assert.StartsWith("Limit Ranges are: 0.0° To 45.0°", msgs.Seen.Single())
                ctl.btFrontCW.PerformClick()
                Assert.Equal(30.0, ctl.FrontLimits.CW)
                Assert.Equal("30.0°", ctl.lblFrontCW.Text)
                ' The front counter-clockwise range runs from 315 through 360 to 0.
                ctl.btFrontCCW.PerformClick()
                Assert.Equal(350.0, ctl.FrontLimits.CCW)
                Assert.Single(msgs.Seen)
            End Using
        End Using
    End Sub

End Class
