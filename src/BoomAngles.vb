''' <summary>
''' Edits the minimum and maximum angle limits for the stub, fore, dipper and alt dipper or jib
''' sections, which are held in shared variables outside this form. Load copies those variables into
''' the text boxes with one decimal place, and it hides the rows that the current dblMf and
''' dwAltDipOpt settings do not use. Each text box is checked when it loses focus and then
''' reformatted. Exit and Save copy the text back into the shared variables through updateLimits,
''' and Save then writes them to the data file.
''' </summary>
Public Class BoomAngles
    ''' <summary>
    ''' A single provider serves all eight boxes: the Validating handler sets an error on a box and
    ''' the Validated handler clears it.
    ''' </summary>
    Dim errorProvider1 As New ErrorProvider()

    Private Sub BoomAngles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtStubMin.Text = Format(dblStubMin, "0.0")
        txtStubMax.Text = Format(dblStubMax, "0.0")

        ' When dblMf is zero the fore row stays hidden and unfilled, and updateLimits skips it
        ' under the same test, so the empty boxes are never parsed.
        If dblMf = 0 Then
            txtForeMin.Visible = False
            txtForeMax.Visible = False
            lblFore.Visible = False
        Else
            txtForeMin.Text = Format(dblForeMin, "0.0")
            txtForeMax.Text = Format(dblForeMax, "0.0")
        End If

        txtDipperMin.Text = Format(dblDipperMin, "0.0")
        txtDipperMax.Text = Format(dblDipperMax, "0.0")

        ' The alt dipper option and any option value of 3 or more fill the same alt dipper
        ' variables and differ only in the label, for example "Jib" when the option is 3.
        If dwAltDipOpt = eSpecialSensorOpt.altDipper Then 'CCJIB3.1
            lblAltJib.Text = "Alt Dipper"
            txtAltJibMin.Text = Format(dblAltDipperMin, "0.0")
            txtAltJibMax.Text = Format(dblAltDipperMax, "0.0")
        ElseIf dwAltDipOpt >= 3 Then
            lblAltJib.Text = "Jib"
            txtAltJibMin.Text = Format(dblAltDipperMin, "0.0")
            txtAltJibMax.Text = Format(dblAltDipperMax, "0.0")
        Else
            lblAltJib.Visible = False
            txtAltJibMax.Visible = False
            txtAltJibMin.Visible = False
        End If

    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        updateLimits()
        Me.Close()

    End Sub


    Private Sub updateLimits()

        ' The back stub limit is always overwritten with the same value as the stub maximum.
        dblStubBack = Convert.ToDouble(txtStubMax.Text)
        dblStubMax = Convert.ToDouble(txtStubMax.Text)
        dblStubMin = Convert.ToDouble(txtStubMin.Text)
        If dblMf <> 0 Then
            dblForeMax = Convert.ToDouble(txtForeMax.Text)
            dblForeMin = Convert.ToDouble(txtForeMin.Text)
        End If
        ' Every branch reads the dipper boxes, and the alt boxes are read only under the same
        ' conditions that left them visible in Load.
        If dwAltDipOpt = eSpecialSensorOpt.altDipper Then
            dblDipperMax = Convert.ToDouble(txtDipperMax.Text)
            dblDipperMin = Convert.ToDouble(txtDipperMin.Text)
            dblAltDipperMax = Convert.ToDouble(txtAltJibMax.Text)
            dblAltDipperMin = Convert.ToDouble(txtAltJibMin.Text)
        ElseIf dwAltDipOpt >= 3 Then
            dblDipperMax = Convert.ToDouble(txtDipperMax.Text)
            dblDipperMin = Convert.ToDouble(txtDipperMin.Text)

            dblAltDipperMax = Convert.ToDouble(txtAltJibMax.Text)
            dblAltDipperMin = Convert.ToDouble(txtAltJibMin.Text)
        Else
            dblDipperMax = Convert.ToDouble(txtDipperMax.Text)
            dblDipperMin = Convert.ToDouble(txtDipperMin.Text)
        End If

    End Sub


    Private Sub textBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDipperMax.Validating, txtDipperMin.Validating, txtAltJibMax.Validating, txtAltJibMin.Validating, txtStubMax.Validating, txtStubMin.Validating, txtForeMax.Validating, txtForeMin.Validating

        Dim strErr As String
        Dim txtToCheck As TextBox
        Dim s As String

        txtToCheck = CType(sender, TextBox)
        strErr = ""
        Try
            'Call the function to validate the contents of the text box.      
            s = txtToCheck.Text


            ' A failed check still falls through to the 360 test below.
            If Not planning.ValidAngle(s, strErr) Then '4.4.02
                ' Cancel the event
                e.Cancel = True
                ' Selecting the whole entry lets the user retype it, since the cancelled event
                ' keeps focus in this box.
                txtToCheck.Select(0, txtToCheck.Text.Length())
                errorProvider1.SetError(txtToCheck, strErr)
            End If
            ' Only an entry of exactly 360 becomes 0.0, and text
            ' that is not a number throws into the Catch below.
            If CDbl(s) = 360 Then
                txtToCheck.Text = "0.0"
            End If
        Catch
            ' Cancel the event and select the text to be corrected by the user.
            e.Cancel = True
            txtToCheck.Select(0, txtToCheck.Text.Length())
            errorProvider1.SetError(txtToCheck, "Invalid Entry")
        End Try

    End Sub

    Private Sub textBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDipperMax.Validated, txtDipperMin.Validated, txtAltJibMax.Validated, txtAltJibMin.Validated, txtStubMax.Validated, txtStubMin.Validated, txtForeMax.Validated, txtForeMin.Validated
        ' Confirm that the entry is a decimal value.
        Dim checkedTextBox As TextBox = CType(sender, TextBox)
        Try
            ' WinForms raises this only when Validating was not cancelled, so for example "12"
            ' becomes "12.0".
            checkedTextBox.Text = Format(Convert.ToDecimal(checkedTextBox.Text), "0.0") '4.5.02 added Format
        Catch
            ' Do Nothing
        End Try
        errorProvider1.SetError(checkedTextBox, "")
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            updateLimits()
            ' The limits must be copied from the boxes before this call, or the file would get the
            ' old values.
            DataFileSave()
            MessageBox.Show("Saved OK")
        Catch ex As Exception
            MessageBox.Show("Save Failed")
        End Try

    End Sub

End Class
