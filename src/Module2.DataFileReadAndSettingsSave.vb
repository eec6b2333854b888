' Finds and parses the machine data file, then writes the settings file back to the same folder.
' DataFileRead checks for data.dat in three flash folders in turn, setting dwBoard to 0, 1 or 2
' for the folder it finds. If none has the file, it falls back to the program's own folder and
' sets the emulation and no-hardware flags. It then reads a long fixed sequence of values by
' position, adjusts a few of them, and copies the running checksum into dwCSumData.
' SettingsFileSave writes settings.dat into the folder left in the shared strDir, so it relies on
' DataFileRead having set that folder first; it then reloads the file and saves the sums.
Partial Public Module Module2
    ''' <summary>
    ''' Leaves strDir pointing at the folder where data.dat was found, so settings.dat is later
    ''' written beside it, and leaves dwBoard recording which folder that was.
    ''' </summary>
    Public Sub DataFileRead()
        Dim strFile As String
        Dim lLen As Integer
        ' The Intel folder is checked first and counts as board 0; each failed check moves on to
        ' the next folder and raises dwBoard by one.
        dwBoard = 0
        strDir = "\Intel\dataexe"
        strFile = strDir & "\data.dat"
        If System.IO.File.Exists(strFile) = False Then
            dwBoard = 1
            strDir = "\RedFlash\dataexe"
            strFile = strDir & "\data.dat"
            If System.IO.File.Exists(strFile) = False Then
                dwBoard = 2
                strDir = "\NANDFlash\dataexe"
                strFile = strDir & "\data.dat"
                If System.IO.File.Exists(strFile) = False Then
                    'only enter emulation mode if data.dat file is not found on any flash drive
                    ' CodeBase is the program's own folder even when the assembly runs from a
                    ' shadow copy; LocalPath turns its file: URI into a plain path.
                    strDir = IO.Path.GetDirectoryName( _
                      New Uri(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase).LocalPath)
                    ' IndexOf is 0-based and Mid is 1-based, so for "C:\Prog\App" the colon is at
                    ' index 1 and Mid from position 4 returns "Prog\App", dropping the drive
                    ' letter, colon and backslash.
                    lLen = strDir.IndexOf(":")
                    If lLen <> -1 Then
                        'skip drive letter and colon: 1=back one ch, 2=One more because of \\ in strDir
                        strDir = Mid(strDir, lLen + 3)
                    End If
                    strFile = strDir & "\data.dat"
                    ' dwBoard goes back to 0 because the last failed check left it at 2.
                    dwEmulation = 1
                    dwNoHardware = 1
                    dwBoard = 0
                    If System.IO.File.Exists(strFile) = False Then
                        ' Leaves before any stream is opened, so every data field and dwCSumData
                        ' keeps whatever value it had before the call.
                        frmMsg.Show("No file data.dat to read (emulation mode)", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Create an instance of StreamReader to read from a file on SD card.
        OurFileStreamRead = IO.File.OpenText(strFile)
        ' The Finally closes the file even when a conversion fails partway through, but the
        ' exception still reaches the caller, and the checksum copy after End Try is then skipped.
        Try

        'start readback with 1 as the first operation is to increment line no.
        'this stops clearing of checksum if inline tests are allowed
        dwLineNo = 1
        ' Clears the checksum total before the first value is read, so the final sum covers this
        ' file alone.
        usCSum = 0
        ' CDbl followed by Format "0.0" turns "2.20" and "2.2" into the same text, "2.2"; a first
        ' line that is not numeric makes CDbl throw, and the Finally still closes the file.
        strFormatVersion = Format(CDbl(getstr()), "0.0")
        ' A version mismatch only shows a message; parsing carries on with the same field order
        ' regardless.
        If (strFormatVersion <> "2.2") And (strFormatVersion <> "2.1") Then
            frmMsg.Show("Requires data.dat format 2.2, found=" & strFormatVersion, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        End If
        ' Make, model and serial number are read only to move past them; each is overwritten by
        ' the next read and never stored.
        Dim strLine As String = getstr() 'Make
        strLine = getstr() 'model
        strLine = getstr() 'serial number
        '********* length to pin
        getdbl(dblMrl)
        getdbl(dblUSb)
        getdbl(dblXrlb)
        getdbl(dblYrlb)
        getdbl(dblHSb)
        getdbl(dblHrlt)
        getdbl(dblXrlbt)
        getdbl(dblYrlbt)
        getdbl(dblHSbt)
        getdbl(dblHrltt)
        getdbl(dblr)
        getdbl(dblrrod)
        getdbl(dblHydLim)
        getdbl(dblRamEfficiency)
        ' The file holds efficiency as a percentage; for example, 85 becomes 0.85 here.
        dblRamEfficiency = dblRamEfficiency / 100#
        getdbl(dblSb)
        getdbl(dblXs)
        getdbl(dblYs)
        getdbl(dblMps)
        getdbl(dblMs)
        getdbl(dblSf)
        getdbl(dblSg)
        getdbl(dblMsc)
        getdbl(dblSfc)
        getdbl(dblSgc)
        getdbl(dblFb)
        getdbl(dblMpf)
        getdbl(dblMf)
        getdbl(dblFf)
        getdbl(dblFg)
        getdbl(dblMrf)
        getdbl(dblVFb)
        getdbl(dblGfr)
        getdbl(dblMfc)
        getdbl(dblFfc)
        getdbl(dblFgc)
        getdbl(dblFbr)

        '*************************  length to pin
        getdbl(dblDb)
        getdbl(dblMpd)
        getdbl(dblMd)
        getdbl(dblDf)
        getdbl(dblDg)
        getdbl(dblMrd)
        getdbl(dblMpe)
        getdbl(dblWFb)
        getdbl(dblGrd)
        getdbl(dblMdc)
        getdbl(dblDfc)
        getdbl(dblDgc)
        getdbl(dblDbr)
        'length to pivot
        getdbl(dblAltDb)
        getdbl(dblAltMpd)
        getdbl(dblAltMd)
        getdbl(dblAltDf)
        getdbl(dblAltDg)
        getdbl(dblAltMrd)
        getdbl(dblAltMpe)
        getdbl(dblAltWFb)
        getdbl(dblAltGrd)
        getdbl(dblAltMdc)
        getdbl(dblAltDfc)
        getdbl(dblAltDgc)
        getdbl(dblAltDbr)
        '********
        getdbl(dblMpb)
        getdbl(dblMbuc) 'will be set to 0 if no undercarriage box fitted
        getdbl(dblMrb)
        getdbl(dblKDb)
        getdbl(dblGrb)
        getdbl(dblMil)
        getdbl(dblMip)
        getdbl(dblJDb)
        getdbl(dblGil)
        getdbl(dblMpl)
        getdbl(dblQDb)
        getdbl(dblGpl)
        getdbl(dblMcw)
        getdbl(dblXcw)
        getdbl(dblMe)
        getdbl(dblXe)
        getdbl(dblTailx)
        getdbl(dblTailz)
        getdbl(dblMec)
        getdbl(dblXec)
        getdbl(dblYec)
        getdbl(dblMb)
        getdbl(dblXb)
        getdbl(dblXfw)
        getdbl(dblXwb)
        getdbl(dblZwb)
        getdbl(dblYcw)
        getdbl(dblYe)
        getdbl(dblYb)
        getdbl(dblXrw)
        ' These three limits, like the other dw fields, are read with getint as integers rather
        ' than with getdbl.
        getint(dwSmin4Lkd)
        getint(dwSmin4Unlkd)
        getint(dwScorn4Unlkd)
        getdbl(dblZwbRlLkd)
        getdbl(dblYcwRl)
        getdbl(dblYeRl)
        getdbl(dblYbRl)
        getdbl(dblYsRl)
        getdbl(dblXfwRlLkd)
        getdbl(dblXrwRlLkd)
        getint(dwSmin4LkdRl)
        getint(dwSmin4UnlkdRl)
        getint(dwScorn4UnlkdRl)
        getdbl(dblXfwRlUlkd)
        getdbl(dblXrwRlUlkd)
        getdbl(dblZwbRlULkd)
        getdbl(dblEndPt)
        getdbl(dblReducer)
        getdbl(dblAltEndPt)
        getdbl(dblAltReducer)
        getint(dwRetPressEn)
        getdbl(dblStubMin)
        getdbl(dblStubMax)
        getdbl(dblForeMin)
        getdbl(dblForeMax)
        getdbl(dblDipperMin)
        getdbl(dblDipperMax)
        getdbl(dblAltDipperMin)
        getdbl(dblAltDipperMax)
        ' A negative limit angle is shifted by 180 once; for example, -30 becomes 150. A value
        ' below -180 would still be negative afterwards. The stub limits are never adjusted.
        If dblForeMin < 0 Then dblForeMin = dblForeMin + 180
        If dblForeMax < 0 Then dblForeMax = dblForeMax + 180
        If dblDipperMin < 0 Then dblDipperMin = dblDipperMin + 180
        If dblDipperMax < 0 Then dblDipperMax = dblDipperMax + 180
        If dblAltDipperMin < 0 Then dblAltDipperMin = dblAltDipperMin + 180
        If dblAltDipperMax < 0 Then dblAltDipperMax = dblAltDipperMax + 180
        getdbl(dblYsStab)
        getdbl(dblCabHeight)
        getdbl(dblXBend)
        getdbl(dblYBend)
        getint(dwRamConfig)

        'fix for radial saves on dip boom  
        If dwRamConfig = 0 Then
            If dblHSb > 0 Then
                If dblHSbt > 0 Then
                    dwRamConfig = 3
                Else
                    dwRamConfig = 2
                End If
            Else
                dwRamConfig = 1
            End If
        End If
        'scissors load data
        getdbl(dblScissX)
        getdbl(dblScissY)
        getdbl(dblTopL)
        getdbl(dblTopM)
        getdbl(dblTopX)
        getdbl(dblTopY)
        getdbl(dblBackL)
        getdbl(dblBackM)
        getdbl(dblBackX)
        getdbl(dblBackY)
        getdbl(dblYsLoRl)
        getdbl(dblAlpX)
        getdbl(dblAlpY)

        'slew unlock restricts
        getdbl(dblQhDb)
        getdbl(dblQhMd)
        getdbl(dblQhDf)
        getdbl(dblQhDg)

        'telejib
        getdbl(xdblTelejibExtL)
        getdbl(dblHeadx)
        getdbl(dblHeadz)
        getdbl(dblArmHead)
        getdbl(dblOffsetL)
        getdbl(dblTailMax)
        getdbl(dblLimEfficiency)

        ' Zero means no separate value, so the ram efficiency is reused; it has already been
        ' divided by 100, which is why only the non-zero branch divides. For example, 90 becomes
        ' 0.9.
        If dblLimEfficiency = 0 Then
            dblLimEfficiency = dblRamEfficiency
        Else
            dblLimEfficiency = dblLimEfficiency / 100.0
        End If

        getdbl(dblAltStep)
        getdbl(dblXcwExt)
        getdbl(dblZwbOut)
        getdbl(dblRailWhC)
        getdbl(dblSpdGear)
        getint(dwSpdTeeth)
        getdbl(dblTailMaxRet)

        ' A zero retracted tail maximum falls back to dblTailMax, which was read earlier in the
        ' sequence.
        If dblTailMaxRet = 0 Then
            dblTailMaxRet = dblTailMax
        End If
        'Increased range with attachment onboard
        getdbl(dblAttHydLim)

        getdbl(dblZBoomL)
        getdbl(dblZBoomR)
        getdbl(dblZBoomCentral)
        getdbl(dblAltDippAlpX)
        getdbl(dblAltDippAlpY)
        getdbl(dblZs)
        getdbl(dblAlp2X)
        getdbl(dblAlp2Y)
        getdbl(dblAltDippAlp2X)
        getdbl(dblAltDippAlp2Y)

        ' These road versions of the end-point and reducer values come after the ones read earlier
        ' and are kept in separate fields.
        getdbl(dblEndPtRoad)
        getdbl(dblReducerRoad)
        getdbl(dblAltEndPtRoad)
        getdbl(dblAltReducerRoad)

        getint(dwSmin4FrontLkdRl)
        getint(dwScorn4FrontLkdRl)
        getint(dwSmin4RearLkdRl)
        getint(dwScorn4RearLkdRl)

        ' This is the last field read; any further lines in data.dat are ignored.
        getdbl(dblDipperYStep)

        '********  endlist *******
        Finally
        ' Close the file when finished.
        OurFileStreamRead.Close()
        End Try

        ' This line runs only when parsing finishes without an exception, so dwCSumData is never
        ' left holding a partial sum.
        dwCSumData = usCSum

    End Sub
    ''' <summary>
    ''' Depends on strDir from DataFileRead; before that call, strDir holds whatever it was set to
    ''' elsewhere.
    ''' </summary>
    Public Sub SettingsFileSave()

        Dim SoftwareFg As Msg
        SoftwareFg = New Msg

        Dim strTemp As String

        ' The path uses the same folder where data.dat was found, or the program folder in
        ' emulation mode.
        strTemp = strDir & "\settings.dat"
        ' Deleting first and then opening with AppendText creates a fresh file, so the save
        ' replaces the old contents rather than adding to them.
        If System.IO.File.Exists(strTemp) = True Then
            System.IO.File.Delete(strTemp)
        End If

        'create a new file
        sw = System.IO.File.AppendText(strTemp)

        ' Add some lines to the text.
        ' Write lines and Close the stream. 
        Using sw
            ' The first line is a timestamp comment in ddMMMyy HH:mm form; the value lines follow
            ' it.
            sw.WriteLine("' Written at {0}", Format(DateTime.Parse(Date.Now), "ddMMMyy HH:mm"))
            ' The version written is always 2.0, separate from the strFormatVersion that was read
            ' from data.dat.
            sw.WriteLine("2.0   ' strFormatVersion")
            ' Each line has the value first, then a quoted note naming the field, so the file can
            ' be read and edited by hand.
            sw.WriteLine("{0}   ' strMake", strMake)
            sw.WriteLine("{0}   ' strModel", strModel)
            sw.WriteLine("{0}   ' strSerNo", strSerNo)
            ' Blank lines and quoted heading lines separate the groups but carry no values.
            sw.WriteLine()
            sw.WriteLine("{0}   ' dwInvPre1", dwInvPre1)
            sw.WriteLine("{0}   ' dwInvPre2", dwInvPre2)
            sw.WriteLine("{0}   ' dwSwappre", dwSwapPre)
            sw.WriteLine("{0}   ' dwInvFore1", dwInvFore1)
            sw.WriteLine("{0}   ' dwInvFore2", dwInvFore2)
            sw.WriteLine("{0}   ' dwSwapFore", dwSwapFore)
            sw.WriteLine("{0}   ' dwInvDipper1", dwInvDipper1)
            sw.WriteLine("{0}   ' dwInvDipper2", dwInvDipper2)
            sw.WriteLine("{0}   ' dwSwapDipper", dwSwapDipper)
            sw.WriteLine("{0}   ' dwInvCant", dwInvCant)
            sw.WriteLine("{0}   ' dwInvGrad", dwInvGrad)
            sw.WriteLine("{0}   ' dwSwapCantGrad", dwSwapCantGrad)
            sw.WriteLine("{0}   ' dwInvSlew", dwInvSlew)
            sw.WriteLine("{0}   ' dwSlewPerRev, no of teeth in slew ring, encoder/rev", dwSlewPerRev)
            sw.WriteLine("{0}   ' dblFullGain, bits to bar", dblFullGain)
            sw.WriteLine("{0}   ' dblFullOff, full side offset at zero pressure in bits", dblFullOff)
            sw.WriteLine("{0}    ' dwOffLfl, offset cell front left", dwOffLfl)
            sw.WriteLine("{0}    ' dwOffLfr, offset cell front right", dwOffLfr)
            sw.WriteLine("{0}    ' dwOffLrl, offset cell rear left", dwOffLrl)
            sw.WriteLine("{0}    ' dwOffLrr, offset cell rear right", dwOffLrr)
            sw.WriteLine("{0}    ' dblGainLfl, gain cell front left", dblGainLfl)
            sw.WriteLine("{0}    ' dblGainLfr, gain cell front right", dblGainLfr)
            sw.WriteLine("{0}    ' dblGainLrl, gain cell rear left", dblGainLrl)
            sw.WriteLine("{0}    ' dblGainLrr, gain cell rear right", dblGainLrr)
            ' Format "0.0" rounds each calibration angle to one decimal before saving; for
            ' example, 12.346 is written as 12.3, so that is the precision the reload sees.
            sw.WriteLine("{0}     'dblCalPreBoom, pre boom angle in degrees", Format(dblCalPreBoom, "0.0"))
            sw.WriteLine("{0}     'dblCalForeBoom, fore boom angle in degrees", Format(dblCalForeBoom, "0.0"))
            sw.WriteLine("{0}     'dblCalDipper, dipper angle in degrees", Format(dblCalDipper, "0.0"))
            sw.WriteLine("{0}     'dblCalCantAngle, body cant degrees", Format(dblCalCantAngle, "0.0"))
            sw.WriteLine("{0}     'dblCalGradAngle, body slope/gradient degrees", Format(dblCalGradAngle, "0.0"))
            sw.WriteLine("{0}   '  dblMbc, Body compensating mass at CoG", dblMbc)
            sw.WriteLine("{0}   '  dblMac, Arm compensating mass at end", dblMac)
            sw.WriteLine("{0}   '  dblHook, Mass of hook + gear", dblHook)
            sw.WriteLine("{0}   '  dblCalSlew, slew angle in degrees", dblCalSlew)
            sw.WriteLine("{0}   ' dwInvAltDipper1", dwInvAltDipper1)
            sw.WriteLine("{0}   ' dwInvAltDipper2", dwInvAltDipper2)
            sw.WriteLine("{0}   ' dwSwapAltDipper", dwSwapAltDipper)
            sw.WriteLine("{0}   ' dblCalAltDipper, alt dipper angle in degrees", Format(dblCalAltDipper, "0.0"))
            sw.WriteLine("{0}   ' dblRetGain", dblRetGain)
            sw.WriteLine("{0}   ' dblRetOff", dblRetOff)
            sw.WriteLine("{0}   ' dwInvRstSlew", dwInvRstSlew)
            sw.WriteLine()
            sw.WriteLine("' Hardware Configuration Data")
            ' These hardware selection codes are written as their raw numbers; the meanings of the
            ' numbers are given only in the trailing notes.
            sw.WriteLine("{0}   ' dwSlewHardware, type of slew/safety measurement", dwSlewHardware)
            sw.WriteLine("{0}   ' dwPlcIO, 1=PLC I/O, 0=H/W I/O", dwPlcIO)
            sw.WriteLine("{0}   ' dwBoxUnit, 0 = none, 1 = old, 2 = new undercarriage box", dwBoxUnit)
            sw.WriteLine("{0}   ' dwTurretSensor, Angle sensor on turret", dwTurretSensor)
            sw.WriteLine()
            sw.WriteLine("' Input Configuration Data")
            ' The input configuration and its five masks are written one per line, in numeric
            ' order.
            sw.WriteLine("{0}   '  dwIpConfig", dwIpConfig)
            sw.WriteLine("{0}   '  dwXORPInputs", dwXORPInputs)
            sw.WriteLine("{0}   '  dwIP1Mask", dwIP1Mask)
            sw.WriteLine("{0}   '  dwIP2Mask", dwIP2Mask)
            sw.WriteLine("{0}   '  dwIP3Mask", dwIP3Mask)
            sw.WriteLine("{0}   '  dwIP4Mask", dwIP4Mask)
            sw.WriteLine("{0}   '  dwIP5Mask", dwIP5Mask)
            sw.WriteLine()
            sw.WriteLine("' Output Configuration Data")
            ' The output group has six masks, one more than the input group.
            sw.WriteLine("{0}   '  dwOpConfig", dwOpConfig)
            sw.WriteLine("{0}   '  dwXORPOutputs", dwXORPOutputs)
            sw.WriteLine("{0}   '  dwOP1Mask", dwOP1Mask)
            sw.WriteLine("{0}   '  dwOP2Mask", dwOP2Mask)
            sw.WriteLine("{0}   '  dwOP3Mask", dwOP3Mask)
            sw.WriteLine("{0}   '  dwOP4Mask", dwOP4Mask)
            sw.WriteLine("{0}   '  dwOP5Mask", dwOP5Mask)
            sw.WriteLine("{0}   '  dwOP6Mask", dwOP6Mask)
            sw.WriteLine()
            sw.WriteLine("' Safety System Calibration")
            ' The safety-system copies of the invert and swap flags are saved apart from the main
            ' ones above, so the two sets can differ.
            sw.WriteLine("{0}   ' dwInvPre1S", dwInvPre1S)
            sw.WriteLine("{0}   ' dwInvPre2S", dwInvPre2S)
            sw.WriteLine("{0}   ' dwSwapPreS", dwSwapPreS)
            sw.WriteLine("{0}   ' dwInvFore1S", dwInvFore1S)
            sw.WriteLine("{0}   ' dwInvFore2S", dwInvFore2S)
            sw.WriteLine("{0}   ' dwSwapForeS", dwSwapForeS)
            sw.WriteLine("{0}   ' dwInvDipper1S", dwInvDipper1S)
            sw.WriteLine("{0}   ' dwInvDipper2S", dwInvDipper2S)
            sw.WriteLine("{0}   ' dwSwapDipperS", dwSwapDipperS)
            sw.WriteLine("{0}   ' dwInvAltDipper1S", dwInvAltDipper1S)
            sw.WriteLine("{0}   ' dwInvAltDipper2S", dwInvAltDipper2S)
            sw.WriteLine("{0}   ' dwSwapAltDipperS", dwSwapAltDipperS)
            sw.WriteLine("{0}   ' dwInvSlewS", dwInvSlewS)
            sw.WriteLine("{0}   'dblCalPreBoomS, safe pre boom angle in degrees", Format(dblCalPreBoomS, "0.0"))
            sw.WriteLine("{0}   'dblCalForeBoomS, safe fore boom angle in degrees", Format(dblCalForeBoomS, "0.0"))
            sw.WriteLine("{0}   'dblCalDipperS, safe dipper angle in degrees", Format(dblCalDipperS, "0.0"))
            sw.WriteLine("{0}   'dblCalAltDipperS, safe alt dipper angle in degrees", Format(dblCalAltDipperS, "0.0"))
            sw.WriteLine("{0}   'dwSlewPerRevS, safe no of encoder counts/rev", dwSlewPerRevS)
            sw.WriteLine("{0}   'dblCalSlewS, safe slew encoder calibration in degrees", dblCalSlewS)
            sw.WriteLine("{0}   'dwEncoderBoom, angle sensor 0 = tilt, 1 = pot drive 2 = direct2", dwEncoderBoom)
            sw.WriteLine("{0}   'dwInvRstSlewS, 1 = invert slew reset for safety", dwInvRstSlewS)
            sw.WriteLine()
            sw.WriteLine("' Extension Calibration")
            sw.WriteLine("{0}   'dwCwtOpt, 0=cwt not moving 1=reeler 2=switched", dwCwtOpt)
            sw.WriteLine("{0}   'dblCWtGain, counterweight bits read to mm", dblCWtGain)
            sw.WriteLine("{0}   'dblCWtOff, counterweight reading offset in bits", dblCWtOff)
            sw.WriteLine("{0}   'dblExtnGain, extension bits read to mm", dblExtnGain)
            sw.WriteLine("{0}   'dblExtnOff, extension reading offset in bits", dblExtnOff)
            ' CInt forces a numeric value into the file rather than whatever text the field's own
            ' type would produce.
            sw.WriteLine("{0}   'dwAltDipOpt, #4 sensor 0=none 1=alt dipp >=3 jib/telejib", CInt(dwAltDipOpt))
            sw.WriteLine("{0}   'dblCWtGain2, 2nd counterweight bits read to mm", dblCWtGain2)
            sw.WriteLine("{0}   'dblCWtOff2, 2nd counterweight reading offset in bits", dblCWtOff2)
            sw.WriteLine("{0}   'dwAxleLockInv, 1=counterweight axle lock is inverted", dwAxleLockInv)
            sw.WriteLine()
            sw.WriteLine("' Issue 6 Calibration")
            ' The line's note names dwUndIPInv, but the value written is dwIss6UndIInv.
            sw.WriteLine("{0}   'dwUndIPInv, undercarriage input inverts", dwIss6UndIInv)
            sw.WriteLine("{0}   'dwRelaysInv, relay output inverts", dwRelaysInv)
            sw.WriteLine("{0}   'dwIss6UndOInv, undercarriage output inverts", dwIss6UndOInv)
            sw.WriteLine("{0}   'dblCalSpd, speed calibration factor", dblCalSpd)
            sw.WriteLine("{0}   'dwRdRlIpConfig, 0=IP51 1=UC IP6", dwRdRlIpConfig)
            sw.WriteLine("{0}   'dwRevIpConfig, 1=PLC 3=UC 4-way", dwRevIpConfig)
            sw.WriteLine("{0}   'dwStabilisers, 0=none 1=stabilisers, 2=tracks out", dwStabilisers)
            sw.WriteLine()
            sw.WriteLine("' Issue 7+ I/O Inverts")
            sw.WriteLine("{0}   'dwMod1OpInv, Mod1 outputs invert", dwMod1OpInv)
            sw.WriteLine("{0}   'dwMod5IpInv, Mod5 inputs invert", dwMod5IpInv)
            sw.WriteLine("{0}   'dwMod5OpInv, Mod5 outputs invert", dwMod5OpInv)
            sw.WriteLine("{0}   'dwMod2OpInv, Mod2 outputs invert", dwMod2OpInv)
            sw.WriteLine()
            sw.WriteLine("{0}   'dblFullGainDual, dual bits to bar", dblFullGainDual)
            sw.WriteLine("{0}   'dblFullOffDual, dual full side offset at zero pressure in bits", dblFullOffDual)
            sw.WriteLine("{0}   'dblRetGainDual, return dual bits to bar", dblRetGainDual)
            sw.WriteLine("{0}   'dblRetOffDual, return dual bits to bar", dblRetOffDual)
            sw.WriteLine("{0}   'dwSlewPress, 0= angle pressure 1 = slew pressure 2 = dual slew", dwSlewPress)
            sw.WriteLine("{0}   'dw20mAPress, 1 = 4-20mA pressure transducers", dw20mAPress)
            sw.WriteLine("{0}   'dwMod2Fit, 1=module 2 is fitted", dwMod2Fit)
            sw.WriteLine("{0}   'dwSlewsg, set slew SG only", dwSlewSG)
            sw.WriteLine("{0}   'dwTravelIp58,Travel mode from 1=IP58 0=PLC", dwTravelIP58)
            sw.WriteLine("{0}   'dblOffsetGain, offset bits to degrees", dblOffsetGain)
            sw.WriteLine("{0}   'dwOffsetZero, offset reading at zero angle in bits", dwOffsetZero)
            sw.WriteLine("{0}   'dblOffsetGainS, safety offset bits to degrees", dblOffsetGainS)
            sw.WriteLine("{0}   'dwOffsetZeroS, safety offset reading at zero angle in bits", dwOffsetZeroS)
            sw.WriteLine("{0}   'dwMod6Fit, 1=module 6 is fitted", dwMod6Fit)
            sw.WriteLine("{0}   'dwMod6OpInv, Mod6 outputs invert", dwMod6OpInv)
            sw.WriteLine("{0}   'dwRoadLocked, 1=always locked on road(tracked)", dwRoadLocked)
            sw.WriteLine("{0}   'dwUnlockFbEn, 1=axle unlock feedback", dwUnlockFbEn)
            sw.WriteLine("{0}   'dwAutoLock, 1=auto axle lock/unlock with slew", dwAutoLkOpt)
            sw.WriteLine("{0}   'dwDualCG, 1=dual safety cant grad sensor", dwDualCG)
            sw.WriteLine("{0}   'dwInvCantS, 1=invert safety cant", dwInvCantS)
            sw.WriteLine("{0}   'dwInvGradS, 1=invert safety grad", dwInvGradS)
            sw.WriteLine("{0}   'dwSwapCantGradS, 1=swap round cant grad safety", dwSwapCantGradS)
            ' The {0:0.0} format item rounds to one decimal, the same as the Format calls used for
            ' the other angles.
            sw.WriteLine("{0:0.0}   'dblCalCantAngleS, calibrate safety cant degrees", dblCalCantAngleS)
            sw.WriteLine("{0:0.0}   'dblCalGradAngleS, calibrate safety grad degrees", dblCalGradAngleS)
            sw.WriteLine("{0}   'dwMod9IpInv, module 9 inverts", dwMod9IpInv)
            sw.WriteLine("{0}   'dwIP99Opt,IP99 low cap,0=swivel,1=travel in-gauge,2=dual swivel", dwIP99Opt)
            sw.WriteLine("{0}   'NOT USED dwMod13Fit,1=module 13 zigbee tandem is fitted", dwTemp)
            sw.WriteLine("{0}   'dwMod1OpUsed, Mod1 outputs connected", dwMod1OpUsed)
            sw.WriteLine("{0}   'dwAdvanced, advanced options", dwAdvanced)
            sw.WriteLine("{0}   'dwMod3Fit, 1=module 3 is fitted", dwMod3Fit)
            sw.WriteLine("{0}   'dwMod3OpInv, Mod3 outputs invert", dwMod3OpInv)
            sw.WriteLine("{0}   'dwMod3OpUsed, Mod3 outputs connected", dwMod3OpUsed)
            sw.WriteLine("{0}   'dwWiFiFit, 1=WiFi is fitted", dwWiFiFit)
            sw.WriteLine("{0}   'dwMod2OpUsed, Mod2 outputs in use", dwMod2OpUsed)
            sw.WriteLine("{0}   'dwModMCUFit, Support for MCU removed", dwTemp)
            sw.WriteLine("{0}   'dwMod9OpInv, Mod9 outputs invert", dwMod9OpInv)
            sw.WriteLine("{0}   'dwDippReel, 1=dipper reeler is fitted", xdwDippReel)
            sw.WriteLine("{0}   'dblExtnInSwWidth, extn in switch width mm", xdblExtnInSwWidth)
            sw.WriteLine("{0}   'dwAttOpt, attachment pressure sensor option", xdwAttOpt)
            sw.WriteLine("{0}   'dblAttGain, att bits read to bar", xdblAttGain)
            sw.WriteLine("{0}   'dblAttOff, att offset in bits", xdblAttOff)
            sw.WriteLine("{0}   'dwSlewLimExtnALO, 1=slew limit on its own with boom extension allows ALO", dwSlewLimExtnALO)
            sw.WriteLine("{0}   'dwHeightSG, 1,2=height spaceguard only", dwHeightSG)
            sw.WriteLine("{0}   'dwZBoomSet, 1=Z-Boom fitted", dwZBoomSet)
            sw.WriteLine("{0}   'dwOffsetBoomDirect2Set, 1=Offset Boom Direct2 Angle Sensors fitted", dwOffsetBoomDirect2Set)
            sw.WriteLine("{0}   'dblOffsetAngleWhenSlewSet, Record angle of offset boom when a slew limit or virtual wall is set", dblOffsetAngleWhenSlewSet)
            sw.WriteLine("{0}   'dwManStab, 1=Manual", dwManStab)
            ' CInt writes these option fields as numbers, matching the numeric codes listed in
            ' their notes.
            sw.WriteLine("{0}   'extensionOpt, 0=none 1=dipper 2=jib", CInt(extensionOpt))
            sw.WriteLine("{0}   'eNationalRules, 0=standard 1=Australian", CInt(eNationalRules))
            ' CInt of a Boolean gives -1 for True and 0 for False, which is why the notes list -1
            ' and 0.
            sw.WriteLine("{0}   'blnWelderOptionDisplayed, 0=False -1=True", CInt(blnWelderOptionDisplayed))
            sw.WriteLine("{0}   'blnTwinUnlockRailAxlesEnabled, 0=False -1=True", CInt(blnTwinUnlockRailAxlesEnabled))
            sw.WriteLine("{0}   'blnSpeedDisplayed , 0=False -1=True", CInt(blnSpeedDisplayed))
            sw.WriteLine("{0}   'blnSpeedControlFaultInputEnable, 0=False -1=True", CInt(blnSpeedControlFaultInputEnable))
            sw.WriteLine("{0}   'blnTwinExtensionSwitchInputEnabled, 0=False -1=True", CInt(blnTwinExtensionSwitchInputEnabled))
            sw.WriteLine("{0}   'blnAdditionalBackStabSettingsEnabled, 0=False -1=True", CInt(blnAdditionalBackStabSettingsEnabled))
            sw.WriteLine("{0}   'eLowRailInputOptions, 0=None 1=Single, 2=Dual", CInt(eLowRailInputOptions))
            sw.WriteLine()
        End Using

        ' Reloads the file just written before the copy below, so dwCSumSettingsFl takes
        ' dwCSumSettings as it stands after SettingsFileRead, and only then does SumsFileSave run.
        SettingsFileRead()
        dwCSumSettingsFl = dwCSumSettings
        SumsFileSave()

    End Sub

End Module
'*********  end of file
'*********
