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
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        poll.Stop()
        poll.Dispose()
    End Sub
End Class

<CollectionDefinition("Program", DisableParallelization:=True)>
Public Class ProgramCollection
End Class
