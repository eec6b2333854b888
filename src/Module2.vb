Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility
Imports System.Math

Partial Public Module Module2

    ' Public Superduty - 9.54
    Public Const superOverloadDuty As Integer = 105

    '-----------------------------------------------------------------------------
    'Modified to all be constants
    Public Const SWVERSION As String = "9.57"
    ''' <summary>
    ''' VB date literals are always read month first, whatever the machine's culture.
    ''' </summary>
    Public Const ISSUEDATE As Date = #3/13/2019#
    'The lang.txt files version. Increment it only when lang file has been changed.
    Public Const LANGVERSION As Double = 9.19
    '
    Public Const GKDKEY As String = "HKEY_CURRENT_USER\SOFTWARE\NORVINIX"
    ''' <summary>
    ''' These are full key names with the hive prefix, the form that Registry.GetValue and SetValue
    ''' accept. PLANKEY lies under GKDKEY.
    ''' </summary>
    Public Const PLANKEY As String = "HKEY_CURRENT_USER\SOFTWARE\NORVINIX\PLANNER"
    ''' <summary>
    ''' These names carry no folder, so they resolve against the current directory unless combined
    ''' with a path first.
    ''' </summary>
    Public Const LOGFILENAME As String = "logfile.csv"
    Public Const LOGFILE2NAME As String = "logfile2.csv"

    'Constants
    Public Const AGRAVITY As Double = 9.82 '(m / s2)
    ''' <summary>
    ''' Multiply degrees by DEGTORAD to get the radians that the System.Math trig functions take,
    ''' for example 90 * DEGTORAD = 1.5708. RADTODEG is its reciprocal.
    ''' </summary>
    Public Const DEGTORAD As Double = System.Math.PI / 180
    Public Const RADTODEG As Double = 180 / System.Math.PI
    ''' <summary>
    ''' The non-zero tip types are distinct powers of two (4, 8, 16) and can be tested with And.
    ''' TTNONE sets no bit.
    ''' </summary>
    Public Const TTNONE As Integer = 0
    Public Const TT1W As Integer = 4
    Public Const TT2W As Integer = 8
    Public Const TTHYD As Integer = 16
    Public Const AMBLED As Integer = 1
    Public Const REDLED As Integer = 2
    Public Const ALTDIPE As Integer = 8
    '
    Public Const CWTNORME As Integer = 4
    ''' <summary>
    ''' 128 is a bit within dwCwtOpt, tested with And, not a value compared whole.
    ''' </summary>
    Public Const NOENCODER As Integer = &H80  'dwCwtOpt
    '
    Public Const IMLS As Integer = 0
    Public Const IMLSVIRTOK As Integer = 1
    Public Const IMLSLIM As Integer = 2

    ''' <summary>
    ''' 0 marks the position as invalid. An Integer that has never been assigned, such as
    ''' ZBoomPosition, therefore reads ZBOOM_INVALID.
    ''' </summary>
    Public Const ZBOOM_INVALID As Integer = 0
    Public Const ZBOOM_LEFT As Integer = 1
    Public Const ZBOOM_STRAIGHT As Integer = 2
    Public Const ZBOOM_RIGHT As Integer = 3

    Public Const SWING_BOOM_TOL As Integer = 3
    Public Const LOW_RATED_CAPACITY As Integer = 700

    Public Const ZERO_RATED_CAPACITY As Integer = 0

    Public Const DISALLOW_STAB_DUTY_CHANGE As Integer = 7

    'The maximum increase in the DH hydraulic load limit permitted by LOH protection
    Public Const MAX_LOH_ALLOW_DUTY_CHANGE As Integer = 1500

    'The number of seconds that increasing infringements are overridden for
    Public Const OVERRIDE_TIME_SECS As Integer = 5

    'The maximum cant and gradient permitted for operation in rail mode.
    '(The gradient permitted in road mode is also set to this value.)
    Public Const MAX_CANT_RAIL_MODE As Double = 10.0
    Public Const MAX_CANT_ROAD_MODE As Double = 10.0
    Public Const MAX_GRAD_RAIL_MODE As Double = 5.0

    Public Const PASSCODE_SEED As Integer = 32769451
    Public Const PASSCODE_MULTIPLIER As Integer = 1907073
    Public Const MAX_PASSCODES As Integer = 31
    Public Const ADVANCED_PASSCODE As Integer = 170349

    Public Const SpeedLimitMinMPH As Double = 0.01
    Public Const SpeedLimitMinKPH As Double = 0.01
    ''' <summary>
    ''' 40 km/h is about 24.85 mph (40 / 1.60934), so the mph and km/h maxima are not exact
    ''' equivalents of each other.
    ''' </summary>
    Public Const SpeedLimitMaxMPH As Double = 25.0
    Public Const SpeedLimitMaxKPH As Double = 40.0

    ''' <summary>
    ''' This is a value type, so assigning it copies all four fields. Its fields are Integer, while
    ''' the module-level dversion, cversion, pversion and uversion are Byte.
    ''' </summary>
    Public Structure FirmwareVersions
        Public dversion As Integer
        Public cversion As Integer
        Public pversion As Integer
        Public uversion As Integer

    End Structure

#If False Then ' older copy, out of the build (../shared/MERGE-MAP.md)
    ''' <summary>
    ''' In a Structure, Dim declares a Public member, so all three fields are readable from anywhere
    ''' this type is.
    ''' </summary>
    Public Structure TippingCS
        Dim Angle As Double
        Dim Furthest As Double
        Dim FurthestReturn As Double

    End Structure
    ''' <summary>
    ''' As in TippingCS, Dim members of a Structure are Public.
    ''' </summary>
    Public Structure BackingCS
        Dim Angle As Double
        Dim Furthest As Double

    End Structure
#End If

    Class TrackTwistLimit
        Public trackTwist As CantGradAngleSensor()
        Public diffAngle As Double
        Public wheelBase As Integer
        Public degDifference As Double
    End Class

    'Problem with string sorting in VB 
    Class CHookStr
        Implements IComparable
        ''' <summary>
        ''' This is the only sort key. CompareTo orders instances by PmdWord alone, and Hookstr
        ''' plays no part in ordering.
        ''' </summary>
        Public PmdWord As Integer
        Public Hookstr As String
        ''' <summary>
        ''' This is a private method that shares the class name, not a constructor. VB constructors
        ''' are always Sub New.
        ''' </summary>
        Private Sub CHookStr() 'Must always use below subroutine
        End Sub
        ''' <summary>
        ''' This is the only constructor. Because one is declared, VB generates no parameterless
        ''' New, so every instance is built with both a word and its text.
        ''' </summary>
        Public Sub New(ByVal NewPmdWord As Integer, ByVal NewHookstr As String)
            PmdWord = NewPmdWord
            Hookstr = NewHookstr
        End Sub
        ''' <summary>
        ''' If obj is not a CHookStr, the assignment throws InvalidCastException. If obj is Nothing,
        ''' HookTmp is Nothing and reading PmdWord throws NullReferenceException. Equal PmdWords
        ''' compare as 0, and Array.Sort does not keep their original order.
        ''' </summary>
        Private Function IComparable_CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim HookTmp As CHookStr
            HookTmp = obj
            Return PmdWord.CompareTo(HookTmp.PmdWord)
        End Function
    End Class


