Module planning
    Public Const SWVERSION_PLANNER As String = "v9.45"
    ' The program's folder, where the user guide ships.
    Public path As String = IO.Path.GetFullPath(AppDomain.CurrentDomain.BaseDirectory & IO.Path.DirectorySeparatorChar)
    Public checksumpath As String
    Public startupcheck As Long
    Public dwCSumplanFl As Integer
    Public dwCSumplan As Integer
    Public plannerfilepresent As Integer
    Public plannercode As String
    Public codeentered As Integer
    Public cop008shown As Integer
    'tandem lift: TandemLiftRequired for either tandem method, OldStyleTandemLift for the 66% duty
    Public TandemLiftRequired As Boolean
    Public OldStyleTandemLift As Boolean
    'True while pnlinfo shows in place of pnlArcs
    Public infoshown As Boolean
    Public cop008copied As Integer
    'copy for cop008
    Public targetloadforplanner As Decimal
    Public Info As String
    Public dblGradVal As Double
    Public termstr As String
    Public txtResult1 As String
    Public TargetLoad As Double
    Public Calcount As Integer
    Public Redfound As Boolean
    Public dblStepped As Double
    Public dwStepped As Integer
    Public windowmax As Integer
    Public centrelineinfoshown As Integer
    Public virtualwallinfoshown As Integer

    Public SpotOk As Boolean

    Public bmRail As Bitmap
    Public bmOrient As Bitmap
    Public ArcCream As Color
    Public ArcPink As Color
    Public ArcGreen As Color
    Public ArcSalmon As Color
    Public ArcOrange As Color
    Public ArcFillPink As SolidBrush
    Public ArcFillCream As SolidBrush
    Public ArcFillSalmon As SolidBrush
    Public ArcFillGreen As SolidBrush
    Public ArcFillOrange As SolidBrush

    Public dotted As Pen
    Public walldot As Pen
    Public fromcentre As Pen

    Public FtLt As Integer
    Public FtRt As Integer
    Public BkLt As Integer
    Public BkRt As Integer

    Public dwSlewMin As Integer
    Public dwSlewMax As Integer
    Public picBox As Rectangle
    Public picBoxStab As Rectangle

    '------------------6.0
    Public RatMin() As Double
    Public Gn() As Boolean
    Public GntoRd() As Integer
    Public RdtoGn() As Integer
    Public numberOfArcsFound As Integer

    Public StubStart As String
    Public HgtRestrict As Integer
    Public WallRestrict As Integer
    Public StubM As Double
    Public StubOff As Double
    Public StubA As Double

    '----------------8.93
    Public jibLength As Double
    Public dipperLength As Double
    '
    ''------------------------------------------------------------8.82
    Public helpProcess As System.Diagnostics.Process

    '------------------9.08
    Public CalculationDone As Boolean

    '------9.15
    Public TopFound As Double '---lightest end of top end to check for crush in backwards stability
    Public TopHighest As Double '---highest reading of above
    Public BackwardsStabilityCutsActivated As Boolean

    Public perpendicularDistancesToCentreLine() As Double
    Public radiusMin As Double
    Public radiusMax As Double
    Public setLeftDistanceToCentre As Double
    Public setRightDistanceToCentre As Double
    Public doCalculationsForBothEndsOfMachine As Boolean
    Public usingSetDistanceToCentre As Boolean

    '------------------------------------------9.18
    Public ldist As Double
    Public slewsinleft As Double
    Public slewleft As Integer
    Public rdist As Double
    Public slewsinright As Double
    Public slewright As Integer
    Public slewfromwallright As Integer '------------9.70
    Public slewfromwallleft As Integer '------------9.70

    'public variables to allow wall updates from graph mouse location
    Public WallPosL As Integer
    Public WallPosR As Integer
    '------------------------------------------------------9.45
    Public heightlimited As Integer
    Public dwOriginalTandLift As Integer
    Public dwTandLift As Integer

    Public dipperheight As Double
    Public dipperramheight As Double

    Public dipperheightfound As Boolean
    Public heightOutOfReachMessageShown As Boolean

    Public minbackstabmsgshown As Boolean
    Public maxbackstabmsgshown As Boolean
    Public txtcantval As Double
    Public loginfo1 As Double
    Public loginfo2 As Double
    Public loginfo3 As Double
    Public loginfo4 As Double
    Public loginfo5 As Double

    Public backstab1 As String
    Public backstab2 As String


    Public bsslewmin As Integer
    Public bsslewmax As Integer
    Public endswapped As Integer
    Public fullcircle As Integer
    Public wallcheck As Double
    Public dwcwtout As Integer
    Public wallallow As Integer
    Public leftwallallow As Integer
    Public rightwallallow As Integer

    ' Enable the user users to make backwards stability calcs only, with a jib or longreach with a limited reach long boom
    Public maxreach As Double
    Public colmarwithcwtout As Boolean

    '------------------------------------------9.54
    Public fourboomCalcOpt As eCalcOptions

    Enum eCalcOptions
        full = 0   'with the 4 boom the full reach of both spotting booms is possible at 180 and a many maxtrix calcs are done
        jibhoriz = 1   'with the 4 boom the jib must be horizontal but at the same time the forward sw cannot exceed 180
        longReach = 2   'with the 4 boom only the full reach at 180 is investigated but only as though the 4 boom is attached to a long reach boom
        shortReach = 3   'with the 4 boom only the full reach at 180 is investigated but only as though the 4 boom is attached to a short reach boom
    End Enum

    ''' <summary>
    ''' Runs one capacity update. TargetLoad is copied into dblMl on every call, so a load written
    ''' straight into dblMl is replaced on the next run. Calcount rises by one per call.
    ''' </summary>
    Public Sub UpdatesHere()
        Calcount = Calcount + 1
        DoArm()
        DoRam()
        dblMl = TargetLoad 'set planner target into main dblMl, currently input in a spotting point defined in a spotting chart
        DoMcCogs()
        DoTipping()
    End Sub
    '----------------------------------------------------------------9.17.2
    Public Sub SetAGlobs(ByVal a1 As Double, ByVal a2 As Double, ByVal a3 As Double, Optional a4 As Double = 0)
        dblPreBoomA = Math.Round(a1, 1)
        dblFPreBoomA = dblPreBoomA
        dblPreBoomTarg = dblPreBoomA
        ' When dblMf is 0, a2 is ignored and the fore boom fields keep their earlier values.
        If dblMf <> 0 Then
        dblForeBoomA = Math.Round(a2, 1)
        dblFForeBoomA = dblForeBoomA
        dblForeBoomTarg = dblForeBoomA
        End If
        ' dwHookOn = 3 is tested first and wins over dwAltDipFit. Only this branch reads a4; if it
        ' is left out, the alt dipper angle is set to 0.
        If dwHookOn = 3 Then
            dblDipperA = Math.Round(a3, 1)
            dblFDipperA = dblDipperA
            dblDipperTarg = dblDipperA
            dblEitherDipperA = dblDipperA
            dblAltDipperA = Math.Round(a4, 1)
            dblFAltDipperA = dblAltDipperA
            dblAltDipperTarg = dblAltDipperA
        ElseIf dwAltDipFit = 1 Then
            dblAltDipperA = Math.Round(a3, 1)
            dblFAltDipperA = dblAltDipperA
            dblDipperTarg = dblAltDipperA
            dblEitherDipperA = dblAltDipperA
        Else
            dblDipperA = Math.Round(a3, 1)
            dblFDipperA = dblDipperA
            dblDipperTarg = dblDipperA
            dblEitherDipperA = dblDipperA
            'OK why have we got three dipper angles dipperA, fdipperA and dipperTarg
            'main thing is to set dipperA and then do updates
        End If
    End Sub

    '----------------------------------------8.95 aug2009
    Public Function ValidAngle(ByVal angleStr As String, ByRef errorMessage As String) As Boolean

        Dim angle As Double

        Try
            ' Text that is not a number, or is too large for Decimal, throws and lands in the
            ' Catch. A Nothing string converts to 0 and passes.
            angle = Convert.ToDecimal((angleStr))

            If angle >= 0 And angle <= 360 Then
                ValidAngle = True
            Else
                errorMessage = "Invalid angle"
                ValidAngle = False
            End If
            'if necessary to change please ammend all changes here
        Catch
            errorMessage = "Invalid angle"
            ValidAngle = False
        End Try

    End Function

    Public Sub LogToFile(Optional ByVal FileName As String = "logfile.csv", Optional ByVal NoSplash As Integer = 0)
        'Restore functionality disabled aug2012
    End Sub
    ''' <summary>
    ''' Returns the short name of the first entry in the current working directory whose name starts
    ''' with fileBaseName and ends with fileType, or Nothing when none matches. The working
    ''' directory can differ from the program folder. Listing order is not fixed, so with several
    ''' matches the one returned can vary.
    ''' </summary>
    Public Function GetFileNameFromBaseName(ByVal fileBaseName As String, ByVal fileType As String) As String
        Dim fullFileNames() As String
        'determine name of cop file
        Dim shortFileName As String = Nothing
        'default return value of no file found
        Dim fileNameToUse As String = Nothing
        Dim sessFpath As String = IO.Directory.GetCurrentDirectory.ToString
        ' fileType is given without the dot. A three-letter pattern such as *.cop also matches
        ' longer extensions such as .copx; the EndsWith test below drops those. Matching directory
        ' names are listed too.
        fullFileNames = IO.Directory.GetFileSystemEntries(sessFpath, "*." & fileType)
        For Each fname As String In fullFileNames
            shortFileName = IO.Path.GetFileName(fname)
            ' StartsWith and EndsWith are case-sensitive, unlike the pattern above, so a name that
            ' differs only in case is skipped.
            If shortFileName.StartsWith(fileBaseName) AndAlso shortFileName.EndsWith(fileType) Then
                fileNameToUse = shortFileName
                Exit For
            End If
        Next
        Return fileNameToUse
    End Function
End Module

''' <summary>
''' One lift point as stored; the constructor copies the three values without checks.
''' </summary>
Public Class ReachableLiftPoint
    Public Sub New(ByVal rciIn As Double, ByVal radiusIn As Double, ByVal heightIn As Double)
        rci = rciIn
        radius = radiusIn
        height = heightIn
    End Sub
    Public Property rci As Double

    Public Property radius As Double

    Public Property height As Double
End Class
