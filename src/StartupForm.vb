Option Explicit On
''' <summary>
''' Shows the startup document read-only when the form loads, and closes it on OK. On load it looks
''' up the file's path, loads it into the rich text box, stores a count taken over its text in
''' dwCSumplan, and then calls Form1.plannerdatpresent. Form1's checksum steps run only when
''' plannerfilepresent is 1. If no path is found, Form1.startuperror runs instead.
''' </summary>
Public Class StartupForm
    Const STARTUP_FILE_BASE_NAME As String = "NORVINIX Capacity Planner Startup"
    Const STARTUP_FILE_TYPE As String = "rtf"

    ''' <summary>
    ''' The hidden Button1 has no handler here.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub StartupForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Nothing marks "no startup file" for the branch below.
        Dim FileName As String = Nothing
        Try
            ' Any failure to locate the file is treated like a missing file and ends in
            ' startuperror.
            FileName = GetFileNameFromBaseName(STARTUP_FILE_BASE_NAME, STARTUP_FILE_TYPE)
        Catch ex As Exception
            FileName = Nothing
        End Try

        If Not FileName Is Nothing Then
            rTxtStartup.ReadOnly = True
            Try
                rTxtStartup.LoadFile(FileName)
                rTxtStartup.Select(Start:=0, length:=0) 'Deselect Selected Text. 
            Catch ex As ArgumentException
                Info = "Startup file is not ASCII or RTF"
                Call frmMsg.Show(Info, MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
                Dispose()
            End Try
            startupcheck = 0
            ' Visits each index from 0 to length minus 1, selecting one character at a time. Empty
            ' text gives no passes and a count of 0.
            For xlen& = 0 To Len(rTxtStartup.Text) - 1
                rTxtStartup.SelectionStart = xlen
                rTxtStartup.SelectionLength = 1
                If Asc(rTxtStartup.TextLength) > 32 And Asc(rTxtStartup.TextLength) <= 126 Then
                    startupcheck = startupcheck + 1
                End If
            Next
            dwCSumplan = CInt(startupcheck)
            Form1.plannerdatpresent()
            If plannerfilepresent = 1 Then
                ' The checksums are read before the power-up check runs on them.
                Form1.plannerchecksumsread()
                Form1.PowerUpCheckSums()
            End If
        Else
            ' Reached both when the lookup returned Nothing and when it threw.
            Form1.startuperror()
        End If

    End Sub
End Class