#Region "Stab Speed Code Declarations"
    ' Platform speed stabilisation data
    ' Conversion of kmhr to mph
    Public Const KMHR_MPH_CONVERSION As Double = 1.60934

#End Region

    ' Our File Specifiers
    Public OurFileStreamRead As StreamReader
    Public sw As StreamWriter
    ''' <summary>
    ''' This is a shared writer. Assigning a new StreamWriter here does not close the one it
    ''' replaces.
    ''' </summary>
    Public swl As StreamWriter
    Public FilePath As String
    Public tipfilepath As String
    Public filename As String

    Public Crash As Byte
    Public MargApplied As Byte
    ''' <summary>
    ''' A single As clause applies to every name before it, so both names here are Integer. The same
    ''' holds for the paired declarations below.
    ''' </summary>
    Public WallLimitHit, WallLimit As Integer
    Public NoseLimit As Integer
    Public SlewLimitHit, SlewLimit As Integer
    Public dwSlewBeyond As Integer
    Public HeightLimitHit, HeightLimit As Integer
    Public dwLimited As Integer
    Public dwPermits As Integer
    Public dtExpiry As DateTime
    Public dwCraneCode As Integer
    Public dwAccessCode As Integer
    Public dwValidLogon As Integer
    Public strRead As String
    Public MaxSpdHit, TravSpdHit As Integer
    Public dwLogIcon As Integer
    Public dwLogIconSave As Integer
    Public dwPlcSafeUnLk As Integer
    Public bcount As Byte

    'Forward compatibility for FW file 

    Public Clocknow As Date
    Public up_lock As Byte
    Public plccount As Integer
    Public plclost As Integer
    Public AxleFbCount As Integer
    Public dwSlewCntOld As Integer
    Public dwSlewCnt As Integer
    Public dwRawSlew As Double
    Public dblSlewVOld As Double
    Public dblSlewOld As Double
    Public dblSlewAngle As Double
    Public dblSlewAngleMeasured As Double
    Public dblWorkSlew As Double
    '
    'Variables
    '
    Public dblPreBoomAOld As Double
    Public dblForeBoomAOld As Double
    Public dblDipperAOld As Double
    Public dblAltDipperAOld As Double
    Public dblSlewAngleVel As Double
    Public dblPreBoomAVel As Double
    Public dblForeBoomAVel As Double
    Public dblDipperAVel As Double
    Public dblAltDipperAVel As Double
    Public dblFV1SlewAngleVel As Double
    Public dblFV2SlewAngleVel As Double
    Public dblFPreBoomAVel As Double
    Public dblFForeBoomAVel As Double
    Public dblFDipperAVel As Double
    Public dblFAltDipperAVel As Double
    Public dblSlewAhead As Double
    Public dblPreBoomAhead As Double
    Public dblForeBoomAhead As Double
    Public dblDipperAhead As Double
    Public dblAltDipperAhead As Double
    Public dblSlewTarg As Double
    Public dblCosSlewTarg As Double
    Public dblSinSlewTarg As Double
    Public dblPreBoomTarg As Double
    Public dblForeBoomTarg As Double
    Public dblDipperTarg As Double
    Public dblAltDipperTarg As Double
    Public dblRadiusTarg As Double
    Public dblHeightTarg As Double
    '
    Public dwRawLfl As Integer
    Public dwRawLfr As Integer
    Public dwRawLrl As Integer
    Public dwRawLrr As Integer
    Public dwFullRaw As Integer
    Public dwRetRaw As Integer
    Public dblPressBar As Double
    Public dblFullBar As Double
    Public dwAttRaw As Integer
    Public dwOffsetRaw As Integer
    Public dwOffsetRawS As Integer
    '
    Public dblForePt1L As Double
    Public dblNoseX As Double
    Public dblNoseR As Double
    Public dblNoseA As Double
    Public dblDippRadius As Double
    Public dblShortRadius As Double
    Public dblShortHeight As Double
    Public dblShortHead As Double
    Public dblNoseSide As Double
    Public dblArmSide As Double
    Public dblArmSideCurr As Double
    '

    '
    Public dblOffsetLimit As Double
    Public dwKeyCount As Integer
    Public anytimerenabled As Boolean
    Public dwFrozen As Integer
    Public dwFrozSol As Integer
    Public dblDram As Double
    Public dblDramt As Double
    Public dblLram As Double
    Public dblLramt As Double
    Public dblFtoF3 As Double
    Public dblHeightMin As Double
    Public dblHeightMax As Double
    '
    '
    Public dwRailGearAllow As Integer
    Public dwRailGearAllowSave As Integer
    Public dwRdFr As Integer
    Public dwWhFr As Integer
    Public dwRdRr As Integer
    Public dwWhRr As Integer
    Public dwMcRev As Integer
    Public dwMcStop As Integer
    Public dwEStop As Integer
    Public dwEStopHit As Integer
    Public dwBraked As Integer
    Public dwLoRailIp As Integer
    Public dwLoRail As Integer
    Public dwLoRailSave As Integer
    Public dwStabNotStowed As Integer
    Public Const OP11CRIT As Integer = 8
    Public dblCapRawSpd As Double
    Public dblCapSpd As Double
    Public dwTimeC As Integer
    Public dblRawSpd As Double
    Public dblSpd As Double
    Public dwStabFrRtDn As Integer
    Public dwStabRrRtDn As Integer
    Public dwStabRrLtDn As Integer
    Public dwStabFrLtDn As Integer
    Public dwStabPatt As Integer
    Public dwNewStabPatt As Integer
    Public dwStabStart As Integer
    Public dwStabStop As Integer
    Public dwBreakaway As Integer
    Public dwMcStatus As Integer
    Public dwTracksInIp As Integer
    Public dwTracksOutIp As Integer
    '
    '
    Public dblEitherLoadLim As Double
    Public dblAf As Double
    Public dblAg As Double
    Public dblMa As Double
    Public dblArmom As Double
    Public dblLoadmom As Double
    Public dblRamom As Double
    Public dblRamact As Double
    Public dblHydLoadMax As Double
    Public dblLimLoad As Double
    Public dblDiff As Double
    '
    Public dblYbase As Double
    Public dblRamAreaFull As Double
    Public dblRamRatio As Double
    '
    Public dblRld As Double
    Public dblRr As Double
    Public dblRall As Double
    Public dblTipR As Double
    '
    Public dippArmHeadHeight As Double
    Public dippTailHeight As Double
    '
    Public dblCantRad As Double
    Public dblSinCant As Double
    Public dblCosCant As Double
    Public dblGradRad As Double
    Public dblSinGrad As Double
    Public dblCosGrad As Double
    Public dblTanGrad As Double
    Public dblSlewRad As Double
    Public dblCosSlew As Double
    Public dblSinSlew As Double
    Public dblCosRoll As Double
    Public dblSinRoll As Double
    Public dblCosTurret As Double
    Public dblSinTurret As Double
    '
    Public dblLfl As Double
    Public dblLfr As Double
    Public dblLrl As Double
    Public dblLrr As Double
    Public dblMcrn As Double   'crane mass
    Public dblXcrn As Double
    Public dblYcrn As Double
    Public dblZcrn As Double
    '
    Public dwTipType As Integer
    Public dblMlt1w As Double 'load mass(1 wheel)
    Public dblMlt2w As Double 'load mass(2 wheel)
    Public dblMlt As Double   'loaded mass
    Public dblMtip As Double  'mass being tipped
    Public dblXtip As Double
    Public dblZtip As Double
    '
    Public dblXld As Double  'load cog
    Public dblYld As Double  'load cog
    Public dblZld As Double  'load cog
    Public dblAld As Double  'load arm sin
    Public dblBld As Double  'load arm cos
    '
    Public dblMall As Double 'all counterweights
    Public dblXall As Double 'all counterweights
    Public dblZall As Double 'all counterweights
    '
    Public dblMrot As Double 'houseturret unit
    Public dblXrot As Double
    Public dblYrot As Double
    Public dblZrot As Double
    Public dblArot As Double
    Public dblBrot As Double
    '
    Public dblXarm As Double
    Public dblYarm As Double
    Public dblZarm As Double
    Public dblXbas As Double
    Public dblYbas As Double
    Public dblZbas As Double
    Public dblAbas As Double
    Public dblBbas As Double
    Public dblMTyped As Double
    Public dblXtyped As Double
    Public dblZtyped As Double
    Public dblXcrnp As Double
    Public dblZcrnp As Double
    Public dblXfr As Double
    Public dblZfr As Double
    Public dblMfr As Double
    Public dblMrr As Double
    Public dblRrr As Double
    Public dblZrr As Double
    '
    Public dblInter As Double
    Public dblTailAngle As Double
    Public dblTailFurthest As Double
    Public dblTailAngleRet As Double
    Public dblTailFurthestRet As Double

    Public dblTailxRet As Double
    Public dblHeadAngle As Double
    Public dblHeadFurthest As Double

    ''' <summary>
    ''' VB arrays are declared by upper bound, so an index dimension sized with one of these has
    ''' bound + 1 entries: 4 for cant, 2 for gradient, 36 for slew.
    ''' </summary>
    Public Const MAXCANTIDX As Integer = 3
    Public Const MAXGRADIDX As Integer = 1
    Public Const MAXSLEWIDX As Integer = 35
    '************************************************
    Public LoTippingC1W As TippingCS
    Public HiTippingC1W As TippingCS
    Public LoTippingC2W As TippingCS
    Public HiTippingC2W As TippingCS
    Public WkRw As TippingCS
    Public TippingSTAB As TippingCS
    Public dwLineNo As Integer
    Public dwFoundNo As Integer
    Public dwTipEntryCount As Integer
    Public BRw As BackingCS
    Public dwKswitch As Integer
    Public dwAerror As Integer
    Public dwASerror As Integer
    Public dwLerror As Integer
    Public dwExtError As Integer
    Public dwExtAngleError As Integer
    '
    Public dstime As String
    Public dsdate As String
    Public dsError As String
    Public dsErrorSet As String
    Public dwError As Integer
    Public dwVisible As Integer
    Public dwtog As Integer
    Public dwLostCuts As Integer
    Public dwErrorCuts As Integer
    Public dwCutCount As Integer
    Public dwLostCutsWarn As Integer
    Public dwAltData As Integer
    Public dwOldAltData As Integer
    '
    Public dwErrorPress As Integer
    Public x As Integer
    '
    Public dwmin As Integer
    Public dwhr As Integer
    Public dwday As Integer
    Public dwmonth As Integer
    Public dwyear As Integer
    '
    Public strDir As String
    Public strExeDir As String
    '
    Public dblHighest As Double
    Public dblHighestCurr As Double
    Public dblLeftest As Double
    Public dblRightest As Double
    Public dblLefter As Double
    Public dblRighter As Double
    Public dblLeftHit As Double
    Public dblLeftHitCurr As Double
    Public dblRightHit As Double
    Public dblRightHitCurr As Double
    Public dwLeftHitNose As Integer
    Public dwRightHitNose As Integer
    Public dwBeyond As Integer
    Public dwPopUp As Integer
    Public dsPopUp As String
    Public dwBuzzOn As Integer
    '
    Public dblFurthest As Double
    Public dblRadiusEnd As Double
    Public dblHgtEnd As Double
    Public LogStr As String
    '
    Public dblTemp As Double
    Public strTemp As String
    Public dwTemp As Integer
    Public Carry As Boolean
    Public WiFiCount As Integer

    Public Const ALPAVAIL As Integer = 1
    Public Const QHFIT As Integer = 2
    Public Const TJLPAVAIL As Integer = 4


    'hook options
    Public Const BPON As Integer = 0
    ''' <summary>
    ''' The hook options are values of a two-bit field, not separate flags. Masking with 3 gives 0
    ''' to 3, which is then compared against BPON (0), QHON (2) or TJLPON (3). TJLPON equals the
    ''' mask itself, so it needs both low bits set. The value 1 has no name here.
    ''' </summary>
    Public Const ALP_QH_MASK As Integer = 3
    Public Const QHON As Integer = 2
    Public Const TJLPON As Integer = 3

    ''' <summary>
    ''' &amp;HF covers the four low bits, which are ALPAVAIL, QHFIT, TJLPAVAIL and LIMITSAVAIL (1,
    ''' 2, 4, 8). &amp;HF0 covers the next four bits up.
    ''' </summary>
    Public Const MAIN_DIPPER_HOOKS As Integer = &HF  'dwHookConfig
    Public Const ALTDIPPER_HOOKS As Integer = &HF0  'dwHookConfig
    Public Const LIMITSAVAIL As Integer = 8
    'LOH and LIMIT variables
    Public dblRadiusRcd As Double
    Public dblHeightRcd As Double
    Public dblSlewRcd As Double
    Public dblRadiusMis As Double
    Public dblHeightMis As Double
    Public dblSlewMis As Double
    Public dwSafetyWallsOn As Integer
    Public dblRatedRcd As Double
    Public dwPanelCount As Integer
    Public dwZNo As Integer
    Public dwTandemFlash As Integer
    Public dwSafeWarn As Integer
    Public dsALOLE As String
    '
    Public dblRawSlewS As Double
    Public dwSlewCntS As Integer
    Public dblPreBoom1S As Double
    Public dblPreBoom2S As Double
    Public dblForeBoom1S As Double
    Public dblForeBoom2S As Double
    Public dblDipper1S As Double
    Public dblDipper2S As Double
    Public dblAltDipper1S As Double
    Public dblAltDipper2S As Double
    Public dwFullRawDual As Integer
    Public dwRetRawDual As Integer
    Public dblPressBarDual As Double
    Public dblFullBarDual As Double
    Public dblFullMis As Double
    Public dblRetMis As Double
    Public dblPreMis As Double
    Public dblForeMis As Double
    Public dblDipperMis As Double
    Public dblJibMis As Double
    Public dblOffsetMis As Double
    Public dwStopped As Integer
    Public dwLerrorS As Integer
    Public dblCalcGradmm As Double
    Public dwCalcTurretSave As Integer
    Public dwCalcTandSave As Integer
    Public strCalcSlew As String
    Public dblStubBack As Double
    Public dblStubOff As Double
    Public dwCWtRaw As Integer
    Public dblCWtPos As Double
    Public dwOldCWtPos As Integer
    Public dwCWtBits As Integer
    Public dwCwtIn As Integer
    Public dwCwtWarn As Integer
    Public dwCWtRaw2 As Integer
    Public dblCWtPos2 As Double
    Public dblCWtMis As Double
    ''' <summary>
    ''' This is Boolean despite the dw prefix. CInt(True) is -1 in VB, not 1, which matters if it is
    ''' mixed with the Integer flags.
    ''' </summary>
    Public dwDipperExtnOut As Boolean
    Public dwJibExtnOut As Boolean
    Public dwSwivelErr As Integer
    '
    'Serial Variables
    '
    Public bSetLed As Byte

    Public bDataType As Byte
    Public bData1 As Byte
    Public bData2 As Byte
    Public bData3 As Byte
    Public bData4 As Byte
    Public bData5 As Byte
    Public bData6 As Byte
    Public bPacketNo As Byte

    Public RedMess As String
    Public usCSum As UShort
    Public dwVal As Integer
    Public dwForeign As Integer
    Public dwTold As Integer
    Public dwTnew As Integer
    Public dwTdiff As Integer
    Public dwTCount As Integer
    Public emutest As Integer
    Public emutest1 As Integer
    Public frmForm1 As Form1
    Public frmEmulator As emulator
    Public dwSafetyLimits As Integer
    '
    'AD Mask Constants
    '
    Const MaskI1 As Integer = 1
    Const MaskI7 As Integer = 64
    Const MaskI8 As Integer = 128
    Const MaskI11 As Integer = 1024
    Const MaskI12 As Integer = 2048
    '
    Const MaskR3 As Integer = 4
    Const MaskR4 As Integer = 8
    Const MaskR5 As Integer = 16
    Const MaskR6 As Integer = 32
    Const MaskR7 As Integer = 64
    ''' <summary>
    ''' &amp;H400 = 1024 and &amp;H800 = 2048, the same bits as MaskI11 and MaskI12. &amp;H1000 and
    ''' &amp;H2000 continue the same numbering as bits 13 and 14.
    ''' </summary>
    Const MaskS11 As Integer = &H400  'SWING bOOM aNGLE DISPLACEMENT FROM SLEWING IfFSET
    Const MaskS12 As Integer = &H800  'SWING bOOM aNGLE DISPLACEMENT FROM SLEWING IfFSET
    Const MaskS13 As Integer = &H1000 'BKT LOAD PRIM
    Const MaskS14 As Integer = &H2000 'MAING LOAD PRIM
    '
    ' Keyboard Routine Puts
    '
    Public KeyisOK As Boolean
    Public dwTestword As Integer
    Public blnShowObvolorPanel As Boolean

    ''' <summary>
    ''' 5 * 60 * 1000 = 300000 milliseconds.
    ''' </summary>
    Public Const ADVANCED_TIMOUT As Integer = (5 * 60 * 1000) ' 5 mins
    Public dwPassNo As Integer
    Public test As Byte
    Public dwCurson As Integer
    Public dwCursorTxt As Integer
    Public timeout As Integer
    Public Const Colmar3 As Integer = 3
    Public Const RoadRail4 As Integer = 4
    Public Const RailGear5 As Integer = 5
    Public Const MxRailGear6 As Integer = 6
    Public Const RailGearCut7 As Integer = 7
    Public Const FastGearCut8 As Integer = 8
    Public Const HiLoGearCut9 As Integer = 9
    Public Const WelderCut10 As Integer = 10
    Public Const SwivelCut11 As Integer = 11
    Public Const ObvolorCut17 As Integer = 17
    '
    '
    Public Splashing As Integer
    Public dwMsgCount As Integer
    Public Cutting As Boolean
    'SoftKey colours
    'Panel is better not to be orange unless system fault
    '
    'ERROR WARNINGS QUIETER
    Public dwInfoCount As Integer
    'LOG FILE WARNING COUNT
    Public dwLogCount As Integer

    '
    '
    '   Dual
    '

    Public dblPreBoom1 As Double
    Public dblPreBoom2 As Double
    Public dblForeBoom1 As Double
    Public dblForeBoom2 As Double
    Public dblDipper1 As Double
    Public dblDipper2 As Double
    Public dblAltDipper1 As Double
    Public dblAltDipper2 As Double
    Public dwErrPreBoom As Integer
    Public dwErrForeBoom As Integer
    Public dwErrDipper As Integer
    Public dwErrAltDipper As Integer
    Public dwErrPreBoomS As Integer
    Public dwErrForeBoomS As Integer
    Public dwErrDipperS As Integer
    Public dwErrAltDipperS As Integer
    Public dblRawCantAngle As Double
    Public dblRawGradAngle As Double
    Public dblRawCantAngleS As Double
    Public dblRawGradAngleS As Double
    Public dblCantAngle As Double
    Public dblGradAngle As Double
    Public dblCantAngleS As Double
    Public dblGradAngleS As Double
    Public dblFCantAngleRS As Double
    Public dblFGradAngleRS As Double
    Public strGradmm As String
    Public dblFPreBoomA As Double
    Public dblFForeBoomA As Double
    Public dblFDipperA As Double
    Public dblFAltDipperA As Double
    Public dblFCantAngleR As Double
    Public dblFGradAngleR As Double
    Public dblFCantAngle As Double
    Public dblFGradAngle As Double
    Public dblTurretA As Double
    Public dblTurretRad As Double
    Public dblRollA As Double
    Public dblRollRad As Double
    Public dwModIOError As Integer
    ''' <summary>
    ''' Each module's error bit is 2 raised to the module number: module 1 = &amp;H2, module 9 =
    ''' &amp;H200, module 15 = &amp;H8000. Bit 0 is not used by any of these constants. Modules
    ''' without a constant here have no error bit in dwModIOError.
    ''' </summary>
    Public Const MOD01ERR As Integer = &H2
    Public Const MOD02ERR As Integer = &H4
    Public Const MOD03ERR As Integer = &H8
    Public Const MOD05ERR As Integer = &H20
    Public Const MOD06ERR As Integer = &H40
    Public Const MOD09ERR As Integer = &H200
    Public Const MOD11ERR As Integer = &H800
    Public Const MOD13ERR As Integer = &H2000
    Public Const MOD15ERR As Integer = &H8000
    '
    Public Const MODVALID As Integer = 35438
    Public Const MODUNUSED As Integer = 21905
    Public Const EXTVALID As Integer = 36863
    Public Const EXTUNUSED As Integer = 28672
    '
    '1 FITTED
    '2 ONLINE
    '4 CONNECTED
    '
    Public lost1 As Integer
    Public lost2 As Integer
    Public lost3 As Integer
    Public lost5 As Integer
    Public lost6 As Integer
    Public lost9 As Integer
    Public lost11 As Integer
    Public lost13 As Integer
    Public dwAnyLost As Integer
    Public dwRawIss6UndI As Integer
    Public dwIss6UndI As Integer
    Public dwRawIss6UndO As Integer
    Public dwIss6UndO As Integer
    '
    '1 OUT
    '1 NOT SET IN PGM
    '2 OUT TEST
    '4 IN INV
    '8 IN USED
    '
    Public Const Put0Emul As Integer = 0
    Public Const Put1Test As Integer = 1
    Public Const Put2Inv As Integer = 2
    Public Const Put3Used As Integer = 3
    '
    Public dwMod1OpRd As Integer ' 6 & 5 ON MODULE BOARDS
    Public dwMod1Op As Integer
    Public dwRawMod1Op As Integer
    Public dwMod1Err As Integer
    Public Const OP11SLEWLFT As Integer = 1
    Public Const OP12SLEWRGT As Integer = 2
    Public Const OP13STUBUP As Integer = 4
    Public Const OP14STUBDN As Integer = 8
    Public Const OP15FOREUP As Integer = 16
    Public Const OP16FOREDN As Integer = 32
    Public Const OP17DIPPOUT As Integer = 64
    Public Const OP18DIPPIN As Integer = 128
    Public Const OP19BUCKETINJIBDN As Integer = 256
    Public Const OP110BUCKETOUTJIBUP As Integer = 512
    Public Const OP111DRIVE As Integer = 1024
    Public Const OP112STEERINGUNLOCK As Integer = 2048
    Public Const OP113 As Integer = 4096
    Public Const OP114 As Integer = 8192
    Public Const OP115 As Integer = 16384
    Public Const OP116 As Integer = 32768
    ''' <summary>
    ''' 65535 covers all sixteen module 1 outputs. OP1SOL below is 1023 = 1 + 2 + ... + 512, so it
    ''' holds OP11SLEWLFT through OP110BUCKETOUTJIBUP. It leaves out drive, steering unlock and
    ''' OP113 to OP116.
    ''' </summary>
    Public Const OP1CRIT As Integer = 65535
    '
    Public Const OP1SOL As Integer = 1023
    '
    'DUAL
    '
    Public dwSlewLeftOp As Integer
    Public dwStubUpOp As Integer
    Public dwForeUpOp As Integer
    Public dwDippOutOp As Integer
    Public dwBucketInOp As Integer
    Public dwDriveOp As Integer
    Public dwFrVUpOp As Integer
    Public dwFrVDnOp As Integer
    Public dwSlewRightOp As Integer
    Public dwStubDnOp As Integer
    Public dwForeDnOp As Integer
    Public dwDippInOp As Integer
    Public dwBucketOutOp As Integer
    Public dwSteeringUnlockedOp As Integer
    Public dwRrVUpOp As Integer
    Public dwRrVDnOp As Integer
    Public dwOffSwivLeftOp As Integer
    Public dwOffSwivRightOp As Integer
    Public dwSafeToUnlockOp As Integer
    Public dwSafetyOffOp As Integer
    Public dwSlewRelOp As Integer
    Public dwOldMod5Op As Integer
    Public dwMod5Op As Integer
    Public dwRawMod5Op As Integer
    '
    Public Const OP51RAILLIGHT As Integer = 1
    ''' <summary>
    ''' Several module 5 output bits have two names. 4 is both the red beacon or turret warning and
    ''' the rear rail safe-to-unlock. 8 is both the white beacon and the road safe-to-unlock. 16 is
    ''' both safe-to-unlock and the front rail safe-to-unlock. Setting either name drives the same
    ''' physical output.
    ''' </summary>
    Public Const OP52BLUEBEACON As Integer = 2
    Public Const OP53REDBEACON_OR_TURRETWARNING As Integer = 4
    Public Const OP54WHITEBEACON As Integer = 8
    Public Const OP55SAFETOUNLOCK As Integer = 16
    Public Const OP55RAILSAFETOUNLOCKFRONT As Integer = 16
    Public Const OP53RAILSAFETOUNLOCKREAR As Integer = 4
    Public Const OP54ROADSAFETOUNLOCK As Integer = 8
    Public Const OP56ALARMOLOAD As Integer = 32
    Public Const OP57LIMITSET As Integer = 64
    Public Const OP58ALARMBWAY As Integer = 128
    Public Const OP5CRIT As Integer = 16
    ''' <summary>
    ''' 28 = 16 + 8 + 4, the three safe-to-unlock bits. OP5CRIT above holds only the single bit 16.
    ''' </summary>
    Public Const OP5CRIT_TU As Integer = 28 'DUAL
    '
    Public dwRailOp As Integer
    Public dwBlueBeaconOp As Integer
    Public dwAlarmOLoadOp As Integer
    Public dwLimitSetOp As Integer
    Public dwAlarmBreakawayOp As Integer
    Public dwRawMod5Ip As Integer
    Public dwMod5Ip As Integer

    ''' <summary>
    ''' Input n of a module maps to 2^(n-1): IP51 = 1, IP58 = 128, IP512 = 2048. The same numbering
    ''' holds for the OP1, OP2, OP5, OP6, OP9 and IP9 constants.
    ''' </summary>
    Public Const IP51SAFETYRELAYFEEDBACK As Integer = 1
    Public Const IP52UNLOCKRQST As Integer = 2
    ''' <summary>
    ''' The module 5 input names also overlap. 2 is shared by the two unlock requests. 16 is both
    ''' the rear rail unlock request and IP55EXTNIN. 256 is both the road unlock request and
    ''' IP59CWTIN2. 512, 1024 and 2048 are both axle-locked inputs and the axle feedback and
    ''' counterweight inputs below. A set bit therefore reads true under every name that shares it.
    ''' </summary>
    Public Const IP52UNLOCKRQSTFRONTRAIL As Integer = 2
    Public Const IP55UNLOCKRQSTRREARRAIL As Integer = 16 'DUAL
    Public Const IP59UNLOCKRQSTRROAD As Integer = 256 'DUAL
    Public Const IP510AXLEFRONTRAILLOCKED As Integer = 512 'frontaxle  
    Public Const IP511AXLEREARRAILLOCKED As Integer = 1024 'rearaxle
    Public Const IP512AXLEROADLOCKED As Integer = 2048 'roadaxle
    Public Const IP53ENGINEON As Integer = 4
    Public Const IP54LUL As Integer = 8
    Public Const IP55EXTNIN As Integer = 16
    Public Const IP56TRAVELREV As Integer = 32
    Public Const IP57LOWRAIL As Integer = 64
    Public Const IP58BOOMSCUT As Integer = 128
    Public Const IP59CWTIN2 As Integer = 256
    Public Const IP510AXLEFB As Integer = 512
    Public Const IP511CWTIN As Integer = 1024
    Public Const IP512CWTOUT As Integer = 2048
    ''' <summary>
    ''' 8388608 is 2^23 (&amp;H800000), bit 24 by the same numbering. It lies above the twelve
    ''' module 5 input bits listed here.
    ''' </summary>
    Public Const IP24OVERRIDE As Integer = 8388608
    '
    ' 1 RElay feedback
    ' 2 Unlock request (Front lock when in DH)
    ' 4 Engine on
    ' 8 Low under loading
    ' 10 extension in switch
    ' 20 travelling forward
    ' 40 low rail
    ' 80 boom cut
    ' 100 defined height requested from left in
    ' 200 axle unlock feedback
    ' 400 aut/cwtin 
    ' 800 autcwt out
    '
    'If DrySwitchFitted is true then there will be a real input CWT_out set when crane
    '                                is in normal operating pos.
    '                           And CWT_in_us set when crane is in defined oper pos.
    '  If DrySwitchFitted is false then these inputs are virtual.
    '                              CWT_out virtual is set when crane is in the normal oper
    '                              pos. And is unset otherwise i.e. below US lim or above outlim
    '                           CWT_in_us virtual is set when Cwt is at defined oper pos.
    '                              and is unset when above this pos.
    '
    Public dwSafetyRelayFeedbackIp As Integer
    Public dwAxleLockIp As Integer
    Public dwEngineOnIp As Integer
    Public dwLULIp As Integer
    Public dwTravelFwdIp As Integer
    Public dwExtnInIp As Integer
    Public dwTravelRevIp As Integer
    Public dwLowRailIp As Integer
    Public dwLowRailIp2 As Integer
    Public dwAxleUnlockFb As Integer
    Public dwCwtInIp As Integer
    Public dwCwtInIp2 As Integer
    Public dwCwtOutIp As Integer
    Public dwCwtErr As Integer
    Public dwZBoom1Ip As Integer
    Public dwZBoom4Ip As Integer

    Public dwRawMod9Ip As Integer
    Public dwMod9Ip As Integer
    ''' <summary>
    ''' IP95 and IP95TWINEXTENSION are both 16. IP98ENGINEON and IP98SPEEDCONTROLMODULEFAULT are
    ''' both 128, so each pair reads one physical input.
    ''' </summary>
    Public Const IP91SLEWP As Integer = 1
    Public Const IP92SLEWM As Integer = 2
    Public Const IP93RST As Integer = 4
    Public Const IP94RAILMODE As Integer = 8
    Public Const IP95 As Integer = 16
    Public Const IP95TWINEXTENSION As Integer = 16
    Public Const IP96DRSLEWRGT As Integer = 32
    Public Const IP97DRSLEWLFT As Integer = 64
    Public Const IP98ENGINEON As Integer = 128
    Public Const IP98SPEEDCONTROLMODULEFAULT As Integer = 128
    Public Const IP99LOWCAP As Integer = 256
    Public dwLowCapIp As Integer
    Public dwLowCapIp2 As Integer
    Public dwDrSlewLeftIp As Integer
    Public dwRailIp As Integer
    Public dwDrSlewRightIp As Integer
    Public dwZBoom2Ip As Integer
    Public dwZBoom3Ip As Integer
    Public dwOldMod9Op As Integer
    Public dwMod9Op As Integer
    Public dwRawMod9Op As Integer
    Public Const OP91WHITEBEACON As Integer = 1
    Public Const OP92REDBEACON As Integer = 2
    Public Const OP93BLUEBEACON As Integer = 4
    Public Const OP94ALARMOLOAD As Integer = 8
    Public Const OP95ALARMBWAY As Integer = 16
    Public Const OP96LIMITSET As Integer = 32
    ''' <summary>
    ''' This is zero, so masking with it selects no module 9 output bits. In contrast, OP1CRIT and
    ''' OP2CRIT select all sixteen.
    ''' </summary>
    Public Const OP9CRIT As Integer = 0
    Public dwOldMod6Op As Integer
    Public dwMod6OpRd As Integer
    Public dwMod6Op As Integer
    Public dwRawMod6Op As Integer
    Public Const OP61SAFETOUNSTAB As Integer = 1
    Public Const OP62SAFETOUNLOCK2 As Integer = 2
    ''' <summary>
    ''' 3 = OP61SAFETOUNSTAB Or OP62SAFETOUNLOCK2, both module 6 outputs.
    ''' </summary>
    Public Const OP6CRIT As Integer = 3
    Public dwSafeToUnStabOp As Integer
    ''''''''''''''''''''''''''''''''''''
    'dwMod2Op put14 OUT
    '0 MOD 2 SLEW FAST PUT16 (DRIVE RIGHT)
    '1 BOOM FAST PUT16 (DRI)
    '2 FORE FAST PUT16 (DRV)
    '3 DIPP FAST PUT16  (DRV)
    '4 SLEW SLOW PUT17 (DVR LFT)
    '5 SLEWHLD PUT18 
    '6 ROADSLEWHLD PUT19 
    '
    'MODULE 6 IP 16
    '1 = Digger Plus Button
    '2 = Digger Minus Button
    '4 = Not INUSE
    '8 = not IN USE
    '
    '1 = Slew fast
    '2 = BOOM FAST
    '4 = FORE FAST
    '8 = DIPPER FAST
    '10= SLEW SLOWER THAN 2DEG/S
    '20= SLEW BELOW MIN THAN 1 DEG/S
    '40 = ROAD SLEW (X=0.1)
    '

    'Safety module
    Public dwOldMod2Op As Integer
    Public dwMod2OpRd As Integer
    Public dwMod2Op As Integer
    Public dwRawMod2Op As Integer
    Public dwMod2Err As Integer
    Public dwMod2OpPwrUp As Integer
    Public Const OP21SLEWFAST As Integer = 1
    Public Const OP22BOOMFAST As Integer = 2
    Public Const OP23FOREFAST As Integer = 4
    Public Const OP24DIPPFAST As Integer = 8
    Public Const OP25SLEWFASTEST As Integer = 16
    Public Const OP26SAFETY_OVERRIDE As Integer = 32
    Public Const OP27TRACKTWIST_FAST As Integer = 64 '&H40
    Public Const OP28TURRETSTOWED As Integer = 128 '&H80
    Public Const OP29DIPPRET As Integer = 256
    Public Const OP210DIPPEXT As Integer = 512
    Public Const OP211JIBRETRACT As Integer = 1024
    Public Const OP212JIBEXTEND As Integer = 2048
    Public Const OP215BUCKETJIBFASTUP As Integer = 16384
    Public Const OP216BUCKETJIBFASTDOWN As Integer = 32768
    '
    Public Const IO1 As Integer = 1
    Public Const IO2 As Integer = 2
    Public Const IO3 As Integer = 4
    Public Const IO4 As Integer = 8
    Public Const IO5 As Integer = 16
    Public Const IO6 As Integer = 32
    Public Const IO7 As Integer = 64
    Public Const IO8 As Integer = 128
    Public Const IO9 As Integer = 256
    Public Const IO10 As Integer = 512
    Public Const IO11 As Integer = 1024
    Public Const IO12 As Integer = 2048
    Public Const IO13 As Integer = 4096
    Public Const IO14 As Integer = 8192
    Public Const IO15 As Integer = 16384
    Public Const IO16 As Integer = 32768
    Public Const IO17 As Integer = 65536
    Public Const IO18 As Integer = 131072
    Public Const IO19 As Integer = 262144
    Public Const IO20 As Integer = 524288
    Public Const IO21 As Integer = 1048576
    ''' <summary>
    ''' &amp;HFFFF covers all sixteen module 2 output bits, including 4096 and 8192, which have no
    ''' named constant above.
    ''' </summary>
    Public Const OP2CRIT As Integer = &HFFFF
    '

    'DUAL

    Public dwSlewFastOp As Integer
    Public dwBoomFastOp As Integer
    Public dwForeFastOp As Integer
    Public dwDippFastOp As Integer
    Public dwJibFastUpOp As Integer
    Public dwJibFastDownOp As Integer
    Public dwSlewFastestOp As Integer
    Public dwSafetyOverrideOp As Integer
    Public dwTrackTwistFastOp As Integer
    Public dwTurretStowedOp As Integer
    Public dwCwtAutoOp As Integer
    Public dwCwtRetOp As Integer
    Public dwDippExtOp As Integer
    Public dwDippRetOp As Integer
    Public dwJibExtOp As Integer
    Public dwJibRetOp As Integer
    Public dwJibUpOp As Integer
    Public dwJibDnOp As Integer
    Public dwCwtExtOp As Integer
    '
    'Dual
    '1 FAST slew
    ' 2 riser/fore
    ' 4 stub
    ' 8 boomout/bomom

    Public dwSlewFast As Integer
    Public dwSlewFastCnt As Integer
    Public dwOldSlewFast As Integer
    Public dwHgtFast As Integer
    Public dwHgtFastCnt As Integer
    Public dwOldHgtFast As Integer
    'Operations module
    Public dwOldMod3Op As Integer
    Public dwMod3OpRd As Integer
    Public dwMod3Op As Integer
    Public dwRawMod3Op As Integer
    Public dwMod3Err As Integer
    ''' <summary>
    ''' &amp;HFF covers only the low eight module 3 output bits.
    ''' </summary>
    Public Const OP3CRIT As Integer = &HFF
    Public dwOldPlcOp As Integer
    Public dwPlcOpRd As Integer
    Public dwPlcOp As Integer
    Public dwRawPlcOp As Integer
    '
    Public Const OPPLC1SAFETOUNSTAB As Integer = 1
    '
    Public dwPlcSafeUnLkOp As Integer
    Public dwPlcDigOp As Integer
    Public dwPlcOverrideOp As Integer
    Public dwPlcDenyLegsOp As Integer
    Public dwPlcEngineOnOp As Integer
    Public dwPlcInGaugeOp As Integer    ' 32
    Public dwPlcLegsOnOp As Integer '64 prelim 2
    Public dwPlcStatusOp As Integer '128 pre lim3
    'PLC board
    ' 1 Safe lim battery alarm
    ' 2 infringement bypass
    ' 4 digger mode in system
    ' 8 engine request on
    '10 in gauge(for pre prelim system only)
    ' 20 inponrailgear switch(outponrailgear relay)
    ' 40 temp not used
    ' 80 outofpower
    'Safety PLC BOARD
    '1 dual safety test 1
    '2 " test 2
    '4 in 7 SAFE TO UNSTABILISED
    Public Const OPPLCCRIT As Integer = 1
    Public dwOldPlcRcd As Integer
    Public dwPlcRcd As Integer
    Public dwPlcIp As Integer
    Public dwRawPlcIp As Integer


#Region "Ram Configuration"


    ' BIT0 if set Box fit=True
    ' BIT1 if set PLC  
    ' BIT2 if set  turret

    'Following values are calculated in RamMotion.
    'The values used in subsequent calculations are smoothed angles, passed in from the form.


    'coordinates
    'coordinates

    'Following are for top link

#End Region


#Region "ALP"


    'the back of the boom
    'the 2nd articulting load path
    'the 2nd articulting load path

    'the back of the jib
    'the 2nd articulting load path
    'the 2nd articulting load path

#End Region

    ''LOH Variables

    'Boom Step Loss Of Slew Change Requirements

    'Analog input variables

    'dynamically check tipping files
    Public dwCSumData As Integer
    Public dwCSumDataFl As Integer

    Public dwCSumSettings As Integer
    Public dwCSumSettingsFl As Integer

    Public dwCSumUser As Integer
    Public dwCSumUserFl As Integer

    Public dwCSumSpecial As Integer
    Public dwCSumSpecialFl As Integer

    Public dwCSumTipping As Integer
    Public dwCSumTippingFl As Integer

    Public dwCSumTipping2 As Integer
    Public dwCSumTipping2Fl As Integer

    Public dwCSumTippalt As Integer
    Public dwCSumTippaltFl As Integer

    Public dwCSumTippalt2 As Integer
    Public dwCSumTippalt2Fl As Integer

    ''' <summary>
    ''' The values are explicit, 0 to 5, so reordering the members does not change their numbers.
    ''' </summary>
    Public Enum eChannelMonitorRequest
        NONE = 0
        RAW_VALUES = 1
        SUM_VALUES = 2
        SPEED_SAMPLES = 3
        SPEED_WARNING = 4
        DUAL_BOOM_SPEED_COMPARISON = 5
    End Enum

