Module Dummies
    Public jibAttached As Boolean = False
    Public dblExtnPos As Double = 0
    ''' <summary>
    ''' The entry of one value. KeyisOK tells the caller whether a number was entered; on Cancel,
    ''' an empty or a non-numeric entry the variable and label keep what they held.
    ''' </summary>
    Sub DoButton(ByRef TheVariable, ByVal TheMessage, ByRef TheLabelText, ByVal TheUnits)
        Dim strEntry As String = InputBox(TheMessage, , TheVariable)
        KeyisOK = IsNumeric(strEntry)
        If KeyisOK Then
            TheVariable = Val(strEntry)
            TheLabelText = TheVariable & TheUnits
        End If
    End Sub
    ''' <summary>
    ''' Always returns 0.
    ''' </summary>
    Function DoAny() As Integer
    End Function
    ''' <summary>
    ''' True when value lies on the arc from CCWLimit clockwise to CWLimit, limits included; a
    ''' CCW limit above the CW one wraps through 0, so 315 to 0 takes 315 to 360 and 0.
    ''' </summary>
    Function checkWithinLimits(ByVal value As Double, ByVal CCWLimit As Double, ByVal CWLimit As Double) As Boolean
        If CCWLimit <= CWLimit Then Return value >= CCWLimit And value <= CWLimit
        Return value >= CCWLimit Or value <= CWLimit
    End Function
End Module
