Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnLoadChart As System.Windows.Forms.Button
End Class
