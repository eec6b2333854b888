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

    ' issue 5 (walls)
    Private Sub DistanceToCentreLineCalcs() : End Sub
    Private Sub DoCounterweightCheck() : End Sub
    Private RightWallHit, LeftWallHit, WallSetTooClose, LiftingOverTheFront As Boolean
    Private SlewAngleToShow As Integer

End Class
