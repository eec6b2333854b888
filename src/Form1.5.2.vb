' Handles part of the main form's input behaviour and its startup check on planner.dat. The single
' and tandem radio handlers switch which load fields are shown. Tandem mode opens COP008 while
' cop008shown is 0; otherwise it reveals btncop008. The Leave handlers reformat typed numbers with
' Val and Format, so the boxes always hold a fixed number of decimals. plannerchecksumssave writes
' planner.dat and plannerchecksumsread fills dwCSumplanFl from it, which PowerUpCheckSums compares
' with dwCSumplan, closing the form on a mismatch.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Math
Imports MelviVik.Form1


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub btnsingle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsingle.CheckedChanged
        If btnsingle.Checked Then
            Label57.Text = "Load to be Lifted"
            Label18.Visible = True
            txtAttachLoad.Visible = True
            ' Each switch to single mode overwrites any typed attachment load with 0.50, and
            ' tandem mode writes 0.00 instead, so the value never survives a mode change.
            txtAttachLoad.Text = "0.50"
            Label22.Visible = True
            Label3.Visible = True
            lblTotalLoad.Visible = True
            Label24.Visible = True
            btncop008.Visible = False

        End If
    End Sub
    Private Sub btntandem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntandem.CheckedChanged
        If btntandem.Checked Then
            Label57.Text = "Target Load"
            Label18.Visible = False
            txtAttachLoad.Visible = False
            txtAttachLoad.Text = "0.00"
            Label22.Visible = False
            Label3.Visible = False
            lblTotalLoad.Visible = False
            Label24.Visible = False
            ' While COP008 is opened from here, both mode buttons are disabled, so the mode can't
            ' change until something enables them again.
            If cop008shown = 0 Then
                COP008.Show()
                btnsingle.Enabled = False
                btntandem.Enabled = False
            Else
                ' Once COP008 has been shown, it stays reachable through btncop008, which single
                ' mode hides again.
                btncop008.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Without a Handles clause this runs only when attached with AddHandler. Val stops at the
    ''' first character it can't read, so "12.5m" becomes 12.50 and empty text becomes 0.00.
    ''' </summary>
    Private Sub txtHeightMin_leave(ByVal sender As Object, ByVal e As System.EventArgs)
        txtHeightMin.Text = Format(Val(txtHeightMin.Text), "0.00")
    End Sub
    Private Sub txtHeightMax_leave(ByVal sender As Object, ByVal e As System.EventArgs)
        txtHeightMax.Text = Format(Val(txtHeightMax.Text), "0.00")
    End Sub

    Private Sub txtStubStartM_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStubStartM.Leave
        txtStubStartM.Text = Format(Val(txtStubStartM.Text), "0.00")
    End Sub
    Private Sub txtMaxLiftRadius_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtMaxLiftRadius.Text = Format(Val(txtMaxLiftRadius.Text), "0.00")
    End Sub
    Private Sub txtMinLiftRadius_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMinLiftRadius.Leave
        txtMinLiftRadius.Text = Format(Val(txtMinLiftRadius.Text), "0.00")
    End Sub
    Private Sub txtSetLeftDistanceToCentre_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSetLeftDistanceToCentre.Leave

        ' Edge style applies only when the right wall alone is checked; the distance is then
        ' rounded to a whole number, so 3.6 becomes 4, and any other wall combination keeps two
        ' decimals.
        If chkwallright.Checked AndAlso Not chkwallleft.Checked Then        ' edge style - so no decimal point
            txtSetLeftDistanceToCentre.Text = Format(Val(txtSetLeftDistanceToCentre.Text), "0")
        Else
            txtSetLeftDistanceToCentre.Text = Format(Val(txtSetLeftDistanceToCentre.Text), "0.00")
        End If

    End Sub
    Private Sub txtSetRightDistanceToCentre_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSetRightDistanceToCentre.Leave

        ' Mirrors the left-side rule: only the left wall checked gives whole numbers.
        If chkwallleft.Checked AndAlso Not chkwallright.Checked Then        ' edge style - so no decimal point
            txtSetRightDistanceToCentre.Text = Format(Val(txtSetRightDistanceToCentre.Text), "0")
        Else
            txtSetRightDistanceToCentre.Text = Format(Val(txtSetRightDistanceToCentre.Text), "0.00")
        End If

    End Sub
    Private Sub txtPickLoad_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtPickLoad.Text = Format(Val(txtPickLoad.Text), "0.00")
    End Sub
    Private Sub txtAttachLoad_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtAttachLoad.Text = Format(Val(txtAttachLoad.Text), "0.00")
    End Sub
    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        UserFileSave()

    End Sub
    ''' <summary>
    ''' A missing planner.dat leads to a passcode prompt: a wrong code closes the form, and the
    ''' right one writes a fresh planner.dat. When the file exists, nothing happens.
    ''' </summary>
    Sub plannerdatpresent()

        Dim E_error As String

        E_error = strDir & "\planner.dat"

        If File.Exists(E_error) = False Then

            frmMsg.TextBox1.Visible = True
            frmMsg.Show(dsNofile & " planner.dat " & dstoread & vbCrLf & vbCrLf & "Please enter the passcode below to continue", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")

            ' The entered text is compared with plannercode as soon as frmMsg.Show returns.
            If (frmMsg.TextBox1.Text <> plannercode) Then

                Me.Close()

            Else

                plannerchecksumssave()

            End If

            ' plannerfilepresent is cleared on both outcomes of a missing file; an existing file
            ' leaves it untouched.
            plannerfilepresent = 0  'stops error message from appearing
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Deletes any existing planner.dat before appending, so the file holds only the lines written
    ''' here.
    ''' </summary>
    Sub plannerchecksumssave()    ' save machine info used to create certificate  01 017 09 changed to %HHHHHHHH% format 

        Dim E_fpath As String

        E_fpath = strDir & "\planner.dat"

        If File.Exists(E_fpath) Then File.Delete(E_fpath)

        ' Create the StreamWriter object for writing

        sw = File.AppendText(E_fpath)     ' 01 017 09 changed to %HHHHHHHH% format 

        Using sw

            ' plannerchecksumsread takes one getstr value for the version, three more getstr
            ' values, then one gethex value, so the order of values written here must stay matched
            ' to that.
            sw.WriteLine("' Written at {0}", Format(Now, "ddMMMyy HH:mm:ss"))
            sw.WriteLine("1.0   ' strFormatVersion")
            sw.WriteLine("{0}   ' strMake", strMake)
            sw.WriteLine("{0}   ' strModel", strModel)
            sw.WriteLine("{0}   ' strSerNo", strSerNo)
            sw.WriteLine()
            sw.WriteLine("' Checksum of Planner Machine Info File")
            ' Hex4 writes the checksum as text; gethex in the reader turns it back into
            ' dwCSumplanFl.
            sw.WriteLine("{0}   ' dwCSumplan,Planner Startup File", Hex4(dwCSumplan))
            ' WE no longer run from the planner.ini file so we do not need the planner.ini checksum

        End Using

    End Sub
    Sub plannerchecksumsread()    'read machine info used to create certificate  01 017 09 changed to %HHHHHHHH% format 
        Dim strPath As String

        strPath = strDir & "\planner.dat"

        OurFileStreamRead = File.OpenText(strPath)

        dwLineNo = 1

        ' CDbl followed by Format normalises the version, so "1" and "1.0" both compare equal to
        ' "1.0"; text CDbl can't parse raises an exception here.
        strFormatVersion = Format(CDbl(getstr()), "0.0")

        ' A wrong version only shows a message; reading continues with the remaining lines.
        If strFormatVersion <> "1.0" Then
            frmMsg.Show("Requires checksums.dat format 1.0, found=" & strFormatVersion, MsgBoxStyle.OkOnly, 10000, _
                          "Ok", "Cancel")
        End If

        getstr()            ' strMake  comment line
        getstr()            ' temp string not used
        getstr()            ' teat string not used
        gethex(dwCSumplanFl)


        OurFileStreamRead.Close()


    End Sub
    ''' <summary>
    ''' On a mismatch, the read and calculated values are stored as Hex4 text joined by " to " in
    ''' strTemp before startuperror shows its message and closes the form.
    ''' </summary>
    Sub SumError(ByVal RdVal As Integer, ByVal CalcVal As Integer, ByVal Filename As String)
        If RdVal <> CalcVal Then
            strTemp = Hex4(RdVal) & " to " & Hex4(CalcVal)
            startuperror()
        End If
    End Sub
    Sub startuperror()
        frmMsg.Show("Planner startup file has been modified or removed." & vbNewLine & _
            "Please re-download this planner from http://www.planner-downloads.example/planners.html" & vbNewLine & vbNewLine & _
        "The Planner will now close.", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        Me.Close()
    End Sub

    ' Checksum files to prevent user file changes from being used
    Sub PowerUpCheckSums()


        ' Only the planner.dat checksum is compared, so plannerchecksumsread must already have
        ' filled dwCSumplanFl.
        SumError(dwCSumplanFl, dwCSumplan, "planner.dat")



    End Sub


    Enum enumQuadrant
        Quadrant1 = 1
        Quadrant2 = 2
        Quadrant3 = 3
        Quadrant4 = 4
    End Enum


    Structure safeArc
        Dim startArc As Integer
        Dim endArc As Integer
    End Structure

    ''' <summary>
    ''' reachable uses eLiftState here, while PerpendicularDistanceToAnglesStruct uses a Boolean for
    ''' the same idea.
    ''' </summary>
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

    ''' <summary>
    ''' enumUnreachable has the value 0, the default, so a new WorldAnglesStruct starts out
    ''' unreachable.
    ''' </summary>
    Enum eLiftState
        enumUnreachable
        enumReachable

    End Enum

    ''' <summary>
    ''' In a new value canReachMinimumHeight is False and every number is 0 until filled in.
    ''' </summary>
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


    ''' <summary>
    ''' File.AppendText creates logged.dat when it is absent, and the Using block disposes the
    ''' writer at its end.
    ''' </summary>
    Sub logsave()           'v541  read and write to file

        Dim E_fpath As String

        E_fpath = strDir & "\logged.dat"

        ' Create the StreamWriter object for writng
        sw = File.AppendText(E_fpath)

        Using sw

        End Using


    End Sub


End Class
