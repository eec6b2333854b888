''' <summary>
''' Shows the error log kept by ReportSystemErrors and lets the user reload it, clear it, or turn
''' logging on and off. The list box is rebuilt from reportArray on load and on each Reload click,
''' and Clear empties both the shared list and the box. The toggle button reads "HIDE" while logging
''' is on and "SHOW" while it is off. On exit, the current logging state is copied into
''' dwSystemErrorsOn as 1 or 0.
''' </summary>
Public Class SystemErrors

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SystemErrors_LoadListBox()
        Dim strError As String
        ' Clearing first stops entries from repeating when the box is reloaded.
        SystemErrorsListBox.Items.Clear()
        For Each strError In ReportSystemErrors.reportArray
            SystemErrorsListBox.Items.Add(strError)
        Next
        SystemErrorsListBox.Refresh()
    End Sub
    Private Sub SystemErrors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ReportSystemErrors.reportSystemErrorsOn Then
            ShowSystemErrors.Text = "HIDE"
        Else
            ShowSystemErrors.Text = "SHOW"
        End If
        TabControl1.TabIndex = 1

        SystemErrors_LoadListBox()
    End Sub
    Private Sub SystemErrors_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Each repaint moves this form to frmForm1's top-left corner.
        Me.Left = frmForm1.Left
        Me.Top = frmForm1.Top
    End Sub

    Private Sub Reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reload.Click
        SystemErrors_LoadListBox()
    End Sub

    Private Sub Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear.Click
        ' The shared entry counter is not reset, so later entries keep their running numbers.
        ReportSystemErrors.ClearList()
        SystemErrorsListBox.Items.Clear()
    End Sub

    Private Sub ShowSystemErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSystemErrors.Click
        ReportSystemErrors.setSystemErrorsOn = Not ReportSystemErrors.reportSystemErrorsOn
        If ReportSystemErrors.reportSystemErrorsOn Then
            ShowSystemErrors.Text = "HIDE"
        Else
            ShowSystemErrors.Text = "SHOW"
        End If
    End Sub

    Private Sub ReportSystemErrorExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit1.Click
        dwSystemErrorsOn = IIf(ReportSystemErrors.reportSystemErrorsOn = True, 1, 0)
        Me.Close()       'Close this form
    End Sub
End Class
