Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Set by DoCounterweightCheck; btnCalc_Click stops on any of them before calculating.
    Private RightWallHit As Boolean
    Private LeftWallHit As Boolean
    Private WallSetTooClose As Boolean
    Private SlewAngleToShow As Integer
    ' Set by ClearResults: with the ends swapped the lift is over the front end.
    Private LiftingOverTheFront As Boolean

    ''' <summary>
    ''' Takes the radius and the left/right distances to the centre line, entered in metres, into
    ''' millimetres for wallcalcs. Without walls it runs wallcalcs here to turn the ticked distances
    ''' into the slew range; with walls btnCalc_Click runs it after clearing the hit flags.
    ''' </summary>
    Private Sub DistanceToCentreLineCalcs()
        radiusMax = Val(txtMaxLiftRadius.Text) * 1000
        setLeftDistanceToCentre = Val(txtSetLeftDistanceToCentre.Text) * 1000
        setRightDistanceToCentre = Val(txtSetRightDistanceToCentre.Text) * 1000
        If chkWallRestrict.Checked = False Then
            wallcalcs()
        End If
    End Sub

    ''' <summary>
    ''' Slews the turret from the lifting end out to each end of the slew range that wallcalcs set,
    ''' a degree at a time. The tail corners stand tail x back and dblTailz across, so slewed phi off
    ''' the end line they reach tail x sin(phi) + dblTailz |cos(phi)| across, on the side away from
    ''' the boom: slewing right swings the counterweight into the left wall and slewing left into
    ''' the right wall. The first degree that passes a wall marks it hit, and SlewAngleToShow is the
    ''' last slew angle before it. A wall nearer than dblTailz is passed by the cab before any slew.
    ''' </summary>
    Private Sub DoCounterweightCheck()
        Dim tailx As Double
        Dim rightphi As Integer
        Dim leftphi As Integer
        Dim phi As Integer

        ' Retracted, the tail is shorter by the counterweight travel, as SetupCorners works it out.
        If chkCwtOut.Checked = True Then
            tailx = dblTailx
        Else
            tailx = dblTailx - (dblTailMax - dblTailMaxRet)
        End If

        ' Over the fixed end the range lies round 180, over the front end round 0/360.
        If LiftingOverTheFront Then
            rightphi = Val(txtSlewMax.Text)
            leftphi = 360 - Val(txtSlewMin.Text)
        Else
            rightphi = 180 - Val(txtSlewMin.Text)
            leftphi = Val(txtSlewMax.Text) - 180
        End If

        If chkwallleft.Checked = True Then
            If setLeftDistanceToCentre < dblTailz Then
                WallSetTooClose = True
            Else
                phi = TailPassesWallAt(tailx, rightphi, setLeftDistanceToCentre)
                If phi > 0 Then
                    LeftWallHit = True
                    SlewAngleToShow = If(LiftingOverTheFront, phi - 1, 180 - (phi - 1))
                End If
            End If
        End If

        If chkwallright.Checked = True Then
            If setRightDistanceToCentre < dblTailz Then
                WallSetTooClose = True
            Else
                phi = TailPassesWallAt(tailx, leftphi, setRightDistanceToCentre)
                If phi > 0 Then
                    RightWallHit = True
                    SlewAngleToShow = If(LiftingOverTheFront, 360 - (phi - 1), 180 + (phi - 1))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The first whole degree off the end line, up to lastPhi, at which the tail corner reaches
    ''' further across than the wall; 0 when it stays clear.
    ''' </summary>
    Private Function TailPassesWallAt(ByVal tailx As Double, ByVal lastPhi As Integer, ByVal wall As Double) As Integer
        Dim phi As Integer
        For phi = 1 To lastPhi
            If tailx * Math.Sin(phi * DEGTORAD) + dblTailz * Math.Abs(Math.Cos(phi * DEGTORAD)) > wall Then Return phi
        Next
        Return 0
    End Function

End Class
