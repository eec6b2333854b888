' Loads the machine configuration from settings.dat in the program folder into module-wide
' variables, reading one value per call in a fixed order so that the sequence of calls defines the
' file layout. Before reading, dwLineNo and usCSum are reset, and afterwards usCSum is stored in
' dwCSumSettings. Several fields are adjusted after they are read, by forcing, masking or deriving
' them from earlier values. A warning about the rail gear setting is held back until the file has
' been closed.
Option Explicit On

Imports System.IO

Partial Module Module2

    '  settings.dat constants


    '---------------plat form board-----------------------
    '-------------- Platform board end--------------------

    ' kind of redundant but being added to wat we write to the file in case of a possible mistake in the setting.dat
    'Fro Orig and taylorPSL---------------------------------------

    '---------------------------------------------

    '-------------------------------------------------------

    '------------Access Code start----------------------
    '------------ Access Code end---------------------
    '  Options
    '  WSS Conf Settings

#If False Then ' older copy, out of the build (../shared/MERGE-MAP.md)
    ' Enumerated for settings.dat intNationalRules
    Public Enum enumNationalRules
        unused = 0
        NSW
        SA
    End Enum
    Public Enum enumLowRailInputOptions
        wheatstone = 0
        lvdt
        lvdtPS10v
        lvdtWheatstone
    End Enum
