Public Class emulator

End Class
