''' <summary>
''' Shows help as a form whose OK button simply closes it.
''' </summary>
Public Class Help

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub


End Class
