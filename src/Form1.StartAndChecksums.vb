Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private d As String

    ''' <summary>
    ''' Power-up: builds the sensor and back stability objects, reads the machine files (data.dat
    ''' first, as it sets strDir and, on a PC, the emulation flags before anything opens a port),
    ''' then leaves the startup text to PowerUpTimer, once the form is on screen.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        frmForm1 = Me
        For i = 0 To UBound(AnalogInputChannels)
            AnalogInputChannels(i) = New AnalogInputChannel
        Next
        For i = 0 To UBound(BackStabilitiesStandard)
            BackStabilitiesStandard(i) = New AngleBackStability
            BackStabilitiesCwtOut(i) = New AngleBackStability
        Next
        DataFileRead()
        SettingsFileRead()
        UserFileRead()
        ' The advanced options show the user.dat settings that getCircumstances takes from them.
        chkCantGradInter.Checked = (dwCantGradInter = 1)
        chkRadMethod.Checked = (dwRadMethod = 1)
        LangFileRead()
        LblMachine.Text = strMake
        LblModel.Text = strModel
        LblSerNo.Text = strSerNo
        ' Enabled here, before the form shows: under Mono a form enabled only once it is on screen
        ' keeps its controls refusing the mouse.
        Me.Enabled = True
        PowerUpTimer.Start()
    End Sub

    ''' <summary>
    ''' Runs once, with the files read. StartupForm shows the startup text and makes the planner
    ''' checks as it loads; they may close this form, which is enabled by then and must have no
    ''' modal form over it (Mono ignores closing it otherwise). Past the checks the form offers the
    ''' machine's options.
    ''' </summary>
    Private Sub PowerUpTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerUpTimer.Tick
        PowerUpTimer.Stop()
        StartupForm.Show()
        If IsDisposed Then Exit Sub
        setValidOptions()
    End Sub

    ''' <summary>
    ''' The designer starts Timer1 but nothing in the planner is timed by it, so the first tick
    ''' stops it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' On a machine the tandem lift link reads on a foreground thread that would keep the program
    ''' running after its window has gone, so it is disposed here.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TandemLiftInterface.Instance.Dispose()
    End Sub

    ''' <summary>
    ''' Only the left-wall-only case rounds to a whole number; every other wall setting keeps two
    ''' decimals, so 12.346 shows as "12" with just the left wall checked and "12.35" otherwise.
    ''' </summary>
    Private Sub txtSetRightDistanceToCentre_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSetRightDistanceToCentre.Leave

        Dim temp As Double = 0
        ' TryParse decides validity, but Val does the reformatting, so a rejected entry is never
        ' rewritten.
        If Double.TryParse(txtSetRightDistanceToCentre.Text, temp) Then
            If chkwallleft.Checked = True Then
                If chkwallright.Checked = False Then
                    txtSetRightDistanceToCentre.Text = Format(Val(txtSetRightDistanceToCentre.Text), "0")
                Else
                    txtSetRightDistanceToCentre.Text = Format(Val(txtSetRightDistanceToCentre.Text), "0.00")
                End If
            Else
                txtSetRightDistanceToCentre.Text = Format(Val(txtSetRightDistanceToCentre.Text), "0.00")
            End If

        Else
            frmMsg.Show("Invalid Right Distance to Centre Value", vbOKOnly, 20000, "Ok", "Cancel")
            ' Focus goes back to the box so the invalid text is corrected before the user moves
            ' on.
            txtSetRightDistanceToCentre.Select()
        End If

    End Sub
    Private Sub txtPickLoad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPickLoad.Leave
        Dim temp As Double = 0
        ' The target load is set up again only when the entry parses.
        If Double.TryParse(txtPickLoad.Text, temp) Then

            txtPickLoad.Text = Format(temp, "0.00")
            SetupTargetLoad()
        Else
            frmMsg.Show("Invalid Target Load Value", vbOKOnly, 20000, "Ok", "Cancel")
            txtPickLoad.Select()
        End If
    End Sub

    Private Sub txtAttachLoad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttachLoad.Leave
        Dim temp As Double = 0
        If Double.TryParse(txtAttachLoad.Text, temp) Then

            txtAttachLoad.Text = Format(temp, "0.00")
            SetupTargetLoad()
        Else
            frmMsg.Show("Invalid Attachment Load Value", vbOKOnly, 20000, "Ok", "Cancel")
            txtAttachLoad.Select()
        End If
    End Sub
    ''' <summary>
    ''' Cant is only checked here and keeps its text exactly as typed.
    ''' </summary>
    Private Sub txtCant_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCant.Leave
        Dim temp As Double = 0
        If Double.TryParse(txtCant.Text, temp) Then

        Else
            frmMsg.Show("Invalid Rail CANT Value", vbOKOnly, 20000, "Ok", "Cancel")
            txtCant.Select()
        End If
    End Sub
    ''' <summary>
    ''' Gradient is only checked here and keeps its text exactly as typed.
    ''' </summary>
    Private Sub txtGrad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.Leave
        Dim temp As Double = 0
        If Double.TryParse(txtGrad.Text, temp) Then

        Else
            frmMsg.Show("Invalid Rail Gradient Value", vbOKOnly, 20000, "Ok", "Cancel")
            txtGrad.Select()
        End If
    End Sub
    Private Sub save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The advanced options are saved as they show.
        dwCantGradInter = -CInt(chkCantGradInter.Checked)
        dwRadMethod = -CInt(chkRadMethod.Checked)
        UserFileSave()
    End Sub
    ''' <summary>
    ''' When planner.dat exists, sets plannerfilepresent to 1 so its checksum is compared. When it
    ''' is missing, a wrong passcode closes the form, and so does any entry while plannercode holds
    ''' none (VB compares Nothing equal to an empty box). A correct one saves the user file and
    ''' writes a fresh planner.dat. Either way plannerfilepresent is then set to 0.
    ''' </summary>
    Public Sub plannerdatpresent()
        Dim filename As String = strDir + "\planner.dat"

        If Not File.Exists(filename) Then
            frmMsg.TextBox1.Visible = True
            frmMsg.Show(Messages.dsNofile + " planner.dat " + Messages.dstoread + vbCrLf + vbCrLf + "Please enter the passcode below to continue", vbOKOnly, 10000, "Ok", "Cancel")
            If plannercode Is Nothing OrElse frmMsg.TextBox1.Text <> plannercode Then
                Me.Close()
            Else
                TandemLiftInterface.Instance.InTandemLift = True
                UserFileSave()
                plannerchecksumssave()
            End If
            planning.plannerfilepresent = 0
            Return
        End If
        planning.plannerfilepresent = 1

    End Sub
    ''' <summary>
    ''' Writes the stored checksum file. The reader takes the format version, make, model, serial
    ''' number and checksum in this order, so the order must not change.
    ''' </summary>
    Public Sub plannerchecksumssave()

        Dim filename As String = strDir + "\planner.dat"

        ' AppendText would add to an old file, so it is deleted first to start empty.
        If File.Exists(filename) Then File.Delete(filename)

        sw = File.AppendText(filename)
        Using sw
            sw.WriteLine("' Written at {0}", Format(Now, "ddMMMyy HH:mm:ss"))
            sw.WriteLine("1.0   ' strFormatVersion")
            sw.WriteLine("{0}   ' strMake", strMake)
            sw.WriteLine("{0}   ' strModel", strModel)
            sw.WriteLine("{0}   ' strSerNo", strSerNo)
            sw.WriteLine()
            sw.WriteLine("' Checksum of Planner Machine Info File")
            sw.WriteLine("{0}   ' dwCSumplan,Planner Startup File", Hex4(dwCSumplan))

        End Using 'sw


    End Sub
    ''' <summary>
    ''' Loads the stored checksum into dwCSumplanFl. A format version other than 1.0 only warns, and
    ''' reading carries on.
    ''' </summary>
    Public Sub plannerchecksumsread()


        Dim filename As String = strDir + "\planner.dat"

        OurFileStreamRead = File.OpenText(filename)

        dwLineNo = 1

        strFormatVersion = Format(CDbl(getstr), "0.0")
        If strFormatVersion <> "1.0" Then
            frmMsg.Show("Requires checksums.dat format 1.0, found=" & strFormatVersion, vbOKOnly, 10000, "Ok", "Cancel")
        End If
        getstr()
        getstr()
        getstr()
        gethex(dwCSumplanFl)
        OurFileStreamRead.Close()

    End Sub
    ''' <summary>
    ''' On a mismatch, strTemp holds both values in hex as "read to calculated" before the startup
    ''' error is shown.
    ''' </summary>
    Public Sub SumError(ByVal RdVal As Integer, ByVal CalcVal As Integer, ByVal Filename As String)
        If (RdVal <> CalcVal) Then
            strTemp = Hex4(RdVal) & " to " & Hex4(CalcVal)
            startuperror()
        End If
    End Sub

    ''' <summary>
    ''' The form closes after the message, whichever button is pressed.
    ''' </summary>
    Public Sub startuperror()
        frmMsg.Show("Planner startup file has been modified or removed." & vbNewLine & "Please re-download this planner from http://downloads.example/planners.html" & vbNewLine & vbNewLine & "The Planner will now close.", vbOKOnly, 10000, "Ok", "Cancel")
        Me.Close()
    End Sub
    ''' <summary>
    ''' dwCSumplanFl is filled by plannerchecksumsread, so that must run before this comparison.
    ''' </summary>
    Public Sub PowerUpCheckSums()
        SumError(dwCSumplanFl, dwCSumplan, "planner.dat")
    End Sub

    Structure DataAtLowestCapacity
        Dim canReachMinimumHeight As Boolean
        Dim capacity As Double
        Dim radius As Double
        Dim stub As Double
        Dim fore As Double
        Dim dipp As Double
        Dim jib As Double
        Dim height As Double
        Dim slew As Double
        Dim cant As Double
        Dim grad As Double
        Dim pressureLtd As Integer


    End Structure

    Public Sub logsave()

        Dim filename As String = strDir & "\logged.dat"


        sw = File.AppendText(filename)
        Using sw

        End Using
    End Sub
    ' Structure for Safearcs 
    Structure safeArc
        Dim startArc As Integer
        Dim endArc As Integer
    End Structure

    Enum enumQuadrant
        Quadrant1 = 1
        Quadrant2 = 2
        Quadrant3 = 3
        Quadrant4 = 4
    End Enum
    Enum eLiftState

        enumUnreachable = 0
        enumReachable = 1

    End Enum
    Structure WorldAnglesStruct
        Dim angleA As Double
        Dim angleB As Double
        Dim reachable As eLiftState
    End Structure
    Structure PerpendicularDistanceToAnglesStruct
        Dim angleABack As Integer
        Dim angleBBack As Integer
        Dim angleAFront As Integer
        Dim angleBFront As Integer
        Dim reachable As Boolean

    End Structure


    ' Ticks of AdvancedTimer since the advanced options were shown.
    Private AdvancedCountdown As Integer

    ''' <summary>
    ''' Shows an empty passcode box; the advanced options show only when the passcode is typed.
    ''' </summary>
    Private Sub lblConfigMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblConfigMachine.Click
        AdvPassword.Text = ""
        AdvPassword.Visible = True
        AdvPassword.Focus()
    End Sub

    ''' <summary>
    ''' The passcode is dwPassword (Module2.Variables.vb); other text shows nothing. The advanced
    ''' options take the place of the view machine, info and max height buttons until
    ''' AdvancedTimer_Tick.
    ''' </summary>
    Private Sub AdvPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvPassword.TextChanged
        If AdvPassword.Text <> CStr(dwPassword) Then Exit Sub
        chkCantGradInter.Visible = True
        chkRadMethod.Visible = True
        btnSave.Visible = True
        btnViewMachine.Visible = False
        btnAdditionalInfo.Visible = False
        BtnGetMaxHeight.Visible = False
        codeentered = 1
        AdvancedCountdown = 0
        AdvancedTimer.Start()
    End Sub

    ''' <summary>
    ''' The advanced options hide after 20 ticks, so the timeout is 20 times the timer interval.
    ''' </summary>
    Private Sub AdvancedTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedTimer.Tick

        AdvancedCountdown += 1

        If AdvancedCountdown = 20 Then

            AdvancedTimer.Stop()
            chkCantGradInter.Visible = False
            chkRadMethod.Visible = False
            btnSave.Visible = False
            AdvPassword.Visible = False
            btnViewMachine.Visible = True
            btnAdditionalInfo.Visible = True
            BtnGetMaxHeight.Visible = True

            Label19.Focus()
            ' After the reset, the advanced options stay hidden until the code is entered again.
            codeentered = 0         'Reset the advanced flag
        End If

    End Sub

End Class