#Region "Tandem Support Check"
#If False Then ' older copy, out of the build (../shared/MERGE-MAP.md)
    ''' <summary>
    ''' The members have no explicit values, so they are numbered 0 upward in declaration order.
    ''' factorySettings is 0, Sf_maxCutDistZeroGreaterAhead is 9 and Sf_cannotBeSafelyOperated is
    ''' 30. Inserting a member renumbers every member after it.
    ''' </summary>
    Public Enum eFaultCondition
       factorySettings
       tippingTablesNotLoaded
       securityCheckFailed
       noData
       systemFault
       modelDoesNotSupportTandem
       modelDoesNotSupportDual
       modelDoesNotSupportOutriggers
       modelDoesNotSupportWelderOption

       Sf_maxCutDistZeroGreaterAhead
       Sf_maxCutDistZeroLesserAhead
       Sf_maxCutDistZeroGreaterAft
       Sf_maxCutDistZeroLesserAft
       Sf_maxCutDistSavLimGreaterAhead
       Sf_maxCutDistSavLimLesserAhead
       Sf_maxCutDistSavLimGreaterStandard
       Sf_maxCutDistSavLimLesserStandard
       Sf_maxCutDistSavLimGreaterCutterBack
       Sf_maxCutDistSavLimLesserCutterBack

       Sf_maxCutDistAlpGreater
       Sf_maxCutDistAlpLesser
       Sf_maxCutDistAlpGreaterDual
       Sf_maxCutDistAlpLesserDual

       Sf_maxSpeedNotSetToStandard
       Sf_maxSpeedZeroOrGreater
       Sf_travelSpeedSetButNotEvenAndNoGreater
       Sf_travelSpeedFasterThanMax

       Sf_lohSuppressionBothTrueOrHold
       Sf_lohSuppressionTandUnpairedDHTKMustBeFalse
       Sf_lohSuppressionTandPairedMustBeFalse

       Sf_cannotBeSafelyOperated
    End Enum
    ''' <summary>
    ''' The numbering is implicit, 0 to 3. AVAILABLE_BOTH (3) is numerically AVAILABLE_HEIGHT Or
    ''' AVAILABLE_SLEW.
    ''' </summary>
    Public Enum eSoftOverride

        UNAVAILABLE = 0
        AVAILABLE_HEIGHT
        AVAILABLE_SLEW
        AVAILABLE_BOTH
    End Enum
#End If
    ''' <summary>
    ''' The values are UNAVAIL 0, DLL 1 and NEW 2. NEW needs the brackets because it is a VB
    ''' keyword.
    ''' </summary>
    Public Enum eGuiTippingCurveCalc
        'does not load from the files
        UNAVAIL
        ' requested old method
        DLL
        ' the DAT files
        [NEW]
    End Enum
#End Region
    ''' <summary>
    ''' The three locked states are distinct bits and can be combined with Or. The enum has no Flags
    ''' attribute, so ToString on a combination such as 3 prints the number, not member names.
    ''' </summary>
    Public Enum eAxleLockState
        FrontAxleLocked = 1
        RearAxleLocked = 2
        RoadAxleLocked = 4
        ''' <summary>
        ''' 1 Or 2 Or 4 = 7, every axle lock bit set.
        ''' </summary>
        AxlesLockedEngineOff = FrontAxleLocked Or RearAxleLocked Or RoadAxleLocked
        AxlesUnlocked = 0
        ''' <summary>
        ''' 255 lies outside the 0 to 7 range that the lock bits can form, so it cannot be mistaken
        ''' for a combination of them.
        ''' </summary>
        Invalid = 255
    End Enum

    Public dwNightMode As Integer

    Public dwRatedMaxOn As Integer
    ' Lower Rated Load
    'PROBLEM. IF ALP I.E BIT 0 UNSET. AND LIGHTWEIGHT SET 0 THEN CAN HANG UP THE SYSTEM
    ' banner

    'Cant and gradient angle sensors


    ''Stabiliser Type

