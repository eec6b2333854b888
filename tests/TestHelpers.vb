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
''' message pump runs its start (Load, PowerUpTimer, StartupForm) until the startup text has been
''' closed with the form enabled, or the form has closed.
''' Unless told not to, it starts behind the startup check (WritePlanner). StartupForm is closed
''' with its OK button once it shows (its text is kept); Msg boxes are answered in turn by Answers.
''' Dispose closes the form and removes the planner.dat it wrote.
''' </summary>
Public Class StartedProgram
    Implements IDisposable
    Public ReadOnly Form As Form1
    Public ReadOnly Answers As MsgAnswers
    Public StartupText As String
    Private ReadOnly wrotePlanner As Boolean
    Private WithEvents poll As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal behindCheck As Boolean = True, Optional ByVal typed As String = Nothing, Optional ByVal replies As DialogResult() = Nothing)
        If behindCheck AndAlso Not File.Exists(PlannerFile) Then wrotePlanner = WritePlanner()
        Answers = New MsgAnswers(If(replies, {})) With {.Typed = typed}
        Form = Global.MelviVik.My.MyProject.Forms.Form1
        poll.Start()
        Form.Show()
        Dim until = Date.Now.AddSeconds(30)
        Do Until Form.IsDisposed OrElse (Form.Enabled AndAlso StartupText IsNot Nothing) OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Writes the planner.dat that the startup check accepts, with Form1's own writer, for the
    ''' startup file as it stands, counted as StartupForm counts it, in the folder DataFileRead
    ''' finds. False when there is no startup file.
    ''' </summary>
    Public Shared Function WritePlanner() As Boolean
        Dim startup = GetFileNameFromBaseName("NORVINIX Capacity Planner Startup", "rtf")
        If startup Is Nothing Then Return False
        Using text As New RichTextBox()
            text.LoadFile(startup)
            dwCSumplan = Len(text.Text)
        End Using
        DataFileRead()
        Global.MelviVik.My.MyProject.Forms.Form1.plannerchecksumssave()
        Return True
    End Function

    Public Shared ReadOnly Property PlannerFile As String
        Get
            Return IO.Path.Combine(ProgramFolder, "planner.dat")
        End Get
    End Property

    ''' <summary>The folder of the program and its data files, which DataFileRead makes strDir.</summary>
    Public Shared ReadOnly Property ProgramFolder As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory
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
        Global.MelviVik.My.MyProject.Forms.StartupForm = Nothing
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
