' Form that turns the load figures for a lift by two machines into a target load per machine and
' passes it to the capacity tool. Two option controls choose the mode: Even_CheckedChanged_1 and
' uneven_CheckedChanged blank and show the inputs for an evenly or unevenly shared load.
' btnCalc_Click validates those inputs and calls evencalc or unevencalc, which write the result
' into planning.targetloadforplanner by way of the Shared fields. It then copies that result to
' the result labels and Form1.txtPickLoad. The calcdone flag records whether the last calculation
' succeeded and gates the clipboard and clear buttons, while BtnClear_Click returns the form to
' the even layout.
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Bitmap
Imports System.Threading
Imports System.Runtime.InteropServices

Public Class COP008
    ''' <summary>
    ''' Set to 0 by each rejected input and to 1 when a result is reached; the block that publishes
    ''' the result runs only when it is 1.
    ''' </summary>
    Public calcdone As Integer = 0

    ''' <summary>
    ''' Half of Machine A's load in the uneven case, rounded to two places.
    ''' </summary>
    Public Shared target502 As Decimal
    ''' <summary>
    ''' evenload1 and evenload2 hold the parsed uneven loads so the larger can be found before
    ''' unevencalc runs.
    ''' </summary>
    Public Shared evenload1 As Decimal
    Public Shared evenload2 As Decimal
    ''' <summary>
    ''' Used both by evencalc (load plus attachments) and by the uneven 40t check (load1 plus
    ''' load2); being Shared, it keeps whichever value was written last.
    ''' </summary>
    Public Shared totalload As Decimal
    ''' <summary>
    ''' Half of totalload in even mode; target50 below is half of this again.
    ''' </summary>
    Public Shared targetkg As Decimal
    Public Shared target50 As Decimal

    ''' <summary>
    ''' Both action buttons start disabled until a calculation succeeds; checking Even raises
    ''' Even_CheckedChanged_1 when it was not already checked, which lays out the even-load inputs.
    ''' </summary>
    Private Sub COP008_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label4.Text = ""
        btnClipImage.Enabled = False
        BtnClear.Enabled = False
        Even.Checked = True
    End Sub

    ''' <summary>
    ''' The target is half the total plus a quarter of the total, i.e. 0.75 of load plus
    ''' attachments. Example: load 10 and attachments 2 give totalload 12, targetkg 6, target50 3,
    ''' target 9.00.
    ''' </summary>
    Public Sub evencalc()
        totalload = Math.Round(Val(loadkg.Text) + Val(attach.Text), 2)
        targetkg = Val(totalload) / 2
        target50 = Val(targetkg) / 2
        total.Text = "Total Load = " & Format(Math.Round(((Val(loadkg.Text) + Val(attach.Text))), 2), "0.00") & "t"
        planning.targetloadforplanner = Format(Math.Round((Val(targetkg) + Val(target50)), 2), "0.00")

    End Sub

    ''' <summary>
    ''' The target is Machine A's load plus half of itself, so load1 must already hold the heavier
    ''' value; btnCalc_Click swaps the boxes to ensure that. Example: 8 and 4 give target502 4 and
    ''' target 12.00; load2 only affects the displayed total.
    ''' </summary>
    Public Sub unevencalc()

        target502 = Math.Round(Val(load1.Text) / 2, 2)
        total2.Text = "Total Load = " & Format(Math.Round(((Val(load1.Text)) + Val(load2.Text)), 2), "0.00") & "t"
        planning.targetloadforplanner = Format(Math.Round(((Val(load1.Text)) + Val(target502)), 2), "0.00")

    End Sub

    ''' <summary>
    ''' Blanks every input and result and shows only the even-mode inputs and picture, so values
    ''' from the uneven mode never carry over.
    ''' </summary>
    Public Sub Even_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Even.CheckedChanged
        If Even.Checked = True Then
            Label4.Text = "2) Please enter the Total Load to be lifted and the weight of all attachments (including Quick Hitch), then press Calculate"

            loadkg.Visible = True
            loadkg.Select()
            attach.Visible = True

            Label1.Visible = True
            Label2.Visible = True

            PictureBox1.Visible = True
            load1.Text = ""
            load2.Text = ""
            loadkg.Text = ""
            attach.Text = ""
            swl1.Text = ""
            swl2.Text = ""
            load1.Visible = False
            load2.Visible = False
            swl1.Visible = False
            swl2.Visible = False
            Label5.Visible = False
            Label6.Visible = False
            total.Visible = False
            Label7.Visible = False
            Label8.Visible = False
            Target.Visible = False
            PictureBox2.Visible = False
            total2.Visible = False
            Target.Text = "Target Load per Machine"
            Label10.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the even handler: blanks all boxes and shows only the two per-machine load inputs,
    ''' their labels and picture.
    ''' </summary>
    Public Sub uneven_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uneven.CheckedChanged
        If uneven.Checked = True Then

            Label4.Text = "2) Please enter the Total Load to be lifted (including all attachments and Quick hitches) by each machine, then press Calculate"
            load1.Visible = True
            load1.Select()
            load2.Visible = True

            Label7.Visible = True
            Label8.Visible = True
            PictureBox2.Visible = True
            load1.Text = ""
            load2.Text = ""
            swl1.Text = ""
            swl2.Text = ""
            total2.Text = ""
            swl1.Visible = False
            swl2.Visible = False
            total2.Visible = False
            Target.Visible = False
            loadkg.Visible = False
            attach.Visible = False
            total.Visible = False
            Label1.Visible = False
            Label2.Visible = False
            Label5.Visible = False
            Label6.Visible = False
            PictureBox1.Visible = False
            loadkg.Text = ""
            attach.Text = ""
            Label10.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Blocks the calling thread, here the form's UI thread, for 500 ms; it is called between
    ''' writing result text and making it visible.
    ''' </summary>
    Public Sub sleeptimer()
        System.Threading.Thread.Sleep(500)

    End Sub

    ''' <summary>
    ''' The form draws itself into a bitmap the size of the window, which goes to the clipboard.
    ''' </summary>
    Public Sub copyimage()
        Dim Bmp As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(Bmp, New Rectangle(0, 0, Bmp.Width, Bmp.Height))
        ' btnClipImage is enabled only after a successful calculation, so the captured window
        ' includes a result.
        Clipboard.SetImage(Bmp)
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        ' Cleared first so that a rejected input leaves 0 rather than the previous result in the
        ' shared target.
        planning.targetloadforplanner = 0
        If Even.Checked = True Then
            ' Only empty boxes are rejected here; Val reads just a leading number, so text such as
            ' "12t" counts as 12 and text with no leading number as 0.
            If loadkg.Text = "" Then
                frmMsg.Show("Please enter a load to be lifted",
                  MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                calcdone = 0
                Exit Sub
            ElseIf attach.Text = "" Then
                frmMsg.Show("Please enter an attachment weight",
                    MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                calcdone = 0
                Exit Sub
            ElseIf Val(loadkg.Text) >= 40 Then
                frmMsg.Show("Please enter a load less than 40t",
                    MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                calcdone = 0
                Exit Sub
            ElseIf Val(loadkg.Text) < 40 Then
                Call evencalc()
                swl1.Text = planning.targetloadforplanner & "t"
                swl2.Text = planning.targetloadforplanner & "t"
                sleeptimer()
                swl1.Visible = True
                swl2.Visible = True
                Label5.Visible = True
                Label6.Visible = True
                total.Visible = True

            End If
            ' Reached only through the below-40 branch, since every other branch exits first.
            calcdone = 1
            Target.Visible = True

            Target.Text = "As per COP0008, Issue 6 (August 2015), section 1.5, the Target Load per machine = " & planning.targetloadforplanner & "t"

        ElseIf uneven.Checked = True Then

            If load1.Text = "" Then
                frmMsg.Show("Please enter a load for Machine A",
                MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                calcdone = 0
                Exit Sub
            ElseIf load2.Text = "" Then
                frmMsg.Show("Please enter a load for Machine B",
                MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                calcdone = 0
                Exit Sub
            Else
                evenload1 = Val(load1.Text)
                evenload2 = Val(load2.Text)
                totalload = Math.Round((Val(load1.Text) + Val(load2.Text)), 2)
                ' Here the limit applies to the sum of both machines' loads, e.g. 25 and 20 give
                ' 45 and are rejected.
                If totalload >= 40 Then
                    frmMsg.Show("Please enter a load less than 40t",
                                MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                    calcdone = 0
                    Exit Sub

                ElseIf totalload < 40 Then
                    ' Three cases: a heavier A goes straight to unevencalc. A heavier B swaps the
                    ' two boxes so A holds the heavier load (4 and 8 become 8 and 4, target
                    ' 12.00). Equal loads are sent back to the even mode.
                    If evenload1 > evenload2 Then
                        Call unevencalc() ' load 1 biggest
                    ElseIf evenload2 > evenload1 Then
                        ' load2 is bigger
                        load1.Text = evenload2
                        load2.Text = evenload1
                        sleeptimer()
                        Call unevencalc() ' reverse data order to calculate
                    Else    ' data is even
                        frmMsg.Show("Please select Yes option at the top of this form for even load.",
                                    MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                        calcdone = 0
                        Exit Sub
                    End If
                    swl1.Text = planning.targetloadforplanner & "t"
                    swl2.Text = planning.targetloadforplanner & "t"
                    sleeptimer()
                    swl1.Visible = True
                    swl2.Visible = True
                    Label5.Visible = True
                    Label6.Visible = True
                    total2.Visible = True

                End If

            End If
            calcdone = 1
            Target.Visible = True
            Target.Text = "As per COP0008, Issue 6 (August 2015), section 1.6, the Target Load per machine = " & planning.targetloadforplanner & "t"
        End If
        ' The target is published to the instruction label and to Form1.txtPickLoad, and the
        ' clipboard and clear buttons are enabled, only after a successful calculation.
        If calcdone = 1 Then
            Label10.ForeColor = Color.Red
            Label10.Text = "3) Target load of " & planning.targetloadforplanner & "t has been populated in the capacity tool, set the other variables and calculate to establish machines capacity for this load"
            Label10.Visible = True
            btnClipImage.Enabled = True
            BtnClear.Enabled = True
            Form1.txtPickLoad.Text = planning.targetloadforplanner

        End If

    End Sub

    ''' <summary>
    ''' Copies the current window image, then shows a confirmation.
    ''' </summary>
    Private Sub btnClipImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipImage.Click
        Call copyimage()
        frmMsg.Show("COP0008 window has been saved to clipboard and is available to paste to your report",
                  MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
    End Sub


    ''' <summary>
    ''' Setting Even.Checked raises Even_CheckedChanged_1 only if uneven mode was active; the
    ''' explicit clearing below covers the case where Even was already checked. Both action buttons
    ''' return to disabled, as on load.
    ''' </summary>
    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        Even.Checked = True
        loadkg.Select()
        loadkg.Text = ""
        attach.Text = ""
        load1.Text = ""
        load2.Text = ""
        total.Text = ""
        total2.Text = ""
        swl1.Text = ""
        swl2.Text = ""
        Label10.Visible = False
        swl1.Visible = False
        swl2.Visible = False
        Label5.Visible = False
        Label6.Visible = False
        total.Visible = False
        Label7.Visible = False
        Label8.Visible = False
        Target.Visible = False
        total2.Visible = False
        btnClipImage.Enabled = False
        BtnClear.Enabled = False

    End Sub

    ''' <summary>
    ''' The calculated target is left in place; only the shown flag and Form1's buttons change
    ''' before this form closes.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        planning.cop008shown = 1
        Form1.btncop008.Visible = True
        Form1.btnsingle.Enabled = True
        Form1.btntandem.Enabled = True
        Me.Close()

    End Sub
End Class