#Region " ---- Support of CWT stability when radius limiting is in road mode  ---- "
#End Region

    'LOW Cut loss of slew points
    'Cutting coefficients


    'Welder Axles Locked.from forms

        ' HydDigger Compatibility

        'assumption the zero level and gains will be set from the top parameters as same. 



        'temp var for variant digger cutting of IMLS 11 
        Private dwXORPInputs As Integer

        Public dwXORPOutputs As Integer

    '
    '

    'assumption the zero level and gains will be set from the top parameters as same. 

    'moved from dip module to settings as scissor dipper present in knuckle 

    ' Used to fix the problem with inverted I/O
    'Module 1 relay feedback 
    'IO configuration demanded by City and Guilds quiet alarm
#If False Then ' older copy, out of the build (../shared/MERGE-MAP.md)
    Public Enum enumGauges
        ''' <summary>
        ''' The values are explicit, so any stored gauge number keeps its meaning if members are
        ''' reordered.
        ''' </summary>
        Standard = 0
        Cg1400 = 1
        CgFixed = 2
        Cg3700 = 3
        Cg1100 = 4
    End Enum
#End If
    ' Rail Axles

    ''' <summary>
    ''' This is Boolean despite the dw prefix. Converted to Integer, True gives -1.
    ''' </summary>
    Public dwTracksInMismatch As Boolean
    Public dwManStab As Integer
    Public dwMod1OpInv As Integer
    Public dwMod5IpInv As Integer
    Public dwMod5OpInv As Integer
    Public dwMod2OpInv As Integer
    Public dwTelejibSw As Integer 'DUAL

    'Select Indicate Level a and b (1=Indicate A, 2=Indicate B, 3=Indicate Both)

    'WiFi module 

    Public dwMod9OpInv As Integer
    'Operation Module
    Public xdwDippReel As Integer

#Region " ---- Slew Speed Limit Exceptions for Extension limiting  ----   "

#End Region

    'zboom Angles measured
    'the A3 is set instead of A1. choose more angle difference  boom and slew and same direction   

#Region "Variables for an integrated speed measurement algorithm"

#End Region

#Region "XML Machine Settings"

    'Machine Details
    'Minimum Differences (distance between pivots)

    'Masses

    ''ALTERNATE DIPPER ARM Mass
    ' ALTERNATE DIPPER ARM.
    ' ALTERNATE DIPPER ARM.

    'Heights

    'Ram

    'Boom Positions

    ''ALTERNATE DIPPER ARM. 
    'ALTERNATE DIPPER ARM.
    '

    ' Lifting hydraulic limiting variables
    '''the wheelbase in rail mode at unlocked and locked condition is different. this unlocked. 
    'Load Limiting Variables
    '/////////////////////////////////////////////////////////////////////////////////////////////

    'Useful  height of boom and dipper arm from pivots/3 round engines

    ' ALTERNATE DIPPER ARM.

    'limitingfor boom and dipper arms
    'ALTERNATE DIPPER ARM.
    'RoadMode True

    'Saving values

