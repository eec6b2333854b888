' TEMPORARY: placeholders so the build compiles while the real members are written.
' Each block belongs to one issue; whoever writes a member deletes its line here. This file must be
' empty and deleted before the work is done.
Partial Public Class Form1

    ' issue 5 (walls)
    Private Sub DistanceToCentreLineCalcs() : End Sub
    Private Sub DoCounterweightCheck() : End Sub
    Private RightWallHit, LeftWallHit, WallSetTooClose, LiftingOverTheFront As Boolean
    Private SlewAngleToShow As Integer

    ' issue 6 (tandem)
    Private Sub SetupTargetLoad() : End Sub
    Private Enum TernaryRasterOperations : SRCCOPY : End Enum

    ' issue 7 (advanced)
    Private AdvancedCountdown As Integer

End Class

Partial Module planning
    ' issue 6
    Public OldStyleTandemLift, TandemLiftRequired, infoshown As Boolean
End Module

' issue 7
Public Class _4BoomCalcOptions : Inherits Form : End Class
