Module Dummies
    Public jibAttached As Boolean = False
    Public dblExtnPos As Double = 0
    Sub DoButton(ByRef TheVariable, ByVal TheMessage, ByRef TheLabelText, ByVal TheUnits)
    End Sub
    ''' <summary>
    ''' Always returns 0.
    ''' </summary>
    Function DoAny() As Integer
    End Function
    ''' <summary>
    ''' Empty body, so this always returns False.
    ''' </summary>
    Function checkWithinLimits(ByVal value As Double, ByVal CCWLimit As Double, ByVal CWLimit As Double) As Boolean
    End Function
End Module
