''' <summary>
''' Declares the emulator class; this declaration adds no members.
''' </summary>
Public Class emulator

End Class
