' Holds the program's shared settings, calibration values, machine dimensions, duty percentages,
' input and output bit masks, warning and fault flags and tipping tables as Public fields of a VB
' module, so any code in the project reads and writes the same copy without qualification or
' parameter passing. No logic runs here beyond the field initialisers, which run together when the
' module is first used; they build two CantGradAngleSensor objects and one Msg form along with the
' plain values. Many fields come in parallel sets (plain and S-suffixed, main and Alt, locked and
' unlocked) that start with identical defaults and agree only until one side is assigned. Every
' value here is a starting default, and any caller sees it until something overwrites it.
Partial Public Module Module2

    Public CalibrateTipMenuEnteredFromAdvanceMenu As Boolean = False

    Public dblTipFormat As Double = 0
    Public dblBackFormat As Double = 0
#If False Then ' older copy, out of the build (../shared/MERGE-MAP.md)
    Public ISSUEDATE As DateTime = #3/13/2019#
#End If

    ''' <summary>
    ''' Starts as FourCorners, so anything that reads the stabiliser layout before it is assigned
    ''' works with that layout.
    ''' </summary>
    Public eStabiliserType As enumStabiliserType = enumStabiliserType.FourCorners

    ''' <summary>
    ''' An upper bound of 1 gives each array two elements, indices 0 and 1; here the arrays are only
    ''' sized, so their elements hold the default DirectionLimits value until something assigns
    ''' them.
    ''' </summary>
    Public TurretStowedLimits(1) As ctlNorvinixLimitsSetup.DirectionLimits
    Public TurretWarningLimits(1) As ctlNorvinixLimitsSetup.DirectionLimits

    Public dwTravelSpeedLimit As Double = 0.1
    Public blnInDataModeScreen As Boolean = False
    Public blnexceptionsExceeded As Boolean = False
    Public ZBoomPosition As Integer = 0
    Public dblZBoomLAngle As Double = 0
    Public dblZBoomRAngle As Double = 0
    Public dwZBoomMis As UInt16 = 0
    Public HitLIfMoveZBoomR As UInt16 = 0
    Public HitLIfMoveZBoomL As UInt16 = 0
    Public HitRIfMoveZBoomR As UInt16 = 0
    Public HitRIfMoveZBoomL As UInt16 = 0
    Public dblZBoomL As Double = 0
    Public dblZBoomR As Double = 0
    Public dblZBoomCentral As Double = 0
    Public dblZBoomMLeft As Double = 0
    Public dblZBoomMRight As Double = 0
    ''' <summary>
    ''' Stored as separate fields rather than computed from dblZBoomL and dblZBoomR when read, so
    ''' all four start at 0 and each changes only when it is assigned directly.
    ''' </summary>
    Public dblZBoomLSquared As Double = 0
    Public dblZBoomRSquared As Double = 0
    Public dblFurthestNoseLeft As Double = 0
    Public dblFurthestNoseRight As Double = 0
    Public dwKeytype As UInt16 = 0
    ''' <summary>
    ''' Starts as an eight-character all-zero string in hh:mm:ss shape, so text that shows it before
    ''' the first update still has the expected width.
    ''' </summary>
    Public strTime As String = "00:00:00"
    Public strKeystr As String = ""
    Public dblKeyval As Double = 0
    Public strKtextbox As String = ""
    Public strKlabel As String = ""
    Public dwPassword As Integer = 486486
    Public dwAdvanword As UInt16 = 0
    ''' <summary>
    ''' A UInt16 cannot go below zero; with VB's default overflow checking, decrementing it past 0
    ''' throws OverflowException instead of wrapping, so any countdown must stop at 0.
    ''' </summary>
    Public dwAdvancedPasswordTimer As UInt16 = 0
    Public dwOverride As UInt16 = 0
    Public blnAxleUnlockIsAllowedForCalibration As Boolean = False
    ''' <summary>
    ''' Starts at None, so no soft-key override is active until one is selected.
    ''' </summary>
    Public dwSoftKeyOverride As eSoftOverride = eSoftOverride.None
    Public blnOverridePermanentlyVisible As Boolean = False
    Public blnOverrideTempVisible As Boolean = False
    Public TandemCut As Boolean = False
    Public faultCondition As eFaultCondition = eFaultCondition.None
    Public systemFailure As Boolean = False
    Public PanelOrange As Color = Color.FromArgb(245, 145, MAX_PASSCODES)
    Public PanelGreen As Color = Color.FromArgb(94, 187, 69)
    Public Enabling2Wheel As Boolean = False
    ''' <summary>
    ''' The four index fields all start at 0, the first position of whatever they index.
    ''' </summary>
    Public CantIdx As Integer = 0
    Public GradIdx As Integer = 0
    Public LkdIdx As Integer = 0
    Public SlewIdx As Integer = 0

    ''' <summary>
    ''' The raw values and the A values below share the defaults 20, 30, 10 and 10, and
    ''' dblFEitherDipperA and dblEitherDipperA also start at 10, so before the first reading the raw
    ''' and adjusted lengths agree.
    ''' </summary>
    Public dblRawPreBoom As Double = 20
    Public dblRawForeBoom As Double = 30
    Public dblRawDipper As Double = 10
    Public dblRawAltDipper As Double = 10
    Public dblPreBoomA As Double = 20
    Public dblForeBoomA As Double = 30
    Public dblDipperA As Double = 10
    Public dblAltDipperA As Double = 10
    Public dblFEitherDipperA As Double = 10
    Public dblEitherDipperA As Double = 10
    Public dblCantmm As Double = 150

    ''' <summary>
    ''' 65535 is &amp;HFFFF, every bit of the 16-bit word set; dwMod2OpConn and dwMod3OpConn start
    ''' the same way, so every output bit of these words reads as 1 before the first update.
    ''' </summary>
    Public dwMod1OpConn As UInt16 = 65535
    Public dwRailFrontSafeToUnlockOp As UInt16 = 0
    Public dwRailRearSafeToUnlockOp As UInt16 = 0
    Public dwRoadSafeToUnlockOp As UInt16 = 0
    Public dwRedBeaconOp As UInt16 = 0
    Public dwTurretWarningOp As UInt16 = 0
    Public dwWhiteBeaconOp As UInt16 = 0
    ''' <summary>
    ''' This field and the six axle fields after it start at 1 rather than 0, the opposite of the
    ''' surrounding output fields.
    ''' </summary>
    Public dwAxleLockedOp As UInt16 = 1
    Public dwAxleRailRearUnLocked As UInt16 = 1
    Public dwAxleRailFrontUnLocked As UInt16 = 1
    Public dwAxleRoadUnLocked As UInt16 = 1
    Public dwAxleUnlockRearRequest As UInt16 = 1
    Public dwAxleUnlockFrontRequest As UInt16 = 1
    Public dwAxleUnlockRoadRequest As UInt16 = 1
    Public dwOverrideIp As UInt16 = 0
    Public dwSpeedControlFaultIp As UInt16 = 1
    Public dwTwinExtensionSwitchIp As UInt16 = 0
    Public dwMod2OpConn As UInt16 = 65535
    Public blnSlewTooFast As Boolean = False
    Public dwMod3OpConn As UInt16 = 65535
    Public dwPlcOpInv As UInt16 = 0
    Public dwPlcIpInv As UInt16 = 0
    Public bBuzz As UInt16 = OP3CRIT
    Public btest As UInt16 = 0
    Public BeaconState As UInt16 = 1
    Public SpeedWarn As UInt16 = 0
    Public BStabWarn As UInt16 = 0
    Public dwSafeMisWarn As UInt16 = 0
    Public dwStabLiftWarn As UInt16 = 0
    Public dwStabLiftShown As UInt16 = 0
    Public dwRoadRailDutyChangeWarn As UInt16 = 0
    Public AutoCWtWarn As UInt16 = 0
    Public CWtIcon As UInt16 = 0
    Public SlewWarn As UInt16 = 0
    Public strDriverId As String = "00000000"
    Public dwSafetyRelayFeedbackWarn As UInt16 = 0
    Public DigFlag As UInt16 = 0
    Public DigRailFlag As UInt16 = 0
    Public bslewteeth As UInt16 = 0
    Public dbDispFirmVers As UInt16 = 0
    ''' <summary>
    ''' Only dversion among the version fields starts non-zero (112); the others stay 0 until
    ''' assigned.
    ''' </summary>
    Public dversion As UInt16 = 112
    Public cversion As UInt16 = 0
    Public pversion As UInt16 = 0
    Public uversion As UInt16 = 0
    Public FWflags As UInt16 = 0
    Public dversionsafety As UInt16 = 0
    Public cversionsafety As UInt16 = 0
    Public FWflagssafety As UInt16 = 0
    Public dwMod2SafetyVers As UInt16 = 0
    Public dwMod1Vers As UInt16 = 0
    Public dwMod3Vers As UInt16 = 0
    Public dsMsgFormTxt As String = ""
    Public dsMsgForm As String = ""
    Public bButtonExit As UInt16 = 0
    Public CAN_Baud As UInt16 = 0
    ''' <summary>
    ''' Indexed by a 0 or 1 flag to give "OFF" or "ON"; any other index, such as 2, throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public OFFON() As String = {"OFF", "ON"}
    Public dwHoldCnt As UInt16 = 0
    ''' <summary>
    ''' Declared Short rather than UInt16 so it can hold the starting value of -1, which a UInt16
    ''' cannot represent.
    ''' </summary>
    Public dwSlewRelHoldCnt As Short = -1
    Public dwHoldMod1Op As UInt16 = 0

    ''' <summary>
    ''' Defaults to MPH, so speeds are shown in miles per hour until the unit is changed.
    ''' </summary>
    Public dwSpeedUnit As eSpeed = eSpeed.MPH
    Public blnSafetyRelayFeedbackEn As Boolean = True

    Public dwTrackTwistWheelbasemm As UInt16 = 4060   'mm
    Public dblMaxTwistDeg As Double = 0.5099
    Public dblFrontDiffDeg As Double = 6.3
    Public dblRearDiffDeg As Double = 2

    Public dwTrackTwistFastMinPeriod As UShort = 5   '(secs)
    Public dblMaxLoadTrackTwist As Double = 90
    Public dblMaxCantTrackTwist As Double = 6.0
    Public dblMaxGradTrackTwist As Double = 2.3

    ''' <summary>
    ''' Built once by the module's field initialisers, one sensor object for each of the eSensor
    ''' values TrackTwistFront and TrackTwistRear, and shared by all code that reads track twist.
    ''' </summary>
    Public ForwardTrackTwistCantGradAngleSensor As CantGradAngleSensor = New CantGradAngleSensor(CantGradAngleSensor.eSensor.TrackTwistFront)
    Public RearTrackTwistCantGradAngleSensor As CantGradAngleSensor = New CantGradAngleSensor(CantGradAngleSensor.eSensor.TrackTwistRear)

    ''' <summary>
    ''' An upper bound of 3 gives each array four elements, indices 0 to 3, for the standard and
    ''' CwtOut cases respectively.
    ''' </summary>
    Public BackStabilitiesStandard(3) As AngleBackStability
    Public BackStabilitiesCwtOut(3) As AngleBackStability

    ''' <summary>
    ''' The six exceeded and mismatch flags all start False, so no track-twist, load, cant or
    ''' gradient limit counts as broken before the first check.
    ''' </summary>
    Public blnTrackTwistMaxExceeded As Boolean = False
    Public blnFrontTrackTwistMismatch As Boolean = False
    Public blnRearTrackTwistMismatch As Boolean = False
    Public blnMaxLoadTrackTwistExceeded As Boolean = False
    Public blnMaxCantTrackTwistExceeded As Boolean = False
    Public blnMaxGradTrackTwistExceeded As Boolean = False
    ''' <summary>
    ''' UInt16 countdown: with default overflow checking, decrementing past 0 throws
    ''' OverflowException, so code must test for 0 before counting down.
    ''' </summary>
    Public dwCutStateCountDown As UInt16 = 0
    ''' <summary>
    ''' Five left and right pairs, named M150, M50, 0, P50 and P150, all start at 30.
    ''' </summary>
    Public dblM150Left As Double = 30
    Public dblM150Right As Double = 30
    Public dblM50Left As Double = 30
    Public dblM50Right As Double = 30
    Public dbl0Left As Double = 30
    Public dbl0Right As Double = 30
    Public dblP50Left As Double = 30
    Public dblP50Right As Double = 30
    Public dblP150Left As Double = 30
    Public dblP150Right As Double = 30
    ''' <summary>
    ''' Both tolerances start at 3.
    ''' </summary>
    Public dblSlewTol As Double = 3
    Public dblOffsetTol As Double = 3

    Public dwWelderAxlesLocked As UInt16 = 0
    Public dwInvPre1 As UInt16 = 0
    Public dwInvPre2 As UInt16 = 0
    Public dwSwapPre As UInt16 = 0  '1 means use 2 otherwise 1

    Public dwInvFore1 As UInt16 = 0
    Public dwInvFore2 As UInt16 = 0
    Public dwSwapFore As UInt16 = 0  '1 means use 2 otherwise 1

    Public dwInvDipper1 As UInt16 = 0
    Public dwInvDipper2 As UInt16 = 0
    Public dwInvAltDipper1 As UInt16 = 0
    Public dwInvAltDipper2 As UInt16 = 0

    Public dwSwapDipper As UInt16 = 0  '1 means use 2 otherwise 1
    Public dwSwapAltDipper As UInt16 = 0  '1 means use 2 otherwise 1

    Public dwInvCant As UInt16 = 0
    Public dwInvGrad As UInt16 = 0
    Public dwSwapCantGrad As UInt16 = 0
    Public dwInvSlew As UInt16 = 0
    ''' <summary>
    ''' Starts at 196, the same default as dwSlewPerRevS, so the two slew counts agree until one is
    ''' set.
    ''' </summary>
    Public dwSlewPerRev As UInt16 = 196

    Public dblFullGain As Double = 1
    Public dblFullOff As Double = 0

    ''' <summary>
    ''' The four offsets are UInt16 and cannot hold a negative value; assigning one throws
    ''' OverflowException under default checking, while the matching gains below are Doubles.
    ''' </summary>
    Public dwOffLfl As UInt16 = 0
    Public dwOffLfr As UInt16 = 0
    Public dwOffLrl As UInt16 = 0
    Public dwOffLrr As UInt16 = 0
    ''' <summary>
    ''' Each of the four gains starts at 1.
    ''' </summary>
    Public dblGainLfl As Double = 1
    Public dblGainLfr As Double = 1
    Public dblGainLrl As Double = 1
    Public dblGainLrr As Double = 1
    ''' <summary>
    ''' All calibration values from here through dblCalSlew start at 0.
    ''' </summary>
    Public dblCalPreBoom As Double = 0

    Public dblCalForeBoom As Double = 0
    Public dblCalDipper As Double = 0
    Public dblCalAltDipper As Double = 0
    Public dblCalCantAngle As Double = 0
    Public dblCalGradAngle As Double = 0
    Public dblCalSlew As Double = 0
    Public dblRetGain As Double = 1
    Public dblRetOff As Double = 0

    Public dwInvRstSlew As UInt16 = 0
    Public dwIpConfig As UInt16 = 1
    ''' <summary>
    ''' Each input mask has exactly one bit set: 1 is bit 0, 64 bit 6, 128 bit 7, 1024 bit 10 and
    ''' 2048 bit 11, so an And with a 16-bit input word isolates one input and the five never
    ''' overlap.
    ''' </summary>
    Public dwIP1Mask As UInt16 = 1
    Public dwIP2Mask As UInt16 = 64
    Public dwIP3Mask As UInt16 = 128
    Public dwIP4Mask As UInt16 = 1024
    Public dwIP5Mask As UInt16 = 2048

    Public dwOpConfig As UInt16 = 1

    ''' <summary>
    ''' Single-bit output masks: 32 is bit 5, 64 bit 6, 1024 bit 10, 2048 bit 11, 4096 bit 12 and
    ''' 8192 bit 13; all six are distinct, so they can be combined with Or without clashing.
    ''' </summary>
    Public dwOP1Mask As UInt16 = 32
    Public dwOP2Mask As UInt16 = 64
    Public dwOP3Mask As UInt16 = 1024
    Public dwOP4Mask As UInt16 = 2048
    Public dwOP5Mask As UInt16 = 4096
    Public dwOP6Mask As UInt16 = 8192

    ''' <summary>
    ''' The S-suffixed inversion, swap and calibration fields from here on repeat the plain fields
    ''' with identical defaults, including dwSlewPerRevS at 196, so both sets agree until one is
    ''' changed.
    ''' </summary>
    Public dwInvPre1S As UInt16 = 0
    Public dwInvPre2S As UInt16 = 0
    Public dwSwapPreS As UInt16 = 0 '1 means use 2 otherwise 1
    Public dwInvFore1S As UInt16 = 0
    Public dwInvFore2S As UInt16 = 0

    Public dwSwapForeS As UInt16 = 0          '1 means use 2 otherwise 1
    Public dwInvDipper1S As UInt16 = 0
    Public dwInvDipper2S As UInt16 = 0
    Public dwInvAltDipper1S As UInt16 = 0
    Public dwInvAltDipper2S As UInt16 = 0
    Public dwSwapDipperS As UInt16 = 0         '1 means use 2 otherwise 1
    Public dwSwapAltDipperS As UInt16 = 0     '1 means use 2 otherwise 1
    Public dwInvSlewS As UInt16 = 0
    Public dwSlewPerRevS As UInt16 = 196
    Public dblCalPreBoomS As Double = 0
    Public dblCalForeBoomS As Double = 0
    Public dblCalDipperS As Double = 0
    Public dblCalAltDipperS As Double = 0

    Public dblCalSlewS As Double = 0
    Public dwEncoderBoom As UInt16 = 0
    Public dwInvRstSlewS As UInt16 = 0
    Public dwCwtOpt As UInt16 = 0

    ''' <summary>
    ''' dblCWtGain, dblExtnGain and dblCWtGain2 share the same starting gain, and each has an offset
    ''' that starts at 0.
    ''' </summary>
    Public dblCWtGain As Double = 0.9921875
    Public dblCWtOff As Double = 0

    Public dblExtnGain As Double = 0.9921875
    Public dblExtnOff As Double = 0

    ''' <summary>
    ''' Both option enums start at none.
    ''' </summary>
    Public dwAltDipOpt As eSpecialSensorOpt = eSpecialSensorOpt.none
    Public extensionOpt As eExtensionOpt = eExtensionOpt.none
    Public dblCWtGain2 As Double = 0.9921875
    Public dblCWtOff2 As Double = 0

    Public dwAxleLockInv As UInt16 = 0
    ''' <summary>
    ''' &amp;H7FFF sets bits 0 to 14 and clears bit 15, so under the one-means-inverted rule every
    ''' input but the top bit starts inverted.
    ''' </summary>
    Public dwIss6UndIInv As UInt16 = &H7FFF  '1 means inverted 0 not inverted
    Public dwRelaysInv As UInt16 = 0  '1 means inverted 0 not inverted
    ''' <summary>
    ''' &amp;HF8 sets bits 3 to 7 only, so those five outputs start inverted and bits 0 to 2 and 8
    ''' to 15 do not.
    ''' </summary>
    Public dwIss6UndOInv As UInt16 = &HF8 '1 means inverted 0 not inverted
    Public dblCalSpd As Double = 2000

    Public dwRdRlIpConfig As UInt16 = 0
    Public dwRevIpConfig As UInt16 = 0
    Public dwStabilisers As UInt16 = 0

    Public dwGauge As enumGauges = enumGauges.StandardGauge
    ''' <summary>
    ''' The Dual gains and offsets start at 1 and 0, the same as dblFullGain, dblFullOff, dblRetGain
    ''' and dblRetOff.
    ''' </summary>
    Public dblFullGainDual As Double = 1
    Public dblFullOffDual As Double = 0

    Public dblRetGainDual As Double = 1
    Public dblRetOffDual As Double = 0

    Public dw20mAPress As UInt16 = 0

    Public dwMod2Fit As UInt16 = 0
    Public dwTravelIP58 As UInt16 = 0
    Public dblOffsetGain As Double = 1
    Public dwOffsetZero As UInt16 = 0
    ''' <summary>
    ''' Starts at the same gain and zero as dblOffsetGain and dwOffsetZero above.
    ''' </summary>
    Public dblOffsetGainS As Double = 1
    Public dwOffsetZeroS As UInt16 = 0
    Public dwMod6Fit As UInt16 = 0
    Public dwMod6OpInv As UInt16 = 0
    Public dwRoadLocked As UInt16 = 0

    Public dwUnlockFbEn As UInt16 = 1
    Public dwAutoLkOpt As UInt16 = 0
    Public dwDualCG As UInt16 = 1
    Public dwInvCantS As UInt16 = 0
    Public dwInvGradS As UInt16 = 0
    Public dwSwapCantGradS As UInt16 = 0
    Public dblCalCantAngleS As Double = 0
    Public dblCalGradAngleS As Double = 0

    Public dwMod9IpInv As UInt16 = 0
    Public dwIP99Opt As UInt16 = 0
    ''' <summary>
    ''' Starts at 65535, every bit set, matching dwMod1OpConn and dwMod2OpUsed.
    ''' </summary>
    Public dwMod1OpUsed As UInt16 = 65535
    ''' <summary>
    ''' Short so it can start at -1, outside the range of the UInt16 flags around it.
    ''' </summary>
    Public dwAdvanced As Short = -1
    Public dwMod3Fit As UInt16 = 0
    Public dwMod3OpInv As UInt16 = 0
    Public dwMod3OpUsed As UInt16 = OP3CRIT           ' Physical Op's connected to Mod3
    Public dwWiFiFit As UInt16 = 0
    Public dwMod2OpUsed As UInt16 = 65535  ' Physical op's connected to Mod2
    Public xdblExtnInSwWidth As Double = SpeedLimitMaxKPH
    Public xdwAttOpt As UShort = 0
    Public xdblAttGain As Double = 1
    Public xdblAttOff As Double = 0
    Public dwSlewLimExtnALO As UInt16 = 0

    Public dwHeightSG As UInt16 = 0
    Public dwZBoomSet As UInt16 = 0
    Public dwOffsetBoomDirect2Set As UInt16 = 0 'Boom Direct Set'
    Public dblOffsetAngleWhenSlewSet As Double = 0
    Public SwingBoomMoved As Boolean = False
    Public eNationalRules As enumNationalRules = enumNationalRules.None
    Public blnWelderOptionDisplayed As Boolean = False
    Public blnTwinUnlockRailAxlesEnabled As Boolean = False
    Public blnSpeedDisplayed As Boolean = True
    Public blnIncorrectTippingDataFile As Boolean = False
    Public blnSpeedControlFaultInputEnable As Boolean = False
    Public blnTwinExtensionSwitchInputEnabled As Boolean = False
    Public blnAdditionalBackStabSettingsEnabled As Boolean = False

    Public eLowRailInputOptions As enumLowRailInputOptions = enumLowRailInputOptions.None

    Public strFormatVersion As String = "2.0"
    Public strMake As String = "Kobelco"
    Public strModel As String = "SK135"
    Public strSerNo As String = "000"

    ''' <summary>
    ''' Each Alt field in this block starts equal to its main counterpart: dblAltDb to dblDb at
    ''' 2600, dblAltDf and dblAltDg to dblDf and dblDg at 15 and 16, and dblAltMd to dblMd at 215.
    ''' With nothing assigned, the two dipper sets describe the same geometry.
    ''' </summary>
    Public dblSb As Double = 1960
    Public dblFb As Double = 3600
    Public dblDb As Double = 2600
    Public dblAltDb As Double = 2600
    Public dblXs As Double = 329
    Public dblYs As Double = 1764
    Public dblZs As Double = 0
    Public dblSf As Double = 11
    Public dblSg As Double = 12
    Public dblFf As Double = 13
    Public dblFg As Double = 14
    Public dblDf As Double = 15
    Public dblDg As Double = 16
    Public dblAltDf As Double = 15
    Public dblAltDg As Double = 16
    Public dblUSb As Double = 0
    Public dblGrl As Double = 18
    Public dblWFb As Double = 0.51
    Public dblGrd As Double = 20
    Public dblAltWFb As Double = 0
    Public dblAltGrd As Double = 20
    Public dblGpl As Double = 21
    Public dblQDb As Double = 0.52
    Public dblJDb As Double = 0.53
    Public dblVFb As Double = 0.54
    Public dblGfr As Double = SpeedLimitMaxMPH
    Public dblKDb As Double = 0.55
    Public dblGrb As Double = 27
    Public dblGil As Double = 28
    Public dblXcw As Double = 29
    Public dblXe As Double = 30
    Public dblXb As Double = 31
    Public dblXfw As Double = 32
    Public dblXwb As Double = 33
    Public dblZwb As Double = 956
    Public dblYcw As Double = 35
    Public dblYe As Double = 1623
    Public dblYb As Double = 680
    Public dblMcw As Double = 210
    Public dblMe As Double = 211
    Public dblMb As Double = 212
    Public dblMs As Double = 213
    Public dblMf As Double = 214
    Public dblMd As Double = 215
    Public dblAltMd As Double = 215
    Public dblMl As Double = 216
    Public dblMps As Double = 217
    Public dblMpd As Double = 218
    Public dblAltMpd As Double = 218
    Public dblMrl As Double = 272
    Public dblMrd As Double = 220
    Public dblAltMrd As Double = 220
    Public dblMil As Double = 221
    Public dblMpl As Double = 222
    Public dblMbuc As Double = 223
    Public dblMpf As Double = 224
    Public dblMpb As Double = 225
    Public dblMrf As Double = 226
    Public dblMrb As Double = 227
    Public dblHrlt As Double = 0
    ''' <summary>
    ''' Starts at 1960, equal to dblSb.
    ''' </summary>
    Public dblHSb As Double = 1960
    Public dblXrlb As Double = 481
    Public dblYrlb As Double = 313
    Public dblr As Double = 115
    ''' <summary>
    ''' The t-suffixed fields all start at 0, while dblHSb, dblXrlb and dblYrlb above start
    ''' non-zero.
    ''' </summary>
    Public dblHrltt As Double = 0
    Public dblHSbt As Double = 0
    Public dblXrlbt As Double = 0
    Public dblYrlbt As Double = 0
    Public dblZwbRlLkd As Double = 717
    Public dblYcwRl As Double = 1907
    Public dblYeRl As Double = 1793
    Public dblYbRl As Double = 650
    Public dblYsRl As Double = 1834
    Public dblrrod As Double = 80
    ''' <summary>
    ''' The c-suffixed fields start equal to their base fields: dblMec to dblMe (211), dblXec to
    ''' dblXe (30), dblYec to dblYe (1623), dblMsc to dblMs (213), and likewise for the Sf, Sg, Mf,
    ''' Ff, Fg, Md, Df and Dg values and their Alt forms.
    ''' </summary>
    Public dblMec As Double = 211
    Public dblXec As Double = 30
    Public dblYec As Double = 1623
    Public dblMsc As Double = 213
    Public dblSfc As Double = 11
    Public dblSgc As Double = 12
    Public dblMfc As Double = 214
    Public dblFfc As Double = 13
    Public dblFgc As Double = 14
    Public dblMdc As Double = 215
    Public dblAltMdc As Double = 215
    Public dblDfc As Double = 15
    Public dblDgc As Double = 16
    Public dblAltDfc As Double = 15
    Public dblAltDgc As Double = 16
    Public dblMpe As Double = 10
    Public dblAltMpe As Double = 10
    Public dblMip As Double = 21
    Public dblMbc As Double = 0
    Public dblMac As Double = 75.2
    Public dblHook As Double = 84.8
    Public dblXfwRlLkd As Double = 32
    Public dblXrwRlLkd As Double = 32
    Public dblXrw As Double = 32
    ''' <summary>
    ''' These slew minimum and corner settings are UInt16, so none can be negative.
    ''' </summary>
    Public dwSmin4Lkd As UInt16 = 33
    Public dwSmin4LkdRl As UInt16 = 34
    Public dwSmin4Unlkd As UInt16 = MAXSLEWIDX
    Public dwSmin4UnlkdRl As UInt16 = 36
    Public dwScorn4Unlkd As UInt16 = 37
    Public dwScorn4UnlkdRl As UInt16 = 38
    Public dwSmin4FrontLkdRl As UInt16 = 41
    Public dwScorn4FrontLkdRl As UInt16 = 42
    Public dwSmin4RearLkdRl As UInt16 = 43
    Public dwScorn4RearLkdRl As UInt16 = 44
    Public dblHydLim As Double = 350
    Public dblXfwRlUlkd As Double = 32
    Public dblXrwRlUlkd As Double = 32
    Public dblZwbRlULkd As Double = 717
    Public dblRamEfficiency As Double = 0.928
    Public dblLimEfficiency As Double = 0
    Public dblTailx As Double = 2215
    Public dblTailz As Double = 1270
    Public dblDbr As Double = 626
    Public dblAltDbr As Double = 626
    Public dblFbr As Double = 375
    ''' <summary>
    ''' The four end-point and reducer pairs, for main and Alt in rail and road forms, all start at
    ''' 8 and 0.
    ''' </summary>
    Public dblEndPt As Double = 8
    Public dblReducer As Double = 0
    Public dblAltEndPt As Double = 8
    Public dblAltReducer As Double = 0
    Public dblEndPtRoad As Double = 8
    Public dblReducerRoad As Double = 0
    Public dblAltEndPtRoad As Double = 8
    Public dblAltReducerRoad As Double = 0
    Public dwRetPressEn As UInt16 = 0
    ''' <summary>
    ''' Every minimum and maximum here starts at 0, so each min to max range is a single point until
    ''' set.
    ''' </summary>
    Public dblStubMin As Double = 0
    Public dblStubMax As Double = 0
    Public dblForeMin As Double = 0
    Public dblForeMax As Double = 0
    Public dblDipperMin As Double = 0
    Public dblDipperMax As Double = 0
    Public dblAltDipperMin As Double = 0
    Public dblAltDipperMax As Double = 0
    Public dblYsStab As Double = 1834
    Public dblCabHeight As Double = 0
    Public dblXBend As Double = 1000
    Public dblYBend As Double = 0
    Public dwSlewHardware As UInt16 = 1
    Public dwSlewSG As UInt16 = 0
    Public dwSlewPress As UInt16 = 0
    Public dwPlcIO As UInt16 = 1
    Public dwBoxUnit As UInt16 = 0
    Public dwTurretSensor As UInt16 = 0
    Public dwRamConfig As UInt16 = 0
    Public dblScissX As Double = -780
    Public dblScissY As Double = 300
    Public dblTopL As Double = 1760
    Public dblTopM As Double = 0
    Public dblTopX As Double = 730
    Public dblTopY As Double = 0
    Public dblBackL As Double = 1340
    Public dblBackM As Double = 0
    Public dblBackX As Double = -1200
    Public dblBackY As Double = 500
    Public dblYsLoRl As Double = 1834
    ''' <summary>
    ''' The Alp and Alp2 points and their Alt dipper forms all start at (1400, -100).
    ''' </summary>
    Public dblAlpX As Double = 1400
    Public dblAlpY As Double = -100
    Public dblAlp2X As Double = 1400
    Public dblAlp2Y As Double = -100
    Public dblAltDippAlpX As Double = 1400
    Public dblAltDippAlpY As Double = -100
    Public dblAltDippAlp2X As Double = 1400
    Public dblAltDippAlp2Y As Double = -100
    Public dblQhDb As Double = 2600
    Public dblQhMd As Double = 215
    Public dblQhDf As Double = 1500
    Public dblQhDg As Double = -16
    Public xdblTelejibExtL As Double = 2950
    Public dblHeadx As Double = 0
    Public dblHeadz As Double = 0
    Public dblArmHead As Double = 0
    Public dblOffsetL As Double = 1000
    Public dblTailMax As Double = 0
    Public dblAltStep As Double = 0
    Public dblDipperYStep As Double = 0
    Public dblXcwExt As Double = 0
    Public dblZwbOut As Double = 1850
    Public dblRailWhC As Double = 5961
    Public dblSpdGear As Double = 2
    Public dwSpdTeeth As UInt16 = 200
    Public dblTailMaxRet As Double = 0
    Public dblAttHydLim As Double = 380

    ''' <summary>
    ''' An upper bound of 6 gives seven channels, indices 0 to 6.
    ''' </summary>
    Public AnalogInputChannels(6) As AnalogInputChannel
    Public CheckingSafetySystem As Boolean = False

    ''' <summary>
    ''' Starts as AllLocked, which matches dwAxleLockIn and dwAxleLockedOp starting at 1.
    ''' </summary>
    Public eAxleLocked As enumAxleLockState = enumAxleLockState.AllLocked
    Public dwAxleLockIn As UInt16 = 1
    Public dwAutoLkVis As UInt16 = 0
    Public dwInAutoLkSlew As UInt16 = 0
    Public dwRoadDuty As UInt16 = 1
    Public dwTransitionRoadToRail As UInt16 = 0
    Public dwOnRailWithRoadAxleLocked As UInt16 = 0
    Public dwStabDuty As UInt16 = 0
    Public dwLUL As UInt16 = 0
    Public dwRoadDisp As UInt16 = 1

        Public dwPressLtd As UInt16 = 0              'limiting output pressure
