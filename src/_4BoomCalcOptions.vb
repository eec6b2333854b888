''' <summary>
''' The calculation option of a four-boom machine (jib fitted, dblFb not 0): the user picks one of
''' planning.eCalcOptions into fourboomCalcOpt, which the button of the current option shows ticked.
''' </summary>
Public Class _4BoomCalcOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Tag holds the eCalcOptions value its button stands for; the constructor compares it
    ''' with fourboomCalcOpt and rad_CheckedChanged copies it back there.
    ''' </summary>
    Friend WithEvents radFull As New RadioButton With {.Text = "Full", .Tag = eCalcOptions.full}
    Friend WithEvents radJibHoriz As New RadioButton With {.Text = "Jib horizontal", .Tag = eCalcOptions.jibhoriz}
    Friend WithEvents radLongReach As New RadioButton With {.Text = "Long radius", .Tag = eCalcOptions.longReach}
    Friend WithEvents radShortReach As New RadioButton With {.Text = "Short radius", .Tag = eCalcOptions.shortReach}
    Friend WithEvents btnOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}

    Public Sub New()
        Dim pnl As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True}
        For Each rad As RadioButton In {radFull, radJibHoriz, radLongReach, radShortReach}
            rad.AutoSize = True
            ' Only the button whose Tag equals the stored option starts ticked, and because all
            ' four share one panel, ticking one clears the others.
            rad.Checked = (rad.Tag = fourboomCalcOpt)
            pnl.Controls.Add(rad)
        Next
        pnl.Controls.Add(btnOk)
        Controls.Add(pnl)
        Text = "4 Boom Calculation Options"
        AutoSize = True
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = btnOk
    End Sub

    Private Sub rad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radFull.CheckedChanged, radJibHoriz.CheckedChanged, radLongReach.CheckedChanged, radShortReach.CheckedChanged
        ' Both the cleared and the newly ticked button raise this event, but only the ticked one
        ' writes its Tag, so fourboomCalcOpt changes at once, before OK is pressed.
        If sender.Checked Then fourboomCalcOpt = sender.Tag
    End Sub

End Class