#End Region


    ''' <summary>
    ''' A Declare is bound at first call, not at load. If CoreDll.dll cannot be found,
    ''' DllNotFoundException is raised at that first call. The three sizes come back through the
    ''' ByRef ULong arguments, and a nonzero return means success.
    ''' </summary>
    Declare Function GetDiskFreeSpaceEx Lib "CoreDll.dll" (ByVal lpDirectoryName As String, ByRef lpFreeBytesAvailable As ULong, ByRef lpTotalNumberOfBytes As ULong, ByRef lpTotalNumberOfFreeBytes As ULong) As Integer

    ' Constants declared for setting power states
    Private Const POWER_STATE_ON As Integer = &H10000
    Private Const POWER_STATE_OFF As Integer = &H20000
    Private Const POWER_STATE_SUSPEND As Integer = &H200000
    Private Const POWER_FORCE As Integer = &H1000
    Private Const POWER_STATE_RESET As Integer = &H800000
    ''' <summary>
    ''' This is bound at first call, like GetDiskFreeSpaceEx, with the same DllNotFoundException if
    ''' CoreDll cannot be loaded.
    ''' </summary>
    Public Declare Function SetSystemPowerState Lib "Coredll" (ByVal psState As String, _
                                                               ByVal StateFlags As Integer, _
                                                               ByVal Options As Integer) As Integer

End Module
