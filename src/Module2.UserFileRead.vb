' Loads the user parameter file user.dat from strDir into the program's shared module-level
' settings, overwriting whatever values they held before. UserFileRead reads the file through the
' shared OurFileStreamRead stream, using the getstr, getint, getdbl and getdbl1 readers. Each
' reader call consumes the next stored value, so the order of calls here is the file layout itself
' and must match the order in which the file is written. Before reading, the line counter dwLineNo
' and the running checksum usCSum are reset, and the checksum is copied to dwCSumUser once every
' value has been read. Several fields store -1 or 0 to mean "not set", and these are replaced by
' related values that were read earlier in the sequence.
Partial Public Module Module2


#Region "file read/write"
    ''' <summary>
    ''' Reads every user parameter in one fixed pass, with no seeking or lookup by name. Inserting,
    ''' removing or reordering a call here shifts every later value into the wrong variable unless
    ''' the writer changes in the same way. If the file is missing, it shows a message and returns
    ''' before opening anything, so all current parameters keep their previous values.
    ''' </summary>
    Public Sub UserFileRead()
        Dim i As Integer
        Dim strFile As String
        Dim s As String
        ' The file name is appended to strDir with a backslash separator, so strDir is expected to
        ' hold a directory path without a trailing separator.
        strFile = strDir & "\user.dat" 'open file
        If Not System.IO.File.Exists(strFile) Then
            frmMsg.Show(Messages.dsNofile & " user.dat " & Messages.dstoread, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            Exit Sub
        End If
        ' The reader stream is stored in the shared OurFileStreamRead variable, which is where the
        ' get readers take their values from. It has to be open before the Try block starts so
        ' that the Finally block can always close it.
        OurFileStreamRead = System.IO.File.OpenText(strFile)
        Try
        ' Both dwLineNo and usCSum are shared with the readers and are reset here so that the
        ' counting and checksum for this file start from the first value read.
        dwLineNo = 1 'read file, overwrite current parameters
        usCSum = 0 'reset check sum
        ' The first value in the file is a version string, parsed as a Double and reformatted with
        ' one decimal place. For example, "2.10" becomes 2.1 and then "2.1", while "2" becomes
        ' "2.0".
        strFormatVersion = Format(CDbl(getstr), "0.0")
        ' A version mismatch only shows a message. Reading then carries on with the 2.1 field
        ' order regardless of the version found.
        If strFormatVersion <> "2.1" Then
            frmMsg.Show("Requires user.dat format 2.1, found=" & strFormatVersion, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        End If


        ' These three header strings are read only to move past them; each result is overwritten
        ' in s and never used afterwards.
        s = getstr() 'power station "
        s = getstr() 'unit number "
        s = getstr() 'unique id "
        getint(dwheightlim)
        getint(dwslewlim)
        getint(dwmute_alarm)
        ' This value is read and thrown away, which keeps the following integer reads lined up
        ' with their fields.
        getstr()
        getint(dwNoRailInd)
        getint(dwPFilterCnt)
        getint(dwSlewLimCW)
        getint(dwSlewLimCCW)
        getint(dwWallZLeft)
        getint(dwHeightMax)
        getint(dwAmberPerCent)
        getint(dwRedPerCent)


        getdbl(dbCant4Stub2)
        getint(dwStubDnACant)
        getint(dbCant4Stub4)
        getint(dwForeM)
        getint(dwSlewM4StubP)
        getint(dwSlewP4StubP)
        getint(dwStubUpACant)
        getdbl(dbCant4Stub1)
        getint(dwAFilterCnt)
        getint(dwNoSlewCheck)
        getint(dwWallonLeft)
        getint(dwInnerLim)
        ' The stored value is consumed to keep the read position, then overridden, so dwInnerLim
        ' always ends up as 0 after loading.
        dwInnerLim = 0
        getint(dwInnerMin)
        getdbl(dblRadMisLim) 'was dwRadMisLim set in dblRadMisLim
        getdbl(dblHgtMisLim) 'was dwHgtMisLim set in dblHgtMisLim
        getdbl(dblSlewMisLim)
        getint(dwTrailer)
        getint(dwStubMargin1)
        getdbl(dblLoadLim1)
        getdbl(dbCant4Stub3)
        getdbl(dbCant4Stub2AL)
        getint(dwStubDnACantAL)
        getint(dbCant4Stub4AL)
        getint(dwForeMAL)
        getint(dwSlewM4StubPAL)
        getint(dwSlewP4StubPAL)
        getint(dwStubUpACantAL)
        getdbl(dbCant4Stub1AL)
        getint(dwStubMarginAL1)
        getdbl(dblLoadLimAL1)
        getdbl(dbCant4Stub3AL)
        getdbl(dblexclusion)
        getdbl(dblexclusionAL)

        getint(dwDutyPerCentRlUlkd)
        getint(dwDutyPerCentRlLkd1W)
        getint(dwDutyPerCentRd)
        getint(dwDutyPerCentLUL)
        getint(dwDutyPerCentRlLkd2W)
        getint(dwDutyPerCentHyd)
        getint(dwDigBand)
        getdbl(dblInputMaxLd)
        getint(dwCantGradInter)
        getint(dwLOHEnabled)
        getdbl(dblGaugeWidth) 'was stored in dwGaugeWidth
        getdbl(dblGaugeHeight) 'was stored in dwGaugeHeigth
        getint(dwWallZRight)
        getint(dwWallonRight)
        getint(dwPreStopHeightEn)
        getdbl(dblHeightStopLead) 'was dwHeightStopLead
        getdbl(dblSlewStopLead) 'was dwSlewStopLead
        getdbl(dblPreHoldOff)
        getint(dwHeightFilterCnt)
        getint(dwSlewV1FilterCnt)
        getint(dwSlewV2FilterCnt)
        getint(dwSafetyEn)
        getint(dwRadMethod)
        getint(dwPreStopSlewEn)
        ' The tandem-lift flag is stored as an integer. Any non-zero value sets InTandemLift to
        ' True, and 0 sets it to False.
        TandemLiftInterface.Instance.InTandemLift = getint() <> 0
        getint(dwCGFilterCnt)
        getint(dwHeightSlow)
        getint(dwWallSlow)

        getint(dwSlewSlow)
        getint(dwHeightDefMax)
        getint(dwCalcBStabEn)
        getint(dwBStabDutyPerCent)
        getint(dwHeightMar) 'was in dwHgtMarFrnt, dwHgtMarRear
        getint(dwWallMarNose) 'wall margin, nose when raised was dwWall,
        getint(dwSlewMar)
        getint(dwPreSlowEn)
        getint(dwWallAngleEn)
        getint(dwSafetyAngles)
        getdbl(dblAngleMisLim) 'was dwAngleMisLim
        getint(dwAutoCWt)
        getint(dwCWtOutLt)
        getint(dwCWtInLt)
        getint(dwCWtInUSLt)
        getdbl(dblCWtMisLim) 'was dwCWtMisLim
        getint(dwDefHgtEn)
        getint(dwSafetyLimits)
        getint(dwTraceEn)
        getint(dwDriverIdEn)
        getdbl(dblMaxSpd) 'was dwMaxSpd)
        getdbl(dblTravSpd) 'was dwTravSpd)
        getint(dwSpeedKph)
        getint(dwDriveRdAxLkdEn)
        getint(dwStabEntry)
        getint(dwStabExit)
        getdbl(dblStopSpd) 'was dwStopSpd)
        getint(dwSuperDuty)
        getint(dwNightMode)
        getint(dwNightBright)
        getint(dwDayBright)
        getint(dwRatedMaxOn)
        getdbl(dblRatedMax)
        getint(dw500KgOn)
        getint(dwDutyLoRlUlkd)
        getint(dwDutyLoRlLkd1W)
        getint(dwDutyLoRlLkd2W)
        getint(dwDualHydLimOn)
        getint(dwDualReducerOn)
        getint(dwSFilterCnt)
        getint(dwKSwitchAlarm)
        getint(dwHookConfig)
        getint(dwHookOn)
        getdbl(dblExtendedJibMax) 'was dwExtendedJibMax)
        getint(dwCabProtEn)
        getint(dwCabRadius)
        getint(dwDutyPerCentStab)
        ' A stored 0 means "not set" and falls back to dwDutyPerCentRd, which was read earlier in
        ' this same pass. For example, if the file holds 0 here and dwDutyPerCentRd is 75,
        ' dwDutyPerCentStab becomes 75.
        If dwDutyPerCentStab = 0 Then dwDutyPerCentStab = dwDutyPerCentRd
        getint(dwExactTails)
        getint(dwAutoLockSlew)
        getdbl(dblCGMisLim) 'was dwCGMisLim)
        getint(dwBothSlow)
        getint(dwRepeatsFlt)
        getdbl(dblSlewRelHold) 'was dwSlewRelHold
        ' A stored -1 means "not set" and is replaced with dblPreHoldOff, which was read earlier
        ' in the file. This only works because that value is read before this one.
        If dblSlewRelHold = -1 Then dblSlewRelHold = dblPreHoldOff
        getint(dwDigBtnDisOpt)
        getdbl(dblRetractedJibMax) 'was dwRetractedJibMax)
        ' When the stored value is -1, it takes dblRatedMax from earlier in the file. For example,
        ' if the file holds -1 and dblRatedMax is 12.5, dblRetractedJibMax becomes 12.5.
        If dblRetractedJibMax = -1 Then dblRetractedJibMax = dblRatedMax
        getint(dwExtendedJibMaxOn)
        getint(dwRetractedJibMaxOn)
        getdbl(dblALP1RatedMax)
        ' The -1 sentinel is handled the same way here: an unset ALP1 rated maximum inherits
        ' dblRatedMax.
        If dblALP1RatedMax = -1 Then dblALP1RatedMax = dblRatedMax
        getint(dwALP1RatedMaxOn)
        getdbl(dblQHRatedMax) 'was dwQHRatedMax), default dblRatedMax) if unknown
        If dblQHRatedMax = -1 Then dblQHRatedMax = dblRatedMax
        getint(dwQHRatedMaxOn)
        getint(dwLangOpt)
        getint(dwLocOpt)

        getint(dwWallMarSide)
        ' When the side wall margin is stored as -1, it reuses the nose wall margin dwWallMarNose,
        ' which was read earlier.
        If dwWallMarSide = -1 Then dwWallMarSide = dwWallMarNose
        getint(dwStubMargin2)
        getdbl(dblLoadLim2)
        getint(dwStubMarginAL2)
        getdbl(dblLoadLimAL2)
        getint(dwStubMargin1Lck)
        getint(dwStubMargin2Lck)
        getint(dwSlewM4StubPLck)
        getint(dwSlewP4StubPLck)
        getdbl(dbCant4Stub1Lck)
        getdbl(dbCant4Stub2Lck)
        getdbl(dbCant4Stub3Lck)
        getdbl(dbCant4Stub4Lck)
        getint(dwStubMargin1ALLck)
        getint(dwStubMargin2ALLck)
        getint(dwSlewM4StubPALLck)
        getint(dwSlewP4StubPALLck)
        getdbl(dbCant4Stub1ALLck)
        getdbl(dbCant4Stub2ALLck)
        getdbl(dbCant4Stub3ALLck)
        getdbl(dbCant4Stub4ALLck)
        getint(dwLohDutyChangeRatedMaxOn)
        getdbl(dblLohDutyChangeRatedMax)
        getint(dwDipperUndercutProtEn)
        ' The gauge code is read into the local i. A stored 0 is treated as "no info" and gives
        ' StandardGauge. Any other value is converted to enumGauges, and an exception during that
        ' conversion also falls back to StandardGauge.
        getint(i)
        Try
            If i = 0 Then 'i.e., no info in file
                dwGauge = enumGauges.StandardGauge
            Else
                dwGauge = CType(i, enumGauges)
            End If
        Catch ex As Exception
            dwGauge = enumGauges.StandardGauge
        End Try

        getint(dwCountDown)
        getint(dwAutoBrightnessOn)
        getint(dwSystemErrorsOn)
        ' Seven analog input channels, indexes 0 to 6, follow in the file. Each channel holds six
        ' values in a fixed order: the allocated flag, the physical channel, the maximum, the
        ' minimum, the gain and the offset in bits. The integer flag is assigned directly to
        ' IsAllocated, and the channel number is converted to AnalogInputChannel.PhysicalChannel.
        AnalogInputChannels(0).IsAllocated = getint()
        AnalogInputChannels(0).Channel = CType(getint, AnalogInputChannel.PhysicalChannel)
        AnalogInputChannels(0).MaxPressureOrLength = getdbl()
        AnalogInputChannels(0).MinPressureOrLength = getdbl()
        AnalogInputChannels(0).Gain = getdbl()
        AnalogInputChannels(0).OffsetNumberOfBits = getint()

        ' Channel 1 uses the same six-value layout as channel 0.
        AnalogInputChannels(1).IsAllocated = getint()
        AnalogInputChannels(1).Channel = CType(getint, AnalogInputChannel.PhysicalChannel)
        AnalogInputChannels(1).MaxPressureOrLength = getdbl()
        AnalogInputChannels(1).MinPressureOrLength = getdbl()
        AnalogInputChannels(1).Gain = getdbl()
        AnalogInputChannels(1).OffsetNumberOfBits = getint()

        AnalogInputChannels(2).IsAllocated = getint()
        AnalogInputChannels(2).Channel = CType(getint, AnalogInputChannel.PhysicalChannel)
        AnalogInputChannels(2).MaxPressureOrLength = getdbl()
        AnalogInputChannels(2).MinPressureOrLength = getdbl()
        AnalogInputChannels(2).Gain = getdbl()
        AnalogInputChannels(2).OffsetNumberOfBits = getint()

        AnalogInputChannels(3).IsAllocated = getint()
        AnalogInputChannels(3).Channel = CType(getint, AnalogInputChannel.PhysicalChannel)
        AnalogInputChannels(3).MaxPressureOrLength = getdbl()
        AnalogInputChannels(3).MinPressureOrLength = getdbl()
        AnalogInputChannels(3).Gain = getdbl()
        AnalogInputChannels(3).OffsetNumberOfBits = getint()

        AnalogInputChannels(4).IsAllocated = getint()
        AnalogInputChannels(4).Channel = CType(getint, AnalogInputChannel.PhysicalChannel)
        AnalogInputChannels(4).MaxPressureOrLength = getdbl()
        AnalogInputChannels(4).MinPressureOrLength = getdbl()
        AnalogInputChannels(4).Gain = getdbl()
        AnalogInputChannels(4).OffsetNumberOfBits = getint()

        AnalogInputChannels(5).IsAllocated = getint()
        AnalogInputChannels(5).Channel = CType(getint, AnalogInputChannel.PhysicalChannel)
        AnalogInputChannels(5).MaxPressureOrLength = getdbl()
        AnalogInputChannels(5).MinPressureOrLength = getdbl()
        AnalogInputChannels(5).Gain = getdbl()
        AnalogInputChannels(5).OffsetNumberOfBits = getint()

        ' Channel 6 is the last channel block. The value read right after it is the retracted
        ' dipper maximum.
        AnalogInputChannels(6).IsAllocated = getint()
        AnalogInputChannels(6).Channel = CType(getint, AnalogInputChannel.PhysicalChannel)
        AnalogInputChannels(6).MaxPressureOrLength = getdbl()
        AnalogInputChannels(6).MinPressureOrLength = getdbl()
        AnalogInputChannels(6).Gain = getdbl()
        AnalogInputChannels(6).OffsetNumberOfBits = getint()


        getdbl(dblRetractedDipMax)
        ' An unset retracted dipper maximum (-1) takes dblRatedMax. The extended dipper maximum
        ' read next has no such fallback.
        If dblRetractedDipMax = -1 Then dblRetractedDipMax = dblRatedMax
        getdbl(dblExtendedDipMax)
        getint(dwExtendedDipMaxOn)
        getint(dwRetractedDipMaxOn)
        getdbl(dblFixedJibMax)
        ' The fixed-jib fallback is dblRetractedJibMax, which may itself already have been
        ' replaced by dblRatedMax further up. For example, if both fields hold -1 and dblRatedMax
        ' is 12.5, dblFixedJibMax also becomes 12.5.
        If dblFixedJibMax = -1 Then dblFixedJibMax = dblRetractedJibMax
        getint(dwFixedJibMaxOn)
        getdbl(dblALP2RatedMax)
        ' Unset (-1) values for the ALP2 rated maximum and for the alternate dipper ALP1 and ALP2
        ' maxima all fall back to dblRatedMax.
        If dblALP2RatedMax = -1 Then dblALP2RatedMax = dblRatedMax
        getint(dwALP2RatedMaxOn)
        getdbl(dblAltDipperALP1RatedMax)
        If dblAltDipperALP1RatedMax = -1 Then dblAltDipperALP1RatedMax = dblRatedMax
        getint(dwAltDipperALP1RatedMaxOn)
        getdbl(dblAltDipperALP2RatedMax)
        If dblAltDipperALP2RatedMax = -1 Then dblAltDipperALP2RatedMax = dblRatedMax
        getint(dwAltDipperALP2RatedMaxOn)

        getint(dwTrackTwistProtectionOn)
        getint(dwLoadOnHookProtectionOn)
        getint(dwMaxCantProtectionOn)
        getint(dwMaxGradProtectionOn)
        getint(dwTurretStowedLockingPin)
        getint(dwTurretSlewPositionWarning)

        ' These calls set the sensor configuration objects directly from the file. Integer flags
        ' are assigned to the swap and inversion settings, doubles to the calibration offsets, and
        ' the filter counters are read in place by getint.
        CantGradAngleSensor.FrontRearInversion = getint()
        ForwardTrackTwistCantGradAngleSensor.CantGradSwapped = getint()
        ForwardTrackTwistCantGradAngleSensor.CantInverted = getint()
        ForwardTrackTwistCantGradAngleSensor.GradInverted = getint()
        ForwardTrackTwistCantGradAngleSensor.CantCalibrationOffset = getdbl()
        ForwardTrackTwistCantGradAngleSensor.GradCalibrationOffset = getdbl()
        getint(ForwardTrackTwistCantGradAngleSensor.FilterCounter)

        ' The rear sensor block uses the same order as the forward block: swapped, cant inverted,
        ' grad inverted, cant offset, grad offset, then the filter counter.
        RearTrackTwistCantGradAngleSensor.CantGradSwapped = getint()
        RearTrackTwistCantGradAngleSensor.CantInverted = getint()
        RearTrackTwistCantGradAngleSensor.GradInverted = getint()
        RearTrackTwistCantGradAngleSensor.CantCalibrationOffset = getdbl()
        RearTrackTwistCantGradAngleSensor.GradCalibrationOffset = getdbl()
        getint(RearTrackTwistCantGradAngleSensor.FilterCounter)
        getint(dwTrackTwistWheelbasemm)

        ' The twist limits from here on use getdbl1 rather than getdbl. Their read order still
        ' follows the same fixed file layout.
        getdbl1(dblMaxTwistDeg)
        getdbl1(dblFrontDiffDeg)
        getdbl1(dblRearDiffDeg)

        getint(dwTrackTwistFastMinPeriod)
        getdbl1(dblMaxLoadTrackTwist)
        getdbl1(dblMaxCantTrackTwist)
        getdbl1(dblMaxGradTrackTwist)

        ' Defaults are assigned before the reads below, which receive these same variables.
        ' Whatever those reads do not overwrite keeps these values. The forward pair runs from 355
        ' through to 5, wrapping across zero, and the reverse pair runs from 175 to 185.
        TurretStowedLimits(TURRET.FORWARD).CCW = 355
        TurretStowedLimits(TURRET.FORWARD).CW = 5
        TurretStowedLimits(TURRET.REVERSE).CCW = 175
        TurretStowedLimits(TURRET.REVERSE).CW = 185

        getdbl1(TurretStowedLimits(TURRET.FORWARD).CCW)
        getdbl1(TurretStowedLimits(TURRET.FORWARD).CW)
        getdbl1(TurretStowedLimits(TURRET.REVERSE).CCW)
        getdbl1(TurretStowedLimits(TURRET.REVERSE).CW)

        ' The warning limits use the same default window values as the stowed limits, assigned
        ' before their own reads.
        TurretWarningLimits(TURRET.FORWARD).CCW = 355
        TurretWarningLimits(TURRET.FORWARD).CW = 5
        TurretWarningLimits(TURRET.REVERSE).CCW = 175
        TurretWarningLimits(TURRET.REVERSE).CW = 185

        getdbl1(TurretWarningLimits(TURRET.FORWARD).CCW)
        getdbl1(TurretWarningLimits(TURRET.FORWARD).CW)
        getdbl1(TurretWarningLimits(TURRET.REVERSE).CCW)
        getdbl1(TurretWarningLimits(TURRET.REVERSE).CW)
        ' The travel speed limit is read with getdbl1 even though its variable carries the integer
        ' dw prefix.
        getdbl1(dwTravelSpeedLimit)
        getint(dwSpeedUnit)
        getint(dwDualReducerOnRoad)

        ' The safety relay feedback flag is stored as an integer and assigned directly to the
        ' Boolean variable.
        blnSafetyRelayFeedbackEn = getint()

        '//Get stabiliser type from recipe (algorithm established during installation)...
        i = -1
        ' The variable i is preset to -1 just above this read and is treated as "no info in file"
        ' when it still holds -1. That case gives FourCorners, and so does an exception during the
        ' conversion to enumStabiliserType. Any other value is cast to the enum.
        getint(i)
        Try
            If i = -1 Then 'i.e., no info in file
                eStabiliserType = enumStabiliserType.FourCorners
            Else
                eStabiliserType = CType(i, enumStabiliserType)
            End If
        Catch ex As Exception
            eStabiliserType = enumStabiliserType.FourCorners
        End Try
        '//Stab locks off...
        getint(dwStubMargin1RearUnlckd)
        getint(dwStubMargin2RearUnlckd)
        getint(dwSlewM4StubPRearUnlckd)
        getint(dwSlewP4StubPRearUnlckd)
        getdbl(dbCant4Stub1RearUnlckd)
        getdbl(dbCant4Stub2RearUnlckd)
        getdbl(dbCant4Stub3RearUnlckd)
        getdbl(dbCant4Stub4RearUnlckd)
        getint(dwStubMargin1FrontUnlckd)
        getint(dwStubMargin2FrontUnlckd)
        getint(dwSlewM4StubPFrontUnlckd)
        getint(dwSlewP4StubPFrontUnlckd)
        getdbl(dbCant4Stub1FrontUnlckd)
        getdbl(dbCant4Stub2FrontUnlckd)
        getdbl(dbCant4Stub3FrontUnlckd)
        getdbl(dbCant4Stub4FrontUnlckd)
        getint(dwStubMargin1RearUnlckdAlt)
        getint(dwStubMargin2RearUnlckdAlt)
        getint(dwSlewM4StubPRearUnlckdAlt)
        getint(dwSlewP4StubPRearUnlckdAlt)
        getdbl(dbCant4Stub1RearUnlckdAlt)
        getdbl(dbCant4Stub2RearUnlckdAlt)
        getdbl(dbCant4Stub3RearUnlckdAlt)
        getdbl(dbCant4Stub4RearUnlckdAlt)
        getint(dwStubMargin1FrontUnlckdAlt)
        getint(dwStubMargin2FrontUnlckdAlt)
        getint(dwSlewM4StubPFrontUnlckdAlt)
        getint(dwSlewP4StubPFrontUnlckdAlt)
        getdbl(dbCant4Stub1FrontUnlckdAlt)
        getdbl(dbCant4Stub2FrontUnlckdAlt)
        getdbl(dbCant4Stub3FrontUnlckdAlt)
        getdbl(dbCant4Stub4FrontUnlckdAlt)

        '//back stand arrays (NB make sure below written out in same order)...
        BackStabilitiesStandard(BS.TP1).dblLimits(BS.DOWN) = getdbl()
        BackStabilitiesStandard(BS.TP1).dwDownCant = getint
        BackStabilitiesStandard(BS.TP1).dblLimits(BS.SLEW_PLUS) = getdbl()
        BackStabilitiesStandard(BS.TP1).dwSlewMinus = getint
        BackStabilitiesStandard(BS.TP1).dwSlewPlus = getint
        BackStabilitiesStandard(BS.TP1).dwUpCant = getint
        BackStabilitiesStandard(BS.TP1).dblLimits(BS.UP) = getdbl()
        BackStabilitiesStandard(BS.TP1).dwStubMargin1 = getint
        BackStabilitiesStandard(BS.TP1).dwLoadLimit1 = getint
        BackStabilitiesStandard(BS.TP1).dwLoadLimit2 = getint
        BackStabilitiesStandard(BS.TP1).dblLimits(BS.SLEW_MINUS) = getdbl()
        BackStabilitiesStandard(BS.TP1).dwStubMargin2 = getint
        BackStabilitiesStandard(BS.TP1).dwForeMLimit = getint
        ' Only the TP1 blocks read dwForeMLimit and dblExclusionZone from the file, 14 values in
        ' total. The other blocks read 12 values and copy these two fields from TP1 of the same
        ' array.
        BackStabilitiesStandard(BS.TP1).dblExclusionZone = getdbl()
        ' The DOWN and SLEW_MINUS limits are still read from the file, which keeps the positions
        ' aligned. They are then replaced with 130, so every block ends up with 130 for both,
        ' whatever is stored.
        BackStabilitiesStandard(BS.TP1).dblLimits(BS.DOWN) = 130
        BackStabilitiesStandard(BS.TP1).dblLimits(BS.SLEW_MINUS) = 130

        BackStabilitiesStandard(BS.TP2).dblLimits(BS.DOWN) = getdbl()
        BackStabilitiesStandard(BS.TP2).dwDownCant = getint
        BackStabilitiesStandard(BS.TP2).dblLimits(BS.SLEW_PLUS) = getdbl()
        BackStabilitiesStandard(BS.TP2).dwSlewMinus = getint
        BackStabilitiesStandard(BS.TP2).dwSlewPlus = getint
        BackStabilitiesStandard(BS.TP2).dwUpCant = getint
        BackStabilitiesStandard(BS.TP2).dblLimits(BS.UP) = getdbl()
        BackStabilitiesStandard(BS.TP2).dwStubMargin1 = getint
        BackStabilitiesStandard(BS.TP2).dwLoadLimit1 = getint
        BackStabilitiesStandard(BS.TP2).dwLoadLimit2 = getint
        BackStabilitiesStandard(BS.TP2).dblLimits(BS.SLEW_MINUS) = getdbl()
        BackStabilitiesStandard(BS.TP2).dwStubMargin2 = getint
        ' These copies depend on the Standard TP1 block above having been read first. Moving the
        ' TP2 block ahead of TP1 would copy stale values.
        BackStabilitiesStandard(BS.TP2).dwForeMLimit = BackStabilitiesStandard(BS.TP1).dwForeMLimit
        BackStabilitiesStandard(BS.TP2).dblExclusionZone = BackStabilitiesStandard(BS.TP1).dblExclusionZone
        BackStabilitiesStandard(BS.TP2).dblLimits(BS.DOWN) = 130
        BackStabilitiesStandard(BS.TP2).dblLimits(BS.SLEW_MINUS) = 130

        BackStabilitiesCwtOut(BS.TP1).dblLimits(BS.DOWN) = getdbl()
        BackStabilitiesCwtOut(BS.TP1).dwDownCant = getint
        BackStabilitiesCwtOut(BS.TP1).dblLimits(BS.SLEW_PLUS) = getdbl()
        BackStabilitiesCwtOut(BS.TP1).dwSlewMinus = getint
        BackStabilitiesCwtOut(BS.TP1).dwSlewPlus = getint
        BackStabilitiesCwtOut(BS.TP1).dwUpCant = getint
        BackStabilitiesCwtOut(BS.TP1).dblLimits(BS.UP) = getdbl()
        BackStabilitiesCwtOut(BS.TP1).dwStubMargin1 = getint
        BackStabilitiesCwtOut(BS.TP1).dwLoadLimit1 = getint
        BackStabilitiesCwtOut(BS.TP1).dwLoadLimit2 = getint
        BackStabilitiesCwtOut(BS.TP1).dblLimits(BS.SLEW_MINUS) = getdbl()
        BackStabilitiesCwtOut(BS.TP1).dwStubMargin2 = getint
        BackStabilitiesCwtOut(BS.TP1).dwForeMLimit = getint
        BackStabilitiesCwtOut(BS.TP1).dblExclusionZone = getdbl()
        BackStabilitiesCwtOut(BS.TP1).dblLimits(BS.DOWN) = 130
        BackStabilitiesCwtOut(BS.TP1).dblLimits(BS.SLEW_MINUS) = 130

        BackStabilitiesCwtOut(BS.TP2).dblLimits(BS.DOWN) = getdbl()
        BackStabilitiesCwtOut(BS.TP2).dwDownCant = getint
        BackStabilitiesCwtOut(BS.TP2).dblLimits(BS.SLEW_PLUS) = getdbl()
        BackStabilitiesCwtOut(BS.TP2).dwSlewMinus = getint
        BackStabilitiesCwtOut(BS.TP2).dwSlewPlus = getint
        BackStabilitiesCwtOut(BS.TP2).dwUpCant = getint
        BackStabilitiesCwtOut(BS.TP2).dblLimits(BS.UP) = getdbl()
        BackStabilitiesCwtOut(BS.TP2).dwStubMargin1 = getint
        BackStabilitiesCwtOut(BS.TP2).dwLoadLimit1 = getint
        BackStabilitiesCwtOut(BS.TP2).dwLoadLimit2 = getint
        BackStabilitiesCwtOut(BS.TP2).dblLimits(BS.SLEW_MINUS) = getdbl()
        BackStabilitiesCwtOut(BS.TP2).dwStubMargin2 = getint
        ' The CwtOut blocks copy from CwtOut TP1, not Standard TP1. This keeps the two arrays
        ' independent.
        BackStabilitiesCwtOut(BS.TP2).dwForeMLimit = BackStabilitiesCwtOut(BS.TP1).dwForeMLimit
        BackStabilitiesCwtOut(BS.TP2).dblExclusionZone = BackStabilitiesCwtOut(BS.TP1).dblExclusionZone
        BackStabilitiesCwtOut(BS.TP2).dblLimits(BS.DOWN) = 130
        BackStabilitiesCwtOut(BS.TP2).dblLimits(BS.SLEW_MINUS) = 130

        BackStabilitiesStandard(BS.DAYTON1).dblLimits(BS.DOWN) = getdbl()
        BackStabilitiesStandard(BS.DAYTON1).dwDownCant = getint
        BackStabilitiesStandard(BS.DAYTON1).dblLimits(BS.SLEW_PLUS) = getdbl()
        BackStabilitiesStandard(BS.DAYTON1).dwSlewMinus = getint
        BackStabilitiesStandard(BS.DAYTON1).dwSlewPlus = getint
        BackStabilitiesStandard(BS.DAYTON1).dwUpCant = getint
        BackStabilitiesStandard(BS.DAYTON1).dblLimits(BS.UP) = getdbl()
        BackStabilitiesStandard(BS.DAYTON1).dwStubMargin1 = getint
        BackStabilitiesStandard(BS.DAYTON1).dwLoadLimit1 = getint
        BackStabilitiesStandard(BS.DAYTON1).dwLoadLimit2 = getint
        BackStabilitiesStandard(BS.DAYTON1).dblLimits(BS.SLEW_MINUS) = getdbl()
        BackStabilitiesStandard(BS.DAYTON1).dwStubMargin2 = getint
        ' The DAYTON blocks also take their fore limit and exclusion zone from TP1 of the same
        ' array, so neither field is stored for them.
        BackStabilitiesStandard(BS.DAYTON1).dwForeMLimit = BackStabilitiesStandard(BS.TP1).dwForeMLimit
        BackStabilitiesStandard(BS.DAYTON1).dblExclusionZone = BackStabilitiesStandard(BS.TP1).dblExclusionZone
        BackStabilitiesStandard(BS.DAYTON1).dblLimits(BS.DOWN) = 130
        BackStabilitiesStandard(BS.DAYTON1).dblLimits(BS.SLEW_MINUS) = 130

        BackStabilitiesStandard(BS.DAYTON2).dblLimits(BS.DOWN) = getdbl()
        BackStabilitiesStandard(BS.DAYTON2).dwDownCant = getint
        BackStabilitiesStandard(BS.DAYTON2).dblLimits(BS.SLEW_PLUS) = getdbl()
        BackStabilitiesStandard(BS.DAYTON2).dwSlewMinus = getint
        BackStabilitiesStandard(BS.DAYTON2).dwSlewPlus = getint
        BackStabilitiesStandard(BS.DAYTON2).dwUpCant = getint
        BackStabilitiesStandard(BS.DAYTON2).dblLimits(BS.UP) = getdbl()
        BackStabilitiesStandard(BS.DAYTON2).dwStubMargin1 = getint
        BackStabilitiesStandard(BS.DAYTON2).dwLoadLimit1 = getint
        BackStabilitiesStandard(BS.DAYTON2).dwLoadLimit2 = getint
        BackStabilitiesStandard(BS.DAYTON2).dblLimits(BS.SLEW_MINUS) = getdbl()
        BackStabilitiesStandard(BS.DAYTON2).dwStubMargin2 = getint
        BackStabilitiesStandard(BS.DAYTON2).dwForeMLimit = BackStabilitiesStandard(BS.TP1).dwForeMLimit
        BackStabilitiesStandard(BS.DAYTON2).dblExclusionZone = BackStabilitiesStandard(BS.TP1).dblExclusionZone
        BackStabilitiesStandard(BS.DAYTON2).dblLimits(BS.DOWN) = 130
        BackStabilitiesStandard(BS.DAYTON2).dblLimits(BS.SLEW_MINUS) = 130

        BackStabilitiesCwtOut(BS.DAYTON1).dblLimits(BS.DOWN) = getdbl()
        BackStabilitiesCwtOut(BS.DAYTON1).dwDownCant = getint
        BackStabilitiesCwtOut(BS.DAYTON1).dblLimits(BS.SLEW_PLUS) = getdbl()
        BackStabilitiesCwtOut(BS.DAYTON1).dwSlewMinus = getint
        BackStabilitiesCwtOut(BS.DAYTON1).dwSlewPlus = getint
        BackStabilitiesCwtOut(BS.DAYTON1).dwUpCant = getint
        BackStabilitiesCwtOut(BS.DAYTON1).dblLimits(BS.UP) = getdbl()
        BackStabilitiesCwtOut(BS.DAYTON1).dwStubMargin1 = getint
        BackStabilitiesCwtOut(BS.DAYTON1).dwLoadLimit1 = getint
        BackStabilitiesCwtOut(BS.DAYTON1).dwLoadLimit2 = getint
        BackStabilitiesCwtOut(BS.DAYTON1).dblLimits(BS.SLEW_MINUS) = getdbl()
        BackStabilitiesCwtOut(BS.DAYTON1).dwStubMargin2 = getint
        BackStabilitiesCwtOut(BS.DAYTON1).dwForeMLimit = BackStabilitiesCwtOut(BS.TP1).dwForeMLimit
        BackStabilitiesCwtOut(BS.DAYTON1).dblExclusionZone = BackStabilitiesCwtOut(BS.TP1).dblExclusionZone
        BackStabilitiesCwtOut(BS.DAYTON1).dblLimits(BS.DOWN) = 130
        BackStabilitiesCwtOut(BS.DAYTON1).dblLimits(BS.SLEW_MINUS) = 130

        BackStabilitiesCwtOut(BS.DAYTON2).dblLimits(BS.DOWN) = getdbl()
        BackStabilitiesCwtOut(BS.DAYTON2).dwDownCant = getint
        BackStabilitiesCwtOut(BS.DAYTON2).dblLimits(BS.SLEW_PLUS) = getdbl()
        BackStabilitiesCwtOut(BS.DAYTON2).dwSlewMinus = getint
        BackStabilitiesCwtOut(BS.DAYTON2).dwSlewPlus = getint
        BackStabilitiesCwtOut(BS.DAYTON2).dwUpCant = getint
        BackStabilitiesCwtOut(BS.DAYTON2).dblLimits(BS.UP) = getdbl()
        BackStabilitiesCwtOut(BS.DAYTON2).dwStubMargin1 = getint
        BackStabilitiesCwtOut(BS.DAYTON2).dwLoadLimit1 = getint
        BackStabilitiesCwtOut(BS.DAYTON2).dwLoadLimit2 = getint
        BackStabilitiesCwtOut(BS.DAYTON2).dblLimits(BS.SLEW_MINUS) = getdbl()
        BackStabilitiesCwtOut(BS.DAYTON2).dwStubMargin2 = getint
        BackStabilitiesCwtOut(BS.DAYTON2).dwForeMLimit = BackStabilitiesCwtOut(BS.TP1).dwForeMLimit
        BackStabilitiesCwtOut(BS.DAYTON2).dblExclusionZone = BackStabilitiesCwtOut(BS.TP1).dblExclusionZone
        BackStabilitiesCwtOut(BS.DAYTON2).dblLimits(BS.DOWN) = 130
        BackStabilitiesCwtOut(BS.DAYTON2).dblLimits(BS.SLEW_MINUS) = 130

        ' The next flags are stored as integers. Any non-zero value gives True.
        blnEnforceLimitsAtStartup = getint <> 0

        blnTandemSupportsBlueTooth = getint <> 0
        getint(dwDutyPerCentUnPairedTandem)
        getint(dwDutyPerCentPairedTandem)

        ' HasRFLink is the last value read, and it is written straight onto the tandem-lift
        ' interface instance.
        TandemLiftInterface.Instance.HasRFLink = getint <> 0

        Finally
            ' The Finally block closes the shared stream whether the reads finish or throw. A read
            ' failure still leaves any values already read in place, and because the exception
            ' carries on past this point, dwCSumUser is not updated.
            OurFileStreamRead.Close()
        End Try
        ' The checksum that the reads built up in usCSum is saved to dwCSumUser. This is reached
        ' only when every read has completed without an exception.
        dwCSumUser = usCSum 'save
    End Sub

#End Region

End Module
