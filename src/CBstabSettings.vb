''' <summary>
''' Settings dialog for the backward-stability front-loading minimum and the counter-weight limits,
''' held in shared global variables. The checkbox handlers write their globals directly. The button
''' handlers pass each percentage limit to DoButton along with a prompt, its current label text and
''' a unit. Paint rebuilds every control from the globals.
''' </summary>
Public Class CBstabSettings

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each repaint re-reads the globals, recomputes dblMfrl and moves this form to frmForm1's
    ''' position.
    ''' </summary>
    Private Sub CBstabSettings_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        chkCalcBStab.Checked = (dwCalcBStabEn = 1)
        ' The backslash makes % literal, so 30 shows as 30% rather than being scaled by 100.
        lblCBMinimum.Text = Format(dwBStabDutyPerCent, "0\%")
        ' For example, dblMcrn 20000 at 30% gives dblMfrl 6000, shown as "(of 20.00t crane is
        ' 6.00t)".
        dblMfrl = (dblMcrn * dwBStabDutyPerCent) / 100
        lblCBTonnes.Text = Format(dblMcrn / 1000, "(of 0.00t crane is ") & Format(dblMfrl / 1000, "0.00t)")
        pnlCWt1.Visible = (dwCwtOpt = 1)
        pnlCWt2.Visible = (dwCwtOpt = 1)
        chkAutoCWt.Checked = (dwAutoCWt = 1)
        lblCWtOutLt.Text = Format(dwCWtOutLt, "0\%")
        lblCWtInLt.Text = Format(dwCWtInLt, "0\%")
        lblCWtInUSLt.Text = Format(dwCWtInUSLt, "0\%")

        Left = frmForm1.Left
        Top = frmForm1.Top
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Close()
    End Sub

    Private Sub btnCBMinimum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCBMinimum.Click
        DoButton(dwBStabDutyPerCent, "Minimum Front Loading %", lblCBMinimum.Text, "%")
    End Sub

    Private Sub chkCalcBStab_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCalcBStab.Click
        ' A True Boolean converts to -1, so negating stores 1 or 0, which matches Paint's = 1
        ' tests.
        dwCalcBStabEn = -chkCalcBStab.Checked
        ' BACKING.CSV is read only when the option is being switched on.
        If dwCalcBStabEn = 1 Then BackingFileRead("BACKING.CSV")
    End Sub

    Private Sub chkAutoCWt_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoCWt.Click
        dwAutoCWt = -chkAutoCWt.Checked
    End Sub

    Private Sub btnCWtOutLt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCWtOutLt.Click
        DoButton(dwCWtOutLt, "Move counter-weight out stable load limit %", lblCWtOutLt.Text, "%")
    End Sub

    Private Sub btnCWtInLt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCWtInLt.Click
        DoButton(dwCWtInLt, "Move counter-weight in stable load limit %", lblCWtInLt.Text, "%")
    End Sub

    Private Sub btnCWtInUSLt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCWtInUSLt.Click
        DoButton(dwCWtInUSLt, "Move counter-weight in unstable load limit %", lblCWtInUSLt.Text, "%")
    End Sub

End Class