#Region "variable declarations"

    Public dwNoCommsA As UInt16 = 0           ' flag to indicate that no PLC comms is established
    Public dwBadCrnCog As UInt16 = 0          'Used to avoid too many CofG error warnings
    Public dwBadLdCog As UInt16 = 0
    Public dwForeMLimit As UInt16 = 0          'used to stop warnings that fore is more than 0.2
    Public dwInGauge As UInt16 = 0            ' set to 0 unless in a slew stop
    Public dwTravelling As UInt16 = 0
    Public dwFrSwUp As UInt16 = 1                    'Front axle switch is up
    Public dwFrSwDn As UInt16 = 0                    'front axle switch front axle switch is down
    Public dwRrSwUp As UInt16 = 1                    'rear axle switch up
    Public dwRrSwDn As UInt16 = 0                    'rear axle swich down
    Public dwFront As UInt16 = 1                    ' set if front axle selected
    Public dwVDn As UInt16 = 0                ' valves down
    Public dwVUp As UInt16 = 1                       ' valves up
    Public dwSwGear As UInt16 = 5             ' previous switch gear
    Public dwDeployStep As UInt16 = 0         ' number of steps made in deployment
    Public dwRoadRailError As UInt16 = 0
    Public dwRoadRailErrorSave As UInt16 = 0
    Public dwUcPlcMis As UInt16 = 0           ' flags that a middle switch uncommand has failed
    ''' <summary>
    ''' Declared Integer rather than UInt16 because 17500 fits either way but Integer allows larger
    ''' counts.
    ''' </summary>
    Public dwCapTimeC As Integer = 17500
    Public dblMeasSpd As Double = 1           ' measured speed in kph
    Public dwAlarms As UInt16 = 0             ' this contains alarms
    ''' <summary>
    ''' Starting at 1 while dwAlarms starts at 0 means the two differ before any alarm has been
    ''' read.
    ''' </summary>
    Public dwOldAlarms As UInt16 = 1           ' this contains alarms previously detected
    Public dblRatedCap As Double = 1400       ' this contains PLC rated capacity value
    Public dblIndPerCent As Double = 0        ' this contains PLC load indicator percent value
    Public dblPlr As Double = 2500            ' this contains PLC Load data
    Public dwBStabEn As UInt16 = 0            ' this contains the PLC settings for backward
    Public BStabIcon As UInt16 = 0
    Public displayBStabIconAxUnlock As Boolean = False
    Public dwBackwards As UInt16 = 0   ' Set when looking like lifting away from tilt, reset is when lifting toward tilt
    ''' <summary>
    ''' Starts at both.
    ''' </summary>
    Public cutSlew As enumCutSlew = enumCutSlew.both

    Public dwBackSlew As UInt16 = 0
    Public dwBStabCnt As UInt16 = 0
    ''' <summary>
    ''' Each coordinate array here has upper bound 4, so five elements, indices 0 to 4; the X and Y
    ''' or Z arrays are read with the same index.
    ''' </summary>
    Public dblX(4) As Double                 '(Metres) pre fore and dipper x coordinates
    Public dblY(4) As Double                 '(Metres) pre fore and dipper yL coordinates
    Public dblZ(4) As Double                 '(Metres) pre fore and dipper yR coordinates
    Public dblXBck(4) As Double                    'Back x coordinates
    Public dblYBck(4) As Double                    'back yL coordinates
    Public dblXBckT(4) As Double                   'back coordinates on tracks
    Public dblYBckT(4) As Double
    Public dblXT(4) As Double                 '(Metres) Pre fore and dipper x end on tracks
    Public dblYT(4) As Double                 '(Metres) pre fore and dipper yL end on tracks
    Public dblCogX(4) As Double
    Public dblCogY(4) As Double
    ''' <summary>
    ''' Current, minimum and maximum included angles use matching five-element arrays (indices 0 to
    ''' 4), so one index addresses the same angle in all three.
    ''' </summary>
    Public IncludedAngles(4) As Double
    Public MinIncludedAngles(4) As Double
    Public MaxIncludedAngles(4) As Double
    Public dwCBStab As Integer = 0             ' lowest permitted moment or R; -1 where the calc does not suit
    ''' <summary>
    ''' Four dimensions with bounds 3, 3, 1 and 35 give 4 × 4 × 2 × 36 = 1152 entries; the last
    ''' index runs 0 to 35.
    ''' </summary>
    Public TippingCRl1W(3, 3, 1, 35) As TippingCS
    ''' <summary>
    ''' Bounds 1 and 35 give 2 × 36 = 72 entries.
    ''' </summary>
    Public TippingCRd(1, 35) As TippingCS
    ''' <summary>
    ''' Bounds 3, 1 and 35 give 4 × 2 × 36 = 288 entries; BackingCRl below has the same shape.
    ''' </summary>
    Public TippingCRl2W(3, 1, 35) As TippingCS
    Public dwTFileWrite As UInt16 = 0
    Public dwTFileCalc As UInt16 = 0
    Public BackingCRl(3, 1, 35) As BackingCS
    ''' <summary>
    ''' A first bound of 0 leaves one row, so 36 entries, indices (0, 0) to (0, 35).
    ''' </summary>
    Public BackingCRd(0, 35) As BackingCS
    Public dsErrorBoxOld As String = ""
    Public dsErrorBox As String = ""
    Public dwErrorCutsWarn As UInt16 = 0
    '   flt file information
    Public Upcount As UInt16 = 3
    Public dwEmulation As UInt16 = 0          ' determines whether or not we are using emulation instead of PLC
    Public dwSimulation As UInt16 = 0
    Public dwBoard As UInt16 = 0              ' determines whether or not we want to test full board
    Public dwKaroBuild As UInt16 = 0          ' determines if this is a board build
    Public dwGo As UInt16 = 0                 ' determines whether or the PLC is up and running
    Public dwNoHardware As UInt16 = 0         ' set to indicate build without hardware
    Public dwXp As UInt16 = 0                 ' determines run on NT
    Public dwChartPlan As UInt16 = 0          ' set if designed from a capacity chart compensation only
    Public dwNoJoys As UInt16 = 1             ' set to 0 if joysticks are present
    Public dwDutyPerCent As UInt16 = 66       ' switchable percent at which moments below rated are calculated
    Public dwLevel As UInt16 = 0            ' indicates current level of check procedure
    Public dwLevel1 As UInt16 = 0           ' indicates lower level of check
    Public dwAltDipFit As UInt16 = 1          ' false only if a 1A or 2 way AltDipper.
    Public dwAltDipFitSave As UInt16 = 1      ' Saved Version.
    Public dwNoCommsT As UInt16 = 0           ' flag to indicate that no PLC comms is established
    Public dwTandMis As UInt16 = 0            ' Non zero when tandems are miscut
    Public dwTandemBadCS As UInt16 = 0        ' Tandems have corrupt software
    Public dwSafeMis As UInt16 = 0            ' Non zero when safety is miscut (On Tower)
    Public dwRadMis As UInt16 = 0             ' Radius is miscuts (On Tower)
    Public dwHgtMis As UInt16 = 0             ' Height is miscut(On Tower)
    Public dwSlwMis As UInt16 = 0             ' slew is miscut(On Tower)
    Public dwPreMis As UInt16 = 0
    Public dwForMis As UInt16 = 0
    Public dwDipMis As UInt16 = 0
    Public dwJibMis As UInt16 = 0
    Public dwBrdMis As UInt16 = 0             ' Do not display errors if brd missing
    Public dwBrdLst As UInt16 = 0             ' Board missing last comms cycle
    Public dwOldTandHydLim As UInt16 = 0
    Public dwOffsetMis As UInt16 = 0          ' Set of Boom Direct Out of Cut Boom
    Public dblCantMis As Double = 0           ' Set of Cant Out of Cut Boom
    Public dblGradMis As Double = 0           ' Set of Grad Out of Cut Boom
    Public dwCantMis As UInt16 = 0            ' Set Cant Cut isnt same in Tandem and Safetys
    Public dwGradMis As UInt16 = 0            ' Set Grad Cut isnt same in Tandem and Safetys
    Public dwCountMis As UInt16 = 0           ' Set out of date Cut in Tandem
    Public dwCountFlt As UInt16 = 0           ' Set out of date Cut in Safetys
    Public dwNoCommsZ As UInt16 = 0           ' Set if no comms from Safety Board
    Public dwLostZ As UInt16 = 0              ' Replaces Safety Board if Lost
    Public dwBadZ As UInt16 = 0               ' set sf Safety board is not running
    Public dwALOtick As UInt16 = 0
    Public dwNoCommsS As UInt16 = 0 'flag to indicate that no PLC comms is established
    Public dbSafeFlags As UInt16 = 0 'mostly indicates whether safety o/p files are present
    ' dbSafeFlags bits for a recent radius, height and slew mismatch (slew is the &H8 that DoMismatch tests)
    Public Const SFbRadMis As UInt16 = &H2
    ''' <summary>
    ''' Radius, height and slew each take a different single bit (&amp;H2, &amp;H4, &amp;H8), so all
    ''' three can be set in dbSafeFlags at once and each can be tested on its own with And.
    ''' </summary>
    Public Const SFbHgtMis As UInt16 = &H4
    Public Const SFbSlwMis As UInt16 = &H8
    Public dbSafeCVers As UInt16 = 0 'safety version prior to reading its o/p's
    Public dblSlewS As Double = 0             ' safety boards slew
    ''' <summary>
    ''' The raw and A values for the safety board start at 20, 30, 10 and 10, the same as the non-S
    ''' values, and the F-prefixed copies below also start at those numbers.
    ''' </summary>
    Public dblRawPreBoomS As Double = 20 'safety boards boom lengths
    Public dblRawForeBoomS As Double = 30
    Public dblRawDipperS As Double = 10
    Public dblRawAltDipperS As Double = 10
    Public dblPreBoomAS As Double = 20      'safety boards boom lengths
    Public dblForeBoomAS As Double = 30
    Public dblDipperAS As Double = 10
    Public dblAltDipperAS As Double = 10

    Public dblFPreBoomAS As Double = 20
    Public dblFForeBoomAS As Double = 30
    Public dblFDipperAS As Double = 10
    Public dblFAltDipperAS As Double = 10
    Public dblRetBarDual As Double = 0

    Public dblRetBar As Double = 0                '(Metres) length of retract bar
    Public BucketCylinderOverloaded As Boolean = False
    Public dblOffsetAngle As Double = 0           'angle of movement Clockwise
    Public dblOffsetAngleS As Double = 0                'safety boards angle of movement

    ''' <summary>
    ''' Both arrays are indexed by a 0 or 1 flag; for 0, XTick gives "X" and BTick gives an empty
    ''' string, and for 1 both give a tick.
    ''' </summary>
    Public XTick() As String = {"X", "√"}
    Public BTick() As String = {"", "√"}
    ''' <summary>
    ''' Index 0 gives "DAY" and 1 gives "NIGHT"; any other index throws IndexOutOfRangeException.
    ''' </summary>
    Public DayNight() As String = {"DAY", "NIGHT"}

    Public dblMfrl As Double = 2000

    Public dwWelding As UInt16 = 0            ' Avoids error messages when welding
    Public dwCWtMis As UInt16 = 0             ' Set if Any Cwt Enables are miscut

    ''' <summary>
    ''' Four values symmetric about zero, indices 0 to 3.
    ''' </summary>
    Public CVals() As Double = {-6, -2, 2, 6}

    ''' <summary>
    ''' A single Msg form built by the module's field initialisers and shared by all code that uses
    ''' frmMsg, rather than a new form for each message.
    ''' </summary>
    Public frmMsg As New Msg

    Public dwheightlim As UInt16 = 0
    Public dwslewlim As UInt16 = 0
    Public dwInnerLim As UInt16 = 0
    Public dwmute_alarm As UInt16 = 0
    ''' <summary>
    ''' Duty percentages start between 66 and 71 here; the rail locked and hydraulic duties further
    ''' down start at 90, 75 and 87.
    ''' </summary>
    Public dwDutyPerCentRlUlkd As UInt16 = 66
    Public dwNoRailInd As UInt16 = 0
    Public dwPFilterCnt As UInt16 = 5
    ''' <summary>
    ''' Short because the clockwise limit starts negative (-135) and the counter-clockwise limit
    ''' positive (120).
    ''' </summary>
    Public dwSlewLimCW As Short = -135
    Public dwSlewLimCCW As Short = 120
    Public dwWallZLeft As UInt16 = 2000
    Public dwInnerMin As UInt16 = 1000
    Public dwHeightMax As UInt16 = 4000
    ''' <summary>
    ''' Starts at 95.
    ''' </summary>
    Public dwAmberPerCent As UInt16 = 95
    Public dwRedPerCent As UInt16 = superOverloadDuty
    Public dwAFilterCnt As UInt16 = 2
    Public dwNoSlewCheck As UInt16 = 0
    Public dwWallonLeft As UInt16 = 0
    Public dwDutyPerCentRd As UInt16 = 71
    ''' <summary>
    ''' Radius and height mismatch limits start at 10, and the slew limit at 19.9.
    ''' </summary>
    Public dblRadMisLim As Double = 10
    Public dblHgtMisLim As Double = 10
    Public dblSlewMisLim As Double = 19.9
    Public dwTrailer As UInt16 = 0
    Public dwStubMargin1 As UInt16 = WelderCut10
    Public dblLoadLim1 As Double = 3000
    Public dwStubMargin2 As UInt16 = 0
    Public dblLoadLim2 As Double = 3000
    ''' <summary>
    ''' The base stub settings mix types: the margins and slew points are UInt16, so they cannot go
    ''' negative, while the cant values are Double except dbCant4Stub4, which is Integer.
    ''' </summary>
    Public dbCant4Stub3 As Double = 65
    Public dwDutyPerCentLUL As UInt16 = 71
    Public dwDutyPerCentUnPairedTandem As UInt16 = 66
    Public dwDutyPerCentPairedTandem As UInt16 = 70
    Public dwStubDnACant As UInt16 = 2
    Public dbCant4Stub2 As Double = 60
    Public dbCant4Stub4 As Integer = 90
    Public dwForeM As Short = -10
    Public dwSlewM4StubP As UInt16 = 70
    Public dwSlewP4StubP As UInt16 = 110
    Public dwStubUpACant As UInt16 = 2
    Public dbCant4Stub1 As Double = 6
    Public dblexclusion As Double = 1
    ''' <summary>
    ''' The Lck set all starts at 0 except dwSlewP4StubPLck, which starts at 180.
    ''' </summary>
    Public dwStubMargin1Lck As UInt16 = 0
    Public dwStubMargin2Lck As UInt16 = 0
    Public dwSlewM4StubPLck As UInt16 = 0
    Public dwSlewP4StubPLck As UInt16 = 180
    Public dbCant4Stub1Lck As Double = 0
    Public dbCant4Stub2Lck As Double = 0
    Public dbCant4Stub3Lck As Double = 0
    Public dbCant4Stub4Lck As Double = 0
    ''' <summary>
    ''' The RearUnlckd and FrontUnlckd sets have the same eight fields as the Lck set and all start
    ''' at 0.
    ''' </summary>
    Public dwStubMargin1RearUnlckd As UInt16 = 0
    Public dwStubMargin2RearUnlckd As UInt16 = 0
    Public dwSlewM4StubPRearUnlckd As UInt16 = 0
    Public dwSlewP4StubPRearUnlckd As UInt16 = 0
    Public dbCant4Stub1RearUnlckd As Double = 0
    Public dbCant4Stub2RearUnlckd As Double = 0
    Public dbCant4Stub3RearUnlckd As Double = 0
    Public dbCant4Stub4RearUnlckd As Double = 0
    Public dwStubMargin1FrontUnlckd As UInt16 = 0
    Public dwStubMargin2FrontUnlckd As UInt16 = 0
    Public dwSlewM4StubPFrontUnlckd As UInt16 = 0
    Public dwSlewP4StubPFrontUnlckd As UInt16 = 0
    Public dbCant4Stub1FrontUnlckd As Double = 0
    Public dbCant4Stub2FrontUnlckd As Double = 0
    Public dbCant4Stub3FrontUnlckd As Double = 0
    Public dbCant4Stub4FrontUnlckd As Double = 0
    ''' <summary>
    ''' The AL set starts with the same values as the base set above (2, 60, 90, 70, 110, 2, 65, 1,
    ''' -10) except dbCant4Stub1AL, which is 38 instead of 6, and both its margins, where
    ''' dwStubMargin2 is 0.
    ''' </summary>
    Public dwStubDnACantAL As UInt16 = 2
    Public dbCant4Stub2AL As Double = 60
    Public dbCant4Stub4AL As Integer = 90
    Public dwSlewM4StubPAL As UInt16 = 70
    Public dwSlewP4StubPAL As UInt16 = 110
    Public dwStubUpACantAL As UInt16 = 2
    Public dbCant4Stub1AL As Double = 38
    Public dwStubMarginAL1 As UInt16 = WelderCut10
    Public dwStubMarginAL2 As UInt16 = WelderCut10
    Public dblLoadLimAL1 As Double = 3000
    Public dblLoadLimAL2 As Double = 3000
    Public dbCant4Stub3AL As Double = 65
    Public dblexclusionAL As Double = 1
    Public dwForeMAL As Short = -10
    ''' <summary>
    ''' The ALLck, RearUnlckdAlt and FrontUnlckdAlt sets repeat the eight locked and unlocked fields
    ''' for AL and all start at 0, unlike dwSlewP4StubPLck.
    ''' </summary>
    Public dwStubMargin1ALLck As UInt16 = 0
    Public dwStubMargin2ALLck As UInt16 = 0
    Public dwSlewM4StubPALLck As UInt16 = 0
    Public dwSlewP4StubPALLck As UInt16 = 0
    Public dbCant4Stub1ALLck As Double = 0
    Public dbCant4Stub2ALLck As Double = 0
    Public dbCant4Stub3ALLck As Double = 0
    Public dbCant4Stub4ALLck As Double = 0
    Public dwStubMargin1RearUnlckdAlt As UInt16 = 0
    Public dwStubMargin2RearUnlckdAlt As UInt16 = 0
    Public dwSlewM4StubPRearUnlckdAlt As UInt16 = 0
    Public dwSlewP4StubPRearUnlckdAlt As UInt16 = 0
    Public dbCant4Stub1RearUnlckdAlt As Double = 0
    Public dbCant4Stub2RearUnlckdAlt As Double = 0
    Public dbCant4Stub3RearUnlckdAlt As Double = 0
    Public dbCant4Stub4RearUnlckdAlt As Double = 0
    Public dwStubMargin1FrontUnlckdAlt As UInt16 = 0
    Public dwStubMargin2FrontUnlckdAlt As UInt16 = 0
    Public dwSlewM4StubPFrontUnlckdAlt As UInt16 = 0
    Public dwSlewP4StubPFrontUnlckdAlt As UInt16 = 0
    Public dbCant4Stub1FrontUnlckdAlt As Double = 0
    Public dbCant4Stub2FrontUnlckdAlt As Double = 0
    Public dbCant4Stub3FrontUnlckdAlt As Double = 0
    Public dbCant4Stub4FrontUnlckdAlt As Double = 0
    ''' <summary>
    ''' Starts at 90 for one-way and 75 for two-way, the same as dwDutyLoRlLkd1W and dwDutyLoRlLkd2W
    ''' below.
    ''' </summary>
    Public dwDutyPerCentRlLkd1W As UInt16 = 90
    Public dwDutyPerCentRlLkd2W As UInt16 = 75
    Public dwDutyPerCentHyd As UInt16 = 87
    Public dblInputMaxLd As Double = 6000
    Public dwDigBand As UInt16 = 50
    Public dwCantGradInter As UInt16 = 1
    Public dwLOHEnabled As UInt16 = 1
    Public dblGaugeWidth As Double = 6000
    Public dblGaugeHeight As Double = 3750
    Public dwWallZRight As UInt16 = 2000
    Public dwWallonRight As UInt16 = 0
    Public dwPreStopHeightEn As UInt16 = 0
    ''' <summary>
    ''' Stop leads and hold-off are Doubles, so unlike the UInt16 margins they can hold fractions
    ''' such as 0.7.
    ''' </summary>
    Public dblHeightStopLead As Double = 0.7
    Public dblSlewStopLead As Double = 1.5
    Public dblPreHoldOff As Double = 2.5
    ''' <summary>
    ''' Filter counts are small whole numbers: 5 for height and the second slew filter, 2 for the
    ''' first.
    ''' </summary>
    Public dwHeightFilterCnt As UInt16 = 5
    Public dwSlewV1FilterCnt As UInt16 = 2
    Public dwSlewV2FilterCnt As UInt16 = 5
    Public dwSafetyEn As UInt16 = 0
    Public dwRadMethod As UInt16 = 0
    Public dwPreStopSlewEn As UInt16 = 0
    Public dwCGFilterCnt As UInt16 = 5
    Public dwHeightSlow As UInt16 = 200
    Public dwWallSlow As UInt16 = 200
    Public dwSlewSlow As UInt16 = WelderCut10
    Public dwHeightDefMax As UInt16 = 4000
    Public dwCalcBStabEn As UInt16 = 0
    Public dwBStabDutyPerCent As UInt16 = 20
    Public dwHeightMar As UInt16 = 100
    Public dwWallMarNose As UInt16 = 100
    Public dwSlewMar As UInt16 = 2
    Public dwPreSlowEn As UInt16 = 0
    Public dwWallAngleEn As UInt16 = 0
    Public dwSafetyAngles As UInt16 = 0
    Public dblAngleMisLim As Double = 9.9
    Public dwAutoCWt As UInt16 = 0
    ''' <summary>
    ''' The counterweight thresholds start at 80 out, 50 in and 80 for InUS.
    ''' </summary>
    Public dwCWtOutLt As UInt16 = 80
    Public dwCWtInLt As UInt16 = 50
    Public dwCWtInUSLt As UInt16 = 80
    Public dblCWtMisLim As Double = 100
    Public dwDefHgtEn As UInt16 = 0
    Public dwTraceEn As UInt16 = 0
    Public dwDriverIdEn As UInt16 = 0
    Public dblMaxSpd As Double = 20
    Public dblTravSpd As Double = 10
    Public dwSpeedKph As UInt16 = 0
    Public dwDriveRdAxLkdEn As UInt16 = 0
    ''' <summary>
    ''' Entry starts at 0 and exit at 90.
    ''' </summary>
    Public dwStabEntry As UInt16 = 0
    Public dwStabExit As UInt16 = 90
    Public dblStopSpd As Double = 0.5
    ''' <summary>
    ''' Starts at 90, and isSuperOverloaded starts False.
    ''' </summary>
    Public dwSuperDuty As UInt16 = 90
    Public isSuperOverloaded As Boolean = False
    ''' <summary>
    ''' Night and day brightness both start at 100.
    ''' </summary>
    Public dwNightBright As UInt16 = 100
    Public dwDayBright As UInt16 = 100
    Public dblRatedMax As Double = 6000
    Public dw500KgOn As UInt16 = 1
    ''' <summary>
    ''' These three start equal to dwDutyPerCentRlUlkd (66), dwDutyPerCentRlLkd1W (90) and
    ''' dwDutyPerCentRlLkd2W (75).
    ''' </summary>
    Public dwDutyLoRlUlkd As UInt16 = 66
    Public dwDutyLoRlLkd1W As UInt16 = 90
    Public dwDutyLoRlLkd2W As UInt16 = 75
    Public dwDualHydLimOn As UInt16 = 1
    Public blnEnforceLimitsAtStartup As Boolean = False
    Public blnLimitConfirmedAtStartup As Boolean = False
    Public blnTandemSupportsBlueTooth As Boolean = False
    Public dwDualReducerOn As UInt16 = 0
    Public dwDualReducerOnRoad As UInt16 = 0
    Public dwSFilterCnt As UInt16 = 5
    Public dwKSwitchAlarm As UInt16 = 0
    Public dwHookConfig As UInt16 = 0
    Public dwHookOn As UInt16 = 0
    ''' <summary>
    ''' The extended jib and dipper maximums start at 6000, the same as dblRatedMax.
    ''' </summary>
    Public dblExtendedJibMax As Double = 6000
    Public dblExtendedDipMax As Double = 6000
    Public dwCabProtEn As UInt16 = 0
    Public dwCabRadius As UInt16 = 1000
    Public dwDutyPerCentStab As UInt16 = 0
    Public dwExactTails As UInt16 = 0
    Public dwAutoLockSlew As UInt16 = 40
    Public dblCGMisLim As Double = 0.9
    Public dwBothSlow As UInt16 = 0
    Public dwRepeatsFlt As UInt16 = 0
    Public dwCountDown As UInt16 = 0
    ''' <summary>
    ''' Starts at -1, the same as dwSlewRelHoldCnt.
    ''' </summary>
    Public dblSlewRelHold As Double = -1
    Public dwDigBtnDisOpt As UInt16 = 0
    ''' <summary>
    ''' Each maximum from here to dblQHRatedMax starts at -1, and each paired On switch starts at 1.
    ''' </summary>
    Public dblFixedJibMax As Double = -1
    Public dwFixedJibMaxOn As UInt16 = 1
    Public dblRetractedJibMax As Double = -1
    Public dwExtendedJibMaxOn As UInt16 = 1
    Public dwRetractedJibMaxOn As UInt16 = 1
    Public dblRetractedDipMax As Double = -1
    Public dwExtendedDipMaxOn As UInt16 = 1
    Public dwRetractedDipMaxOn As UInt16 = 1
    Public dblALP1RatedMax As Double = -1
    Public dwALP1RatedMaxOn As UInt16 = 1
    Public dblALP2RatedMax As Double = -1
    Public dwALP2RatedMaxOn As UInt16 = 1
    Public dblAltDipperALP2RatedMax As Double = -1
    Public dwAltDipperALP2RatedMaxOn As UInt16 = 1
    Public dblAltDipperALP1RatedMax As Double = -1
    Public dwAltDipperALP1RatedMaxOn As UInt16 = 1
    Public dblQHRatedMax As Double = -1
    Public dwQHRatedMaxOn As UInt16 = 1
    Public dwLangOpt As UInt16 = 0
    Public dwLocOpt As UInt16 = 0
    ''' <summary>
    ''' Short so it can start at -1, unlike the UInt16 wall margins.
    ''' </summary>
    Public dwWallMarSide As Short = -1
    Public dwLohDutyChangeRatedMaxOn As UInt16 = 0
    Public dblLohDutyChangeRatedMax As Double = 500
    Public dwDipperUndercutProtEn As UInt16 = 0
    Public dwAutoBrightnessOn As UInt16 = 0
    Public dwSystemErrorsOn As UInt16 = 0
    ''' <summary>
    ''' Track twist, load-on-hook, max cant, max grad and both turret switches all start at 0.
    ''' </summary>
    Public dwTrackTwistProtectionOn As UInt16 = 0
    Public dwLoadOnHookProtectionOn As UInt16 = 0
    Public dwMaxCantProtectionOn As UInt16 = 0
    Public dwMaxGradProtectionOn As UInt16 = 0
    Public dwTurretStowedLockingPin As UInt16 = 0
    Public dwTurretSlewPositionWarning As UInt16 = 0

#End Region

    Public dwOffsetBent As UInt16 = 0
    Public dwSlewBent As UInt16 = 0
    Public dwBadAxles As UInt16 = 0
    Public dwLeft As UInt16 = 0  ' 0 = Rear, 1 = Left (elbow left)
    Public dwRear As UInt16 = 0          ' indicates that the rear selection is in use
    ''' <summary>
    ''' The main dipper and Alt dipper pairs both start at 1.2 for radius and 0.5 for height.
    ''' </summary>
    Public dblRadius As Double = 1.2      'attachment radius on main dipper
    Public dblHeight As Double = 0.5      'attachment height on main dipper
    Public dblArmRadius As Double = 1.2    'main dipper attachment radius
    Public dblArmHeight As Double = 0.5    'main dipper attachment height
    Public dblXHook As Double = 1.2       'attachment radius on alt dipper
    Public dblYHook As Double = 0.5       'attachment height on alt dipper
    Public dblRadiusHook As Double = 1.2     'alt dipper attachment radius
    Public dblHeightHook As Double = 0.5  'alternate dipper attachment height

    ''' <summary>
    ''' Five labels, indices 0 to 4; an index of 5 or more throws IndexOutOfRangeException.
    ''' </summary>
    Public HookText() As String = {"BP", "ALP1", "QH", "JIBLP", "ALP2"}

    ''' <summary>
    ''' Seven names, indices 0 to 6.
    ''' </summary>
    Public LangText() As String = {"english", "german", "french", "dutch", "italian", "new4", "new5"}

End Module
