' TEMPORARY: placeholders so the build compiles while the real members are written.
' Each block belongs to one issue; whoever writes a member deletes its line here. This file must be
' empty and deleted before the work is done.
Partial Public Class Form1

    ' issue 4 (Calculate)
    Private Sub getbackstabangles() : End Sub
    Private Sub FindLiftsAtSpecifiedHeights() : End Sub
    Private Sub First_Result() : End Sub
    Private Sub resetPicResult() : End Sub
    Private Sub InitialiseScreenWidgets() : End Sub
    Private Sub getCircumstances() : End Sub
    Private Function DoRadHgt(ByVal r As Double, ByVal h As Double) As eLiftState : End Function
    Private Sub colmarcwtout() : End Sub
    Private Sub updatecapacity() : End Sub
    Private b, c, g As Integer
    Public Sub FindHighestReachablePointsAtSlewAngle(ByVal s As Double, ByVal l As List(Of ReachableLiftPoint)) : End Sub
    Public Sub FindLowestReachablePointsAtSlewAngle(ByVal s As Double, ByVal l As List(Of ReachableLiftPoint)) : End Sub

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
