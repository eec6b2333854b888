Namespace My
    ' With MyType WindowsForms the program starts here: the main form is Form1.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MelviVik.Form1
        End Sub
    End Class
End Namespace