#End If

    '+++++++++++++End settings.inillib.dat++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    Public Sub SettingsFileRead()
        Dim strFile As String
        ' Set when the rail gear input setting in the file is replaced, so the warning can be
        ' shown after the stream is closed rather than during the read.
        Dim blnRailGearReset As Boolean = False

        ' If settingsRCI.dat is present, a message is shown, but loading still continues from
        ' settings.dat.
        strFile = strDir & "\settingsRCI.dat"
        If File.Exists(strFile) Then
            frmMsg.Show("2RCI dataexe " & Messages.dsdetected, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        End If
        strFile = strDir & "\settings.dat"
        ' When settings.dat is missing, the routine returns after the message and leaves every
        ' setting at its previous value.
        If Not File.Exists(strFile) Then
            frmMsg.Show(Messages.dsNofile & " settings.dat " & Messages.dstoread, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            Exit Sub
        End If

        OurFileStreamRead = File.OpenText(strFile)
        ' The Finally block closes the stream even when a read throws. The exception still leaves
        ' the routine, so dwCSumSettings and the rail gear warning are skipped in that case.
        Try
        dwLineNo = 1
        usCSum = 0

        ' Reformatting makes "2", "2.00" and "2.0" all compare as "2.0". The check runs only when
        ' dwChartPlan is 0, and a mismatch only warns; reading goes on.
        strFormatVersion = Format(CDbl(getstr()), "0.0")
        If strFormatVersion <> "2.0" And dwChartPlan = 0 Then
            frmMsg.Show("Requires settings.dat format 2.0, found=" & strFormatVersion, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        End If
        ' RTrim strips trailing spaces only; leading spaces are kept.
        strMake = RTrim(getstr())
        strModel = RTrim(getstr())
        strSerNo = RTrim(getstr())

        getint(dwInvPre1)
        getint(dwInvPre2)
        getint(dwSwapPre)
        getint(dwInvFore1)
        getint(dwInvFore2)
        getint(dwSwapFore)
        getint(dwInvDipper1)
        getint(dwInvDipper2)
        getint(dwSwapDipper)
        getint(dwInvCant)
        getint(dwInvGrad)
        getint(dwSwapCantGrad)
        getint(dwInvSlew)
        getint(dwSlewPerRev)
        getdbl(dblFullGain)
        getdbl(dblFullOff)
        getint(dwOffLfl)
        getint(dwOffLfr)
        getint(dwOffLrl)
        getint(dwOffLrr)
        getdbl(dblGainLfl)
        getdbl(dblGainLfr)
        getdbl(dblGainLrl)
        getdbl(dblGainLrr)
        getdbl(dblCalPreBoom)
        getdbl(dblCalForeBoom)
        getdbl(dblCalDipper)
        getdbl(dblCalCantAngle)
        getdbl(dblCalGradAngle)
        getdbl(dblMbc)
        getdbl(dblMac)
        getdbl(dblHook)
        getdbl(dblCalSlew)
        getint(dwInvAltDipper1)
        getint(dwInvAltDipper2)
        getint(dwSwapAltDipper)
        getdbl(dblCalAltDipper)
        getdbl(dblRetGain)
        getdbl(dblRetOff)
        getint(dwInvRstSlew)
        getint(dwSlewHardware)
        getint(dwPlcIO)
        getint(dwBoxUnit)
        ' The file value is consumed so later fields stay aligned, then it is always replaced by
        ' 2.
        dwBoxUnit = 2
        getint(dwTurretSensor)

        '---------------plat form board-----------------------
        getint(dwIpConfig)
        getint(dwXORPInputs)
        getint(dwIP1Mask)
        getint(dwIP2Mask)
        getint(dwIP3Mask)
        getint(dwIP4Mask)
        getint(dwIP5Mask)
        getint(dwOpConfig)
        getint(dwXORPOutputs)
        getint(dwOP1Mask)
        getint(dwOP2Mask)
        getint(dwOP3Mask)
        getint(dwOP4Mask)
        getint(dwOP5Mask)
        getint(dwOP6Mask)

        getint(dwInvPre1S)
        getint(dwInvPre2S)
        getint(dwSwapPreS)
        getint(dwInvFore1S)
        getint(dwInvFore2S)
        getint(dwSwapForeS)
        getint(dwInvDipper1S)
        getint(dwInvDipper2S)
        getint(dwSwapDipperS)
        getint(dwInvAltDipper1S)
        getint(dwInvAltDipper2S)
        getint(dwSwapAltDipperS)
        getint(dwInvSlewS)
        getdbl(dblCalPreBoomS)
        getdbl(dblCalForeBoomS)
        getdbl(dblCalDipperS)
        getdbl(dblCalAltDipperS)
        getint(dwSlewPerRevS)
        getdbl(dblCalSlewS)
        getint(dwEncoderBoom)
        getint(dwInvRstSlewS)
        getint(dwCwtOpt)
        getdbl(dblCWtGain)
        getdbl(dblCWtOff)
        getdbl(dblExtnGain)
        getdbl(dblExtnOff)
        ' The integer is cast to the enum with no range check here.
        dwAltDipOpt = CType(getint(), eSpecialSensorOpt)
        getdbl(dblCWtGain2)
        getdbl(dblCWtOff2)
        getint(dwAxleLockInv)
        getint(dwIss6UndIInv)
        getint(dwRelaysInv)
        getint(dwIss6UndOInv)
        getdbl(dblCalSpd)
        getint(dwRdRlIpConfig)
        ' Only 1 and 3 are kept. Any other value, for example 0 or 2, becomes 3 and triggers the
        ' warning after the file closes.
        If Not (dwRdRlIpConfig = 1 Or dwRdRlIpConfig = 3) Then
            dwRdRlIpConfig = 3
            blnRailGearReset = True
        End If
        getint(dwRevIpConfig)
        getint(dwStabilisers)
        getint(dwMod1OpInv)
        ' Read to keep position, then always cleared.
        dwMod1OpInv = 0
        getint(dwMod5IpInv)
        getint(dwMod5OpInv)
        getint(dwMod2OpInv)
        ' Keeps only the upper 16 bits, for example &H1234ABCD becomes &H12340000.
        dwMod2OpInv = dwMod2OpInv And &HFFFF0000
        getdbl(dblFullGainDual)
        getdbl(dblFullOffDual)
        getdbl(dblRetGainDual)
        getdbl(dblRetOffDual)
        getint(dwSlewPress)
        getint(dw20mAPress)
        getint(dwMod2Fit)
        ' A zero in the file is raised to 1 when dwSlewHardware is 3.
        If dwMod2Fit = 0 AndAlso dwSlewHardware = 3 Then
            dwMod2Fit = 1
        End If
        getint(dwSlewSG)
        getint(dwTravelIP58)
        getdbl(dblOffsetGain)
        getint(dwOffsetZero)
        getdbl(dblOffsetGainS)
        getint(dwOffsetZeroS)
        getint(dwMod6Fit)
        getint(dwMod6OpInv)
        getint(dwRoadLocked)
        ' Presets the value with bit 0 of dwPlcIO flipped (1 gives 0, 0 gives 1, 3 gives 2) before
        ' the file field is read. If dwLocOpt is 0, the result is forced to 1 regardless.
        dwUnlockFbEn = dwPlcIO Xor 1
        getint(dwUnlockFbEn)
        If dwLocOpt = 0 Then
            dwUnlockFbEn = 1
        End If

        '------------Access Code start----------------------
        getint(dwAutoLkOpt)
        ' Same preset pattern: when dwSlewHardware is 3, dwDualCG is set to 1 before its field is
        ' read.
        If dwSlewHardware = 3 Then
            dwDualCG = 1
        End If
        getint(dwDualCG)
        getint(dwInvCantS)
        getint(dwInvGradS)
        getint(dwSwapCantGradS)
        getdbl(dblCalCantAngleS)
        getdbl(dblCalGradAngleS)
        '------------ Access Code end---------------------

        getint(dwMod9IpInv)
        getint(dwIP99Opt)
        ' dwTemp takes two separate fields in this routine; the later read overwrites this one.
        getint(dwTemp)
        getint(dwMod1OpUsed)
        getint(dwAdvanced)
        ' A value of -1 means the field is unset. The value is derived from dwDualCG, for example
        ' dwDualCG 1 with dwSlewHardware 3 gives 9. Otherwise dwDualCG is copied and the wall,
        ' slew and height limits are cleared.
        If dwAdvanced = -1 Then
            If dwSlewHardware = 3 Then
                dwAdvanced = dwDualCG + 8
            Else
                dwAdvanced = dwDualCG
                dwWallonLeft = 0
                dwWallonRight = 0
                dwslewlim = 0
                dwDefHgtEn = 0
                dwheightlim = 0
            End If
        End If
        getint(dwMod3Fit)
        getint(dwMod3OpInv)
        ' Read to keep position, then always cleared.
        dwMod3OpInv = 0
        getint(dwMod3OpUsed)
        getint(dwWiFiFit)
        getint(dwMod2OpUsed)
        getint(dwTemp)
        getint(dwMod9OpInv)

        '  WSS Conf Settings
        getint(xdwDippReel)
        getdbl(xdblExtnInSwWidth)
        getint(xdwAttOpt)
        getdbl(xdblAttGain)
        getdbl(xdblAttOff)
        getint(dwSlewLimExtnALO)
        getint(dwHeightSG)
        getint(dwZBoomSet)
        getint(dwOffsetBoomDirect2Set)
        getdbl(dblOffsetAngleWhenSlewSet)
        getint(dwManStab)

        extensionOpt = CType(getint(), eExtensionOpt)
        ' This code only clears allocation and never sets it. Dipper frees channels 3 and 4, jib
        ' frees 1 and 2, and any other option frees all four.
        If extensionOpt <> eExtensionOpt.dipper Then
            AnalogInputChannels(1).IsAllocated = False
            AnalogInputChannels(2).IsAllocated = False
        End If
        If extensionOpt <> eExtensionOpt.jib Then
            AnalogInputChannels(3).IsAllocated = False
            AnalogInputChannels(4).IsAllocated = False
        End If

        eNationalRules = CType(getint(), enumNationalRules)
        ' CBool turns any nonzero integer into True.
        blnWelderOptionDisplayed = CBool(getint())
        blnTwinUnlockRailAxlesEnabled = CBool(getint())
        blnSpeedDisplayed = CBool(getint())
        blnSpeedControlFaultInputEnable = CBool(getint())
        blnTwinExtensionSwitchInputEnabled = CBool(getint())
        blnAdditionalBackStabSettingsEnabled = CBool(getint())
        getint(eLowRailInputOptions)

        Finally
            OurFileStreamRead.Close()
        End Try
        ' Copied after the stream closes, so it covers every value read in the Try block.
        dwCSumSettings = usCSum

        ' Shown here so that the message, which can stay open for up to 10000 ms, does not keep
        ' the file open.
        If blnRailGearReset Then
            frmMsg.Show(Messages.dsRailGear4Way, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        End If
    End Sub

End Module
