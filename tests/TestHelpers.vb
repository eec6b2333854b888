Imports System.Collections.Generic

''' <summary>Points strDir at a fresh folder for one test, and back when disposed.</summary>
Public Class TempDataFolder
    Implements IDisposable
    Public ReadOnly Path As String
    Private ReadOnly oldDir As String

    Public Sub New()
        Path = IO.Path.Combine(IO.Path.GetTempPath(), "melvivik-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path)
        oldDir = strDir
        strDir = Path
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        strDir = oldDir
        Try
            Directory.Delete(Path, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

''' <summary>
''' Answers the program's modal Msg boxes in turn (a WinForms timer ticks inside ShowDialog) and
''' keeps the text of each box it answered.
''' </summary>
Public Class MsgAnswers
    Implements IDisposable
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private WithEvents poll As New Timer With {.Interval = 50}
    Public ReadOnly Seen As New List(Of String)
    ''' <summary>Typed into a box that asks for text (the passcode box) before it is answered.</summary>
    Public Typed As String

    Public Sub New(ParamArray replies As DialogResult())
        For Each r In replies
            answers.Enqueue(r)
        Next
        poll.Start()
    End Sub

    Private Sub poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
        For Each f In Application.OpenForms.OfType(Of Msg)().ToList()
            If f.Visible AndAlso f.Modal Then
                Seen.Add(f.lblMsg.Text.Trim())
                If Typed IsNot Nothing AndAlso f.TextBox1.Visible Then f.TextBox1.Text = Typed
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        poll.Stop()
        poll.Dispose()
    End Sub
End Class

''' <summary>
''' Starts the program as My.MyApplication does: the default instance of Form1 is shown and the
''' message pump runs its start (Load, PowerUpTimer) until the form is enabled or has closed.
''' Behind the startup check, unless told not to, it writes planner.dat with Form1's own writer for
''' the startup text as StartupForm counts it. StartupForm is closed with its OK button once it
''' shows (its text is kept); Msg boxes are answered in turn by Answers. Dispose closes the form
''' and removes the planner.dat it wrote.
''' </summary>
Public Class StartedProgram
    Implements IDisposable
    Public ReadOnly Form As Form1
    Public ReadOnly Answers As MsgAnswers
    Public StartupText As String
    Private ReadOnly wrotePlanner As Boolean
    Private WithEvents poll As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal behindCheck As Boolean = True, Optional ByVal typed As String = Nothing, Optional ByVal replies As DialogResult() = Nothing)
        Answers = New MsgAnswers(If(replies, {})) With {.Typed = typed}
        Form = Global.MelviVik.My.MyProject.Forms.Form1
        Form.Show()
        If behindCheck AndAlso Not Form.IsDisposed AndAlso Not File.Exists(PlannerFile) Then
            Dim startup = GetFileNameFromBaseName("NORVINIX Capacity Planner Startup", "rtf")
            If startup IsNot Nothing Then
                Using text As New RichTextBox()
                    text.LoadFile(startup)
                    dwCSumplan = Len(text.Text)
                End Using
                Form.plannerchecksumssave()
                wrotePlanner = True
            End If
        End If
        poll.Start()
        Dim until = Date.Now.AddSeconds(30)
        Do Until Form.IsDisposed OrElse Form.Enabled OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    Public Shared ReadOnly Property PlannerFile As String
        Get
            Return IO.Path.Combine(strDir, "planner.dat")
        End Get
    End Property

    Private Sub poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
        For Each f In Application.OpenForms.OfType(Of StartupForm)().ToList()
            If f.Visible Then
                StartupText = f.rTxtStartup.Text
                f.btnOK.PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        poll.Stop()
        poll.Dispose()
        For Each f In Application.OpenForms.OfType(Of StartupForm)().ToList()
            f.Dispose()
        Next
        If Not Form.IsDisposed Then
            Form.Close()
            Form.Dispose()
        End If
        If wrotePlanner Then File.Delete(PlannerFile)
        Answers.Dispose()
    End Sub
End Class

<CollectionDefinition("Program", DisableParallelization:=True)>
Public Class ProgramCollection
End Class
