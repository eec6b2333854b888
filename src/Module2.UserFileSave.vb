' Writes the current settings to user.dat as plain text, one value per line in a fixed sequence,
' then hands off to a read step and a checksum save. UserFileSave is the only member. It deletes
' any existing file and opens a new UTF-8 writer. It writes a timestamp header, a format version
' and three identity strings, then several hundred settings, most as the value followed by an
' apostrophe and a label. Every value comes from shared state rather than parameters, including
' arrays of analog channel and back-stability records. After the writer closes, the method calls
' UserFileRead, copies dwCSumUser into dwCSumUserFl and calls SumsFileSave, in that order.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Color
Imports System.IO

''' <summary>
''' A Module's members are implicitly Shared, so UserFileSave can be called from anywhere without
''' creating an object.
''' </summary>
Public Module Module2

    ''' <summary>
    ''' Takes no arguments and returns nothing; its whole effect is the rewritten file plus whatever
    ''' the three calls after the Using block do. The steps run strictly in order: delete, create,
    ''' write inside one Using block, close, read, copy the checksum, save sums. If any expression
    ''' inside the block throws, for example an array index out of range, the writer is still closed
    ''' but the exception skips the three calls after it. Because the old file was already deleted,
    ''' user.dat is then left holding only the lines written before the failure.
    ''' </summary>
    Public Sub UserFileSave()

        Dim strUserData As String = strDir & "\user.dat"
        'Check if file already exists. If yes, delete it.     
        If File.Exists(strUserData) Then
            ' Deleting first matters because File.AppendText opens an existing file for appending,
            ' so without this step the new settings would be added after the old ones instead of
            ' replacing them. If the file is read-only or open elsewhere, Delete throws and the
            ' method stops before anything is written, leaving the old file as it was.
            File.Delete(strUserData)
        End If

        'Create a new file     
        sw = File.AppendText(strUserData)
        ' Using on an existing variable disposes that writer at End Using, which flushes buffered
        ' text and closes the file even when a WriteLine throws. Afterwards sw still refers to the
        ' disposed writer, and writing through it again throws ObjectDisposedException unless it
        ' has been reassigned.
        Using sw

            ' This header line holds only a label and the save time. DateTime.Parse expects a
            ' String, and Option Strict Off lets DateTime.Now be converted to text implicitly and
            ' parsed back. Format then renders it as a two-digit day, an abbreviated month name, a
            ' two-digit year and 24-hour hours and minutes. Seconds are dropped, and the month
            ' letters come from the current culture.
            sw.WriteLine("' Written at {0}", _
                Format(DateTime.Parse(DateTime.Now), "ddMMMyy HH:mm"))
            ' The format version is a literal, written first among the values. If the layout below
            ' changes and this literal does not, files in both layouts carry the same version
            ' text.
            sw.WriteLine("2.1   ' strFormatVersion")
            ' Composite formatting puts the value first, then three spaces and an apostrophe
            ' before the label. Strings are written as they are, with no quoting or escaping, and
            ' a Nothing string formats as empty text, giving a line that starts with the spaces.
            sw.WriteLine("{0}   ' strMake", strMake)
            sw.WriteLine("{0}   ' strModel", strModel)
            sw.WriteLine("{0}   ' strSerNo", strSerNo)
            ' WriteLine with no argument writes only a line terminator, so this blank line still
            ' counts as a line of the file between the identity strings and the settings.
            sw.WriteLine()
            ' Numbers are formatted with the writer's format provider, which for a writer created
            ' this way is the current culture. A Double of 2.5 is written as 2,5 where the decimal
            ' separator is a comma, and an Integer 1234 is written as 1234 with no group
            ' separator.
            sw.WriteLine("{0}   ' dwheightlim off/on", dwheightlim)
            sw.WriteLine("{0}   ' dwslewlim off/on", dwslewlim)
            sw.WriteLine("{0}   ' dwmute_alarm off/on", dwmute_alarm)
            sw.WriteLine("{0}   ' dwDutyPerCent, current duty value", dwDutyPerCent)
            sw.WriteLine("{0}   ' dwNoRailInd, road indicator in rail mode", dwNoRailInd)
            sw.WriteLine("{0}   ' dwPFilterCnt, full/ret side pressure filter counter", dwPFilterCnt)
            ' Slew limits are written clockwise first, then counterclockwise. The left wall values
            ' here and the right wall values written much later (dwWallZRight, dwWallonRight) are
            ' not next to each other in the file.
            sw.WriteLine("{0}   ' dwSlewLimCW, cw slew limit in deg", dwSlewLimCW)
            sw.WriteLine("{0}   ' dwSlewLimCCW, ccw slew limit in deg", dwSlewLimCCW)
            sw.WriteLine("{0}   ' dwWallZLeft, left wall limit", dwWallZLeft)
            sw.WriteLine("{0}   ' dwHeightMax, arm height restriction in mm", dwHeightMax)
            ' Amber and red thresholds are written as two separate percentages. Nothing here
            ' checks that amber is below red, so the pair is saved exactly as held.
            sw.WriteLine("{0}   ' dwAmberPerCent, amber alarm percent", dwAmberPerCent)
            sw.WriteLine("{0}   ' dwRedPerCent, red alarm percent", dwRedPerCent)
            ' From here to dbCant4Stub1 the stub, cant, fore and slew limits make up one set of
            ' back-stability values. The same kinds of values appear again later with AL, Lck,
            ' Unlckd and Alt suffixes, each set on its own lines.
            sw.WriteLine("{0}   ' dbCant4Stub2, stub angle limit", dbCant4Stub2)
            sw.WriteLine("{0}   ' dwStubDnACant, cant limit for stub", dwStubDnACant)
            sw.WriteLine("{0}   ' dbCant4Stub4, stub angle limit otherwise", dbCant4Stub4)
            sw.WriteLine("{0}   ' dwForeM, fore angle lower limit", dwForeM)
            sw.WriteLine("{0}   ' dwSlewM4StubP, slew bstab lower limit", dwSlewM4StubP)
            sw.WriteLine("{0}   ' dwSlewP4StubP, slew bstab upper limit", dwSlewP4StubP)
            sw.WriteLine("{0}   ' dwStubUpACant, cant angle limit for stub", dwStubUpACant)
            sw.WriteLine("{0}   ' dbCant4Stub1, stub value for cant limit", dbCant4Stub1)
            ' Filter counters are spread through the sequence rather than grouped: pressure above,
            ' angle here, and the cant/grad, height, slew and speed counters much further down.
            ' Find each one by its variable name.
            sw.WriteLine("{0}   ' dwAFilterCnt, angle filter counter", dwAFilterCnt)
            sw.WriteLine("{0}   ' dwNoSlewCheck, no slew check at startup", dwNoSlewCheck)
            sw.WriteLine("{0}   ' dwWallonLeft off/on", dwWallonLeft)
            sw.WriteLine("{0}   ' dwinnerlim off/on", dwInnerLim)
            sw.WriteLine("{0}   ' dwInnerMin, inner wall restriction in mm ", dwInnerMin)
            sw.WriteLine("{0}   ' dblRadMisLim, tandem/safety radius mismatch limit in mm", dblRadMisLim)
            ' The underscore only continues the source statement; the value still goes on the same
            ' output line as its label.
            sw.WriteLine("{0}   ' dblHgtMisLim, tandem/safety height mismatch limit in mm", _
                dblHgtMisLim)
            sw.WriteLine("{0}   ' dblSlewMisLim, tandem/safety slew mismatch limit in degrees", _
                dblSlewMisLim)
            sw.WriteLine("{0}   ' dwTrailer, trailer operation off/on", dwTrailer)
            sw.WriteLine("{0}   ' dwStubMargin1, stub angle backwards release 1 margin", _
                dwStubMargin1)
            sw.WriteLine("{0}   ' dblLoadLim1, backwards stability load 1 threshold", _
                dblLoadLim1)
            sw.WriteLine("{0}   ' dbCant4Stub3, stub angle limit", dbCant4Stub3)
            ' The AL-suffixed values are a parallel set of the stub, cant, fore and slew limits
            ' written above. Each value has its own line, so changing one set never moves the
            ' other's values within a line.
            sw.WriteLine("{0}   ' dbCant4Stub2AL, stub angle limit ALT", dbCant4Stub2AL)
            sw.WriteLine("{0}   ' dwStubDnACantAL, stub angle limit for cant > 3 degrees ALT", _
                dwStubDnACantAL)
            sw.WriteLine("{0}   ' dbCant4Stub4AL, stub angle limit otherwise ALT", dbCant4Stub4AL)
            sw.WriteLine("{0}   ' dwForeMAL, fore angle lower limit ALT", dwForeMAL)
            sw.WriteLine("{0}   ' dwSlewM4StubPAL, slew bstab lower limit ALT", dwSlewM4StubPAL)
            sw.WriteLine("{0}   ' dwSlewP4StubPAL, slew bstab upper limit ALT", dwSlewP4StubPAL)
            sw.WriteLine("{0}   ' dwStubUpACantAL, stub angle limit for cant > 6 degrees ALT", _
                dwStubUpACantAL)
            sw.WriteLine("{0}   ' dbCant4Stub1AL, stub angle limit ALT", dbCant4Stub1AL)
            sw.WriteLine("{0}   ' dwStubMarginAL1, stub angle backwards release 1 margin ALT", _
                dwStubMarginAL1)
            sw.WriteLine("{0}   ' dblLoadLimAL1, backwards stability load 1 threshold ALT", _
                dblLoadLimAL1)
            sw.WriteLine("{0}   ' dbCant4Stub3AL, stub angle limit ALT", dbCant4Stub3AL)
            sw.WriteLine("{0}   ' dblexclusion, backstab exclusion zone", dblexclusion)
            sw.WriteLine("{0}   ' dblexclusionAL, backstab exclusion zone ALT", dblexclusionAL)
            sw.WriteLine("{0}   ' dwDutyPerCentRlUlkd, unlocked rail duty", dwDutyPerCentRlUlkd)
            sw.WriteLine("{0}   ' dwDutyPerCentRlLkd1W, locked rail duty 1 wheel tip", dwDutyPerCentRlLkd1W)
            sw.WriteLine("{0}   ' dwDutyPerCentRd, road duty", dwDutyPerCentRd)
            sw.WriteLine("{0}   ' dwDutyPerCentLUL, underground duty", dwDutyPerCentLUL)
            sw.WriteLine("{0}   ' dwDutyPerCentRlLkd2W, locked rail duty 2 wheel tip", dwDutyPerCentRlLkd2W)
            sw.WriteLine("{0}   ' dwDutyPerCentHyd, hydraulic limit duty", dwDutyPerCentHyd)
            sw.WriteLine("{0}   ' dwDigBand, dig band in mm", dwDigBand)
            sw.WriteLine("{0}   ' dblInputMaxLd, max allowable load with input on", dblInputMaxLd)
            sw.WriteLine("{0}   ' dwCantGradInter, 1=Cant/Grad tipping interpolation", dwCantGradInter)
            ' Four spaces come before the apostrophe on these three lines, where most lines have
            ' three, so the column where the label starts is not the same on every line.
            sw.WriteLine("{0}    ' dwLOHEnabled, 1 = LOH turned on", dwLOHEnabled)
            sw.WriteLine("{0}    ' dblGaugeWidth, in-gauge width side to side mm", dblGaugeWidth)
            sw.WriteLine("{0}    ' dblGaugeHeight, in-gauge height limit mm", dblGaugeHeight)
            sw.WriteLine("{0}   ' dwWallZRight, right wall limit", dwWallZRight)
            sw.WriteLine("{0}   ' dwWallonRight off/on", dwWallonRight)
            sw.WriteLine("{0}   ' dwPreStopHeightEn off/on", dwPreStopHeightEn)
            ' Lead and hold-off times are Doubles in seconds, so a fractional value such as 0.25
            ' is written with the culture's decimal separator.
            sw.WriteLine("{0}   ' dblHeightStopLead, boom pre-emptive stop lead time in secs", _
                dblHeightStopLead)
            sw.WriteLine("{0}   ' dblSlewStopLead, slew pre-emptive stop lead time in secs", _
                dblSlewStopLead)
            sw.WriteLine("{0}   ' dblPreHoldOff, pre-emptive stopping hold off time in secs", _
                dblPreHoldOff)
            sw.WriteLine("{0}   ' dwHeightFilterCnt, Boom angles filter counter for pre-emptive stop", _
                dwHeightFilterCnt)
            sw.WriteLine("{0}   ' dwSlewV1FilterCnt, 1st slew filter counter for pre-emptive stop", _
                dwSlewV1FilterCnt)
            sw.WriteLine("{0}   ' dwSlewV2FilterCnt, 2nd slew filter counter for pre-emptive stop", _
                dwSlewV2FilterCnt)
            sw.WriteLine("{0}   ' dwSafetyEn, 1 = safety system is enabled", dwSafetyEn)
            sw.WriteLine("{0}   ' dwRadMethod, 1 = radius rated capacity method", dwRadMethod)
            sw.WriteLine("{0}   ' dwPreStopSlewEn off/on", dwPreStopSlewEn)
            ' TandemLiftInterface.Instance supplies one shared object. CInt turns its Boolean into
            ' -1 for True and 0 for False, the encoding the label states, instead of the True or
            ' False text that {0} gives for an unconverted Boolean.
            sw.WriteLine("{0}   ' dwTandLift tandem type flags -1=true,0=false", _
                         CInt(TandemLiftInterface.Instance.InTandemLift))
            sw.WriteLine("{0}   ' dwCFilterCnt, cant/grad filter counter", dwCGFilterCnt)
            sw.WriteLine("{0}   ' dwHeightSlow, Height Limit Slow Down Offset", _
                         dwHeightSlow)
            sw.WriteLine("{0}   ' dwWallSlow, Wall Limit Slow Down Offset", _
                         dwWallSlow)
            sw.WriteLine("{0}   ' dwSlewSlow, Slew Limit Slow Down Offset", _
                dwSlewSlow)
            sw.WriteLine("{0}   ' dwHeightDefMax, default power up height limit for safety system", _
                         dwHeightDefMax)
            sw.WriteLine("{0}   ' dwCalcBStabEn, Calculated backstab enabled", dwCalcBStabEn)
            sw.WriteLine("{0}   ' dwBStabDutyPerCent, Calculated backstab minimum front loading %", _
                         dwBStabDutyPerCent)
            ' Height and nose-wall stop margins are in millimetres and the slew margin is in
            ' degrees. The side/rear wall margin is written much later, as dwWallMarSide.
            sw.WriteLine("{0}   ' dwHeightMar, Height Limit Stop margin mm", dwHeightMar)
            sw.WriteLine("{0}   ' dwWallMarNose, Nose Wall Limit Stop margin mm", dwWallMarNose)
            ' The degree sign in this and later labels is encoded by the UTF-8 writer as more than
            ' one byte, so the file's byte length differs from its character count on those lines.
            sw.WriteLine("{0}   ' dwSlewMar, Slew Limit stop margin°", dwSlewMar)
            sw.WriteLine("{0}   ' dwPreSlowEn  off/on", dwPreSlowEn)
            sw.WriteLine("{0}   ' dwWallAngleEn, 1 = Use slow angle margin for walls", _
                dwWallAngleEn)
            sw.WriteLine("{0}   ' dwSafetyAngles, 1 = check boom angles only at speed", _
                dwSafetyAngles)
            sw.WriteLine("{0}   ' dblAngleMisLim, angle mismatch limit at speed°", _
                dblAngleMisLim)
            sw.WriteLine("{0}   ' dwAutoCWt,move any counterweight automatically off/on", dwAutoCWt)
            sw.WriteLine("{0}   ' dwCWtOutLt,moving CWt out stable RCI threshold %", dwCWtOutLt)
            sw.WriteLine("{0}   ' dwCWtInLt, moving CWt in stable RCI threshold %", dwCWtInLt)
            sw.WriteLine("{0}   ' dwCWtInUSLt, moving CWt in backstab RCI threshold %", dwCWtInUSLt)
            sw.WriteLine("{0}   ' dblCWtMisLim, counterweight mismatch limit mm", dblCWtMisLim)
            sw.WriteLine("{0}   ' dwHeightDefEn, default height limit enable", dwDefHgtEn)
            sw.WriteLine("{0}   ' dwSafetyLimits, enable safety only with limits set", _
                dwSafetyLimits)
            sw.WriteLine("{0}   ' dwTraceEn, enable tracelogging", dwTraceEn)
            sw.WriteLine("{0}   ' dwDriverIdEn, enable driver id", dwDriverIdEn)
            sw.WriteLine("{0}   ' dblMaxSpd, maximum in gauge speed in mph", dblMaxSpd)
            sw.WriteLine("{0}   ' dblTravSpd, maximum out of gauge travel speed in mph", _
                dblTravSpd)
            sw.WriteLine("{0}   ' dwSpeedKph 1=main display speed is in km/h", dwSpeedKph)
            sw.WriteLine("{0}   ' dwDriveRdAxLkdEn 1=enable drive in road axle locked", _
                dwDriveRdAxLkdEn)
            sw.WriteLine("{0}   ' dwStabEntry, ft rt stab entry angle°", dwStabEntry)
            sw.WriteLine("{0}   ' dwStabExit, ft rt stab exit angle°", dwStabExit)
            sw.WriteLine("{0}   ' dblStopSpd, stop speed threshold mph", dblStopSpd)
            sw.WriteLine("{0}   ' dwSuperDuty, super overload duty %", dwSuperDuty)
            sw.WriteLine("{0}   ' dwNightMode, 1 = night brightness", dwNightMode)
            ' The labels give 10 to 100 as the brightness range, but nothing here clamps the
            ' values, so whatever the variables hold is written unchanged.
            sw.WriteLine("{0}   ' dwNightBright, night brightness 10 to 100", dwNightBright)
            sw.WriteLine("{0}   ' dwDayBright, day brightness 10 to 100", dwDayBright)
            sw.WriteLine("{0}   ' dwRatedMaxOn, 1 = max allowable BP rated capacity on", _
                dwRatedMaxOn)
            sw.WriteLine("{0}   ' dblRatedMax, max allowable BP rated capacity", dblRatedMax)
            sw.WriteLine("{0}   ' dw500KgOn, 1=enable 500kg margin", dw500KgOn)
            sw.WriteLine("{0}   ' dwDutyLoRlUlkd, duty percent low rail unlocked", _
                dwDutyLoRlUlkd)
            sw.WriteLine("{0}   ' dwDutyLoRlLkd1W, duty percent low rail locked 1 wheel tip", _
                dwDutyLoRlLkd1W)
            sw.WriteLine("{0}   ' dwDutyLoRlLkd2W, duty percent low rail locked 2 wheel tip", _
                dwDutyLoRlLkd2W)
            sw.WriteLine("{0}   ' dwDualHydLimOn, 1=enable dual hyd lim", dwDualHydLimOn)
            sw.WriteLine("{0}   ' dwDualReducerOn, 1=enable dual lock/unlock reducer", _
                dwDualReducerOn)
            sw.WriteLine("{0}   ' dwSFilterCnt, speed filter count", dwSFilterCnt)
            sw.WriteLine("{0}   ' dwKSwitchAlarm, 1=sounder 1 at keyswitch override", _
                dwKSwitchAlarm)
            ' dwHookConfig is a bit set, as the label describes: 0 means BP only, and a value of 5
            ' has bits 0 and 2 set, so ALP and JIBLP are available. dwHookOn on the next line is a
            ' single selection code, not a bit set.
            sw.WriteLine("{0}   ' dwHookConfig, hook options 0 BP only, bit 0 ALP, bit 1 QH, bit 2 JIBLP", _
                dwHookConfig)
            sw.WriteLine("{0}   ' dwHookOn, hook selected 0 BP, 1 ALP1, 2 QH, 3 JIBLP, 4 ALP2", _
                dwHookOn)
            sw.WriteLine("{0}   ' dblExtendedJibMax, extended jib max allowable rated capacity", _
                dblExtendedJibMax)
            sw.WriteLine("{0}   ' dwCabProtEn, 1=cab protection radius enabled", dwCabProtEn)
            sw.WriteLine("{0}   ' dwCabRadius, cab protection radius in mm", dwCabRadius)
            sw.WriteLine("{0}   ' dwDutyPerCentStab, stabiliser duty percent", _
                dwDutyPerCentStab)
            sw.WriteLine("{0}   ' dwExactTails, exact tail calculations for motion cuts", _
                dwExactTails)
            sw.WriteLine("{0}   ' dwAutoEntry, auto lock right front entry angle°", _
                dwAutoLockSlew)
            sw.WriteLine("{0}   ' dblCGMisLim, cant grad mismatch limit°", dblCGMisLim)
            sw.WriteLine("{0}   ' dwBothSlow, 1=slow onto and off limits", dwBothSlow)
            sw.WriteLine("{0}   ' dwRepeatsFlt, no of repeats to mismatch/fast fault(0)", _
                dwRepeatsFlt)
            sw.WriteLine("{0}   ' dblSlewRelHold, slew brake hold off time(secs)", _
                dblSlewRelHold)
            sw.WriteLine("{0}   ' dwDigBtnDisOpt, 1=disable dig btn at f'mans kswitch lkd", _
                dwDigBtnDisOpt)
            ' This line carries only a label and no value, but it still takes a line, so every
            ' setting below sits one line later than it would without it.
            sw.WriteLine("' Hook point maximum capacities")
            ' Rated capacities for hook points follow, mostly as value-then-flag pairs. The
            ' extended jib capacity was written earlier, before the header line, and its on flag
            ' comes here after the retracted capacity.
            sw.WriteLine("{0}   ' dblRetractedJibMax, retracted jib max allowable rated capacity", _
                dblRetractedJibMax)
            sw.WriteLine("{0}   ' dwExtendedJibMaxOn, 1 = extended max applies", dwExtendedJibMaxOn)
            sw.WriteLine("{0}   ' dwRetractedJibMaxOn, 1 = retracted max applies", dwRetractedJibMaxOn)
            sw.WriteLine("{0}   ' dblALP1RatedMax, ALP1 max allowable rated capacity", dblALP1RatedMax)
            sw.WriteLine("{0}   ' dwALP1RatedMaxOn, 1 = ALP1 rated max applies", dwALP1RatedMaxOn)
            sw.WriteLine("{0}   ' dblQHRatedMax, QH max allowable rated capacity", dblQHRatedMax)
            sw.WriteLine("{0}   ' dwQHRatedMaxOn, 1 = QH max applies", dwQHRatedMaxOn)
            sw.WriteLine("{0}   ' dwLangOpt, 0=english >0 =foreign ", dwLangOpt)
            sw.WriteLine("{0}   ' dwLocOpt, 0=UK >0 =foreign", dwLocOpt)
            sw.WriteLine("{0}   ' dwWallMarSide, Wall Limit Side/Rear Stop margin mm", dwWallMarSide)
            ' The second release margin and load threshold pair, with its ALT counterpart, is
            ' written here, well after the first pair (dwStubMargin1, dblLoadLim1), so the two
            ' halves of each set are not adjacent in the file.
            sw.WriteLine("{0}   ' dwStubMargin2, stub angle backwards release 2 margin", dwStubMargin2)
            sw.WriteLine("{0}   ' dblLoadLim2, backwards stability load 2 threshold", dblLoadLim2)
            sw.WriteLine("{0}   ' dwStubMarginAL2, stub angle backwards release 2 margin ALT", dwStubMarginAL2)
            sw.WriteLine("{0}   ' dblLoadLimAL2, backwards stability load 2 threshold ALT", dblLoadLimAL2)
            ' The Lck group writes eight values in this order: margin 1, margin 2, slew lower,
            ' slew upper, then cant values 1 to 4. The ALLck group right after it uses the same
            ' order.
            sw.WriteLine("{0}   ' dwStubMargin1Lck, stub angle backwards release margin 1 axles locked", dwStubMargin1Lck)
            sw.WriteLine("{0}   ' dwStubMargin2Lck, stub angle backwards release margin 2 axles locked", dwStubMargin2Lck)
            sw.WriteLine("{0}   ' dwSlewM4StubPLck, slew lower range limit axles locked", dwSlewM4StubPLck)
            sw.WriteLine("{0}   ' dwSlewP4StubPLck, slew upper range limit axles locked", dwSlewP4StubPLck)
            sw.WriteLine("{0}   ' dbCant4Stub1Lck, Stub up cant above axles locked", dbCant4Stub1Lck)
            sw.WriteLine("{0}   ' dbCant4Stub2Lck, Stub up cant below axles locked", dbCant4Stub2Lck)
            sw.WriteLine("{0}   ' dbCant4Stub3Lck, Stub dn cant below axles locked", dbCant4Stub3Lck)
            sw.WriteLine("{0}   ' dbCant4Stub4Lck, Stub dn cant above axles locked", dbCant4Stub4Lck)
            sw.WriteLine("{0}   ' dwStubMargin1ALLck, stub angle backwards release margin 1 axles locked", dwStubMargin1ALLck)
            sw.WriteLine("{0}   ' dwStubMargin2ALLck, stub angle backwards release margin 2 axles locked", dwStubMargin2ALLck)
            sw.WriteLine("{0}   ' dwSlewM4StubPALLck, slew lower range limit axles locked", dwSlewM4StubPALLck)
            sw.WriteLine("{0}   ' dwSlewP4StubPALLck, slew upper range limit axles locked", dwSlewP4StubPALLck)
            sw.WriteLine("{0}   ' dbCant4Stub1ALLck, Stub up cant above axles locked", dbCant4Stub1ALLck)
            sw.WriteLine("{0}   ' dbCant4Stub2ALLck, Stub up cant below axles locked", dbCant4Stub2ALLck)
            sw.WriteLine("{0}   ' dbCant4Stub3ALLck, Stub dn cant below axles locked", dbCant4Stub3ALLck)
            sw.WriteLine("{0}   ' dbCant4Stub4ALLck, Stub dn cant above axles locked", dbCant4Stub4ALLck)
            ' The LOH option flag comes directly before the capacity it governs, and both are
            ' written whatever the flag holds, so the capacity is kept even while the option is
            ' off.
            sw.WriteLine("{0}   ' dwLohDutyChangeRatedMaxOn, option to disallow dig mode if LOH exceeds user value", dwLohDutyChangeRatedMaxOn)
            sw.WriteLine("{0}   ' dblLohDutyChangeRatedMax , If option is set, this is max LOH which allows switch to dig mode", _
                         dblLohDutyChangeRatedMax)
            sw.WriteLine("{0}   ' dwDipperUndercutProtEn, 1 = prevent risk of dipper swinging back if no halt burst valve ", dwDipperUndercutProtEn)
            ' Any fractional part is rounded by CInt to the nearest whole number, with halves
            ' going to the even neighbour, so 1435.5 is written as 1436 and 1434.5 as 1434. This
            ' label gives a description only, not the variable name that most other lines carry.
            sw.WriteLine("{0}   'Rail Gauge in mm", CInt(dwGauge))
            ' The label is joined from two literals with &, so it still ends up on one output line
            ' after the value.
            sw.WriteLine("{0}   ' dwCountDown, the seconds of countdown that the machine must be still before a mismatch " & _
                         "check with space guard default(0)", dwCountDown)
            sw.WriteLine("{0}   ' dwAutoBrightnessOn, Stores value of AutoBrightness checkbox,", _
                         dwAutoBrightnessOn)
            sw.WriteLine("{0}   ' dwSystemErrorsOn, controls whether system errors are reported,", _
                         dwSystemErrorsOn)
            ' Seven analog input records follow, each written as the same six fields in the same
            ' order: allocation flag, channel, maximum, minimum, gain, then offset in bits.
            ' IsAllocated and Channel go through CInt, so a Boolean flag is saved as -1 or 0 and
            ' the channel as a plain number. AnalogInputChannels is indexed by AnalogInputId
            ' members, so the order of records in the file is set by these statements, not by the
            ' order of the enumeration.
            sw.WriteLine("{0}   ' AnalogInputChannels(BucketPressure).IsAllocated", _
                         CInt(AnalogInputChannels(AnalogInputId.BucketPressure).IsAllocated))
            sw.WriteLine("{0}   ' AnalogInputChannels(BucketPressure).Channel", _
                         CInt(AnalogInputChannels(AnalogInputId.BucketPressure).Channel))
            sw.WriteLine("{0}   ' AnalogInputChannels(BucketPressure).MaxPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.BucketPressure).MaxPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(BucketPressure).MinPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.BucketPressure).MinPressureOrLength)
            ' Gain and OffsetNumberOfBits are written without conversion, so their text is their
            ' types' default formatting under the current culture.
            sw.WriteLine("{0}   ' AnalogInputChannels(BucketPressure).Gain", AnalogInputChannels(AnalogInputId.BucketPressure).Gain)
            sw.WriteLine("{0}   ' AnalogInputChannels(BucketPressure).OffsetNumberOfBits", AnalogInputChannels(AnalogInputId.BucketPressure).OffsetNumberOfBits)

            ' The dipper, jib and counterweight channels each come as a main record followed by
            ' its safety record, with only the AnalogInputId index changing between them.
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperMain).IsAllocated", _
                         CInt(AnalogInputChannels(AnalogInputId.DipperMain).IsAllocated))
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperMain).Channel", _
                         CInt(AnalogInputChannels(AnalogInputId.DipperMain).Channel))
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperMain).MaxPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.DipperMain).MaxPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperMain).MinPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.DipperMain).MinPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperMain).Gain", AnalogInputChannels(AnalogInputId.DipperMain).Gain)
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperMain).OffsetNumberOfBits", AnalogInputChannels(AnalogInputId.DipperMain).OffsetNumberOfBits)

            sw.WriteLine("{0}   ' AnalogInputChannels(DipperSafety).IsAllocated", _
                         CInt(AnalogInputChannels(AnalogInputId.DipperSafety).IsAllocated))
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperSafety).Channel", _
                         CInt(AnalogInputChannels(AnalogInputId.DipperSafety).Channel))
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperSafety).MaxPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.DipperSafety).MaxPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperSafety).MinPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.DipperSafety).MinPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperSafety).Gain", AnalogInputChannels(AnalogInputId.DipperSafety).Gain)
            sw.WriteLine("{0}   ' AnalogInputChannels(DipperSafety).OffsetNumberOfBits", AnalogInputChannels(AnalogInputId.DipperSafety).OffsetNumberOfBits)

            sw.WriteLine("{0}   ' AnalogInputChannels(JibMain).IsAllocated", _
                         CInt(AnalogInputChannels(AnalogInputId.JibMain).IsAllocated))
            sw.WriteLine("{0}   ' AnalogInputChannels(JibMain).Channel", _
                         CInt(AnalogInputChannels(AnalogInputId.JibMain).Channel))
            sw.WriteLine("{0}   ' AnalogInputChannels(JibMain).MaxPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.JibMain).MaxPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(JibMain).MinPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.JibMain).MinPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(JibMain).Gain", AnalogInputChannels(AnalogInputId.JibMain).Gain)
            sw.WriteLine("{0}   ' AnalogInputChannels(JibMain).OffsetNumberOfBits", AnalogInputChannels(AnalogInputId.JibMain).OffsetNumberOfBits)

            sw.WriteLine("{0}   ' AnalogInputChannels(JibSafety).IsAllocated", _
                         CInt(AnalogInputChannels(AnalogInputId.JibSafety).IsAllocated))
            sw.WriteLine("{0}   ' AnalogInputChannels(JibSafety).Channel", _
                         CInt(AnalogInputChannels(AnalogInputId.JibSafety).Channel))
            sw.WriteLine("{0}   ' AnalogInputChannels(JibSafety).MaxPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.JibSafety).MaxPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(JibSafety).MinPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.JibSafety).MinPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(JibSafety).Gain", AnalogInputChannels(AnalogInputId.JibSafety).Gain)
            sw.WriteLine("{0}   ' AnalogInputChannels(JibSafety).OffsetNumberOfBits", AnalogInputChannels(AnalogInputId.JibSafety).OffsetNumberOfBits)

            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightMain).IsAllocated", _
                         CInt(AnalogInputChannels(AnalogInputId.CounterWeightMain).IsAllocated))
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightMain).Channel", _
                         CInt(AnalogInputChannels(AnalogInputId.CounterWeightMain).Channel))
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightMain).MaxPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.CounterWeightMain).MaxPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightMain).MinPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.CounterWeightMain).MinPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightMain).Gain", AnalogInputChannels(AnalogInputId.CounterWeightMain).Gain)
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightMain).OffsetNumberOfBits", AnalogInputChannels(AnalogInputId.CounterWeightMain).OffsetNumberOfBits)

            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightSafety).IsAllocated", _
                         CInt(AnalogInputChannels(AnalogInputId.CounterWeightSafety).IsAllocated))
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightSafety).Channel", _
                         CInt(AnalogInputChannels(AnalogInputId.CounterWeightSafety).Channel))
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightSafety).MaxPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.CounterWeightSafety).MaxPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightSafety).MinPressureOrLength", _
                         AnalogInputChannels(AnalogInputId.CounterWeightSafety).MinPressureOrLength)
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightSafety).Gain", AnalogInputChannels(AnalogInputId.CounterWeightSafety).Gain)
            sw.WriteLine("{0}   ' AnalogInputChannels(CounterWeightSafety).OffsetNumberOfBits", AnalogInputChannels(AnalogInputId.CounterWeightSafety).OffsetNumberOfBits)

            ' The dipper capacities are written retracted before extended, but their on flags are
            ' written extended before retracted.
            sw.WriteLine("{0}   ' dblRetractedDipMax, retracted dipper max allowable rated capacity", dblRetractedDipMax)
            sw.WriteLine("{0}   ' dblExtendedDipMax, extended dip max allowable rated capacity", dblExtendedDipMax)
            sw.WriteLine("{0}   ' dwExtendedDipMaxOn, 1 = extended max applies", dwExtendedDipMaxOn)
            sw.WriteLine("{0}   ' dwRetractedDipMaxOn, 1 = retracted max applies", dwRetractedDipMaxOn)
            ' The fixed jib, ALP2 and alternative-dipper ALP capacities each come as a value
            ' followed directly by its on flag.
            sw.WriteLine("{0}   ' dblFixedJibMax, fixed jib max allowable rated capacity", dblFixedJibMax)
            sw.WriteLine("{0}   ' dwRFixedJibMaxOn, 1 = retracted max applies", dwFixedJibMaxOn)
            sw.WriteLine("{0}   ' dblALP2RatedMax, ALP2 max allowable rated capacity", dblALP2RatedMax)
            sw.WriteLine("{0}   ' dwALP2RatedMaxOn, 1 = ALP2 rated max applies", dwALP2RatedMaxOn)
            sw.WriteLine("{0}   ' dblAltDipperALP1RatedMax, AltDipper ALP1 max allowable rated capacity", dblAltDipperALP1RatedMax)
            sw.WriteLine("{0}   ' dwAltDipperALP1RatedMaxOn, 1 = AltDipperALP1 rated max applies", dwAltDipperALP1RatedMaxOn)
            sw.WriteLine("{0}   ' dblAltDipperALP2RatedMax, AltDipper ALP2 max allowable rated capacity", dblAltDipperALP2RatedMax)
            sw.WriteLine("{0}   ' dwAltDipperALP2RatedMaxOn, 1 = AltDipperALP2 rated max applies", dwAltDipperALP2RatedMaxOn)
            sw.WriteLine("{0}   ' dwTrackTwistProtectionOn,  1=option to monitor the track twist", dwTrackTwistProtectionOn)
            sw.WriteLine("{0}   ' dwLoadOnHookProtectionOn, 1=option to monitor Load and cut tracktwistfast", dwLoadOnHookProtectionOn)
            sw.WriteLine("{0}   ' dwMaxCantProtectionOn, 1=option to monitor Max Cant and cut tracktwistfast", dwMaxCantProtectionOn)
            sw.WriteLine("{0}   ' dwMaxGradProtectionOn, 1=option to monitor Max Grad and cut tracktwistfast", dwMaxGradProtectionOn)
            sw.WriteLine("{0}   ' dwTurretStowedLockingPin, 1=option to monitor the turret locking", dwTurretStowedLockingPin)
            sw.WriteLine("{0}   ' dwTurretSlewPositionWarning, 1=option to warn slew position limits", dwTurretSlewPositionWarning)
            ' FrontRearInversion is read through the type name CantGradAngleSensor, so it is a
            ' Shared member with one value for all sensors of that type. It is written once here
            ' and not again in the rear sensor lines.
            sw.WriteLine("{0}   ' FrontTrackTwistCantGradAngleSensor.FrontRearInversion, classwide", CInt(CantGradAngleSensor.FrontRearInversion))
            ' The forward sensor's Boolean flags go through CInt and are saved as -1 or 0, while
            ' its calibration offsets and filter counter are written without conversion.
            sw.WriteLine("{0}   ' FrontTrackTwistCantGradAngleSensor.CantGradSwapped", CInt(ForwardTrackTwistCantGradAngleSensor.CantGradSwapped))
            sw.WriteLine("{0}   ' FrontTrackTwistCantGradAngleSensor.CantInverted", CInt(ForwardTrackTwistCantGradAngleSensor.CantInverted))
            sw.WriteLine("{0}   ' FrontTrackTwistCantGradAngleSensor.GradInverted", CInt(ForwardTrackTwistCantGradAngleSensor.GradInverted))
            sw.WriteLine("{0}   ' FrontTrackTwistCantGradAngleSensor.CantCalibrationOffset", ForwardTrackTwistCantGradAngleSensor.CantCalibrationOffset)
            sw.WriteLine("{0}   ' FrontTrackTwistCantGradAngleSensor.GradCalibrationOffset", ForwardTrackTwistCantGradAngleSensor.GradCalibrationOffset)
            sw.WriteLine("{0}   ' FrontTrackTwistCantGradAngleSensor.FilterCounter", ForwardTrackTwistCantGradAngleSensor.FilterCounter)
            ' The rear sensor writes the same six instance fields in the same order as the forward
            ' sensor, without the Shared inversion flag.
            sw.WriteLine("{0}   ' RearTrackTwistCantGradAngleSensor.CantGradSwapped", CInt(RearTrackTwistCantGradAngleSensor.CantGradSwapped))
            sw.WriteLine("{0}   ' RearTrackTwistCantGradAngleSensor.CantInverted", CInt(RearTrackTwistCantGradAngleSensor.CantInverted))
            sw.WriteLine("{0}   ' RearTrackTwistCantGradAngleSensor.GradInverted", CInt(RearTrackTwistCantGradAngleSensor.GradInverted))
            sw.WriteLine("{0}   ' RearTrackTwistCantGradAngleSensor.CantCalibrationOffset", RearTrackTwistCantGradAngleSensor.CantCalibrationOffset)
            sw.WriteLine("{0}   ' FrontTrackTwistCantGradAngleSensor.GradCalibrationOffset", RearTrackTwistCantGradAngleSensor.GradCalibrationOffset)
            sw.WriteLine("{0}   ' RearTrackTwistCantGradAngleSensor.FilterCounter", RearTrackTwistCantGradAngleSensor.FilterCounter)
            ' These track-twist values carry only their variable names as labels, so the file
            ' records no units for them.
            sw.WriteLine("{0}   ' dwTrackTwistWheelbasemm", dwTrackTwistWheelbasemm)
            sw.WriteLine("{0}   ' dblMaxTwistDeg", dblMaxTwistDeg)
            sw.WriteLine("{0}   ' dblFrontDiffDeg", dblFrontDiffDeg)
            sw.WriteLine("{0}   ' dblRearDiffDeg", dblRearDiffDeg)
            sw.WriteLine("{0}   ' dwTrackTwistFastMinPeriod", dwTrackTwistFastMinPeriod)
            sw.WriteLine("{0}   ' dblMaxLoadTrackTwist", dblMaxLoadTrackTwist)
            sw.WriteLine("{0}   ' dblMaxCantTrackTwist", dblMaxCantTrackTwist)
            sw.WriteLine("{0}   ' dblMaxGradTrackTwist", dblMaxGradTrackTwist)
            ' TurretStowedLimits and TurretWarningLimits are indexed by Sector. Stowed limits come
            ' before warning limits, front sector before rear, and CCW before CW within each
            ' sector, giving eight lines.
            sw.WriteLine("{0}   ' TurretStowedLimits(Sector.Front).CCW", TurretStowedLimits(Sector.Front).CCW)
            sw.WriteLine("{0}   ' TurretStowedLimits(Sector.Front).CW", TurretStowedLimits(Sector.Front).CW)
            sw.WriteLine("{0}   ' TurretStowedLimits(Sector.Rear).CCW", TurretStowedLimits(Sector.Rear).CCW)
            sw.WriteLine("{0}   ' TurretStowedLimits(Sector.Rear).CW", TurretStowedLimits(Sector.Rear).CW)
            sw.WriteLine("{0}   ' TurretWarningLimits(Sector.Front).CCW", TurretWarningLimits(Sector.Front).CCW)
            sw.WriteLine("{0}   ' TurretWarningLimits(Sector.Front).CW", TurretWarningLimits(Sector.Front).CW)
            sw.WriteLine("{0}   ' TurretWarningLimits(Sector.Rear).CCW", TurretWarningLimits(Sector.Rear).CCW)
            sw.WriteLine("{0}   ' TurretWarningLimits(Sector.Rear).CW", TurretWarningLimits(Sector.Rear).CW)
            sw.WriteLine("{0}   ' dwTravelSpeedLimit", dwTravelSpeedLimit)
            ' CInt makes the line hold a number. If dwSpeedUnit is an enumeration, formatting it
            ' through {0} without CInt would write its member name instead.
            sw.WriteLine("{0}   ' dwSpeedUnit", CInt(dwSpeedUnit))
            sw.WriteLine("{0}   ' dwDualReducerOnRoad, 1=enable dual lock/unlock reducer", _
                         dwDualReducerOnRoad)
            sw.WriteLine("{0}   'blnSafetyRelayFeedbackEn, 0=False 1=True", CInt(blnSafetyRelayFeedbackEn))
            ' CInt writes the numeric code listed in the label, 0 for FourCorners and 1 for
            ' TwoCorners, instead of the member name that formatting an enumeration with {0} would
            ' produce.
            sw.WriteLine("{0}   'eStabiliserType, FourCorners = 0  TwoCorners = 1", CInt(eStabiliserType))
            ' The rear-unlocked and front-unlocked groups each write eight values in the same
            ' order as the Lck groups above: two margins, slew lower and upper, then cant values 1
            ' to 4. The Alt groups that follow repeat rear then front in the same sequence.
            sw.WriteLine("{0}   ' dwStubMargin1RearUnlckd, stub angle backwards release margin 1 axles locked", dwStubMargin1RearUnlckd)
            sw.WriteLine("{0}   ' dwStubMargin2RearUnlckd, stub angle backwards release margin 2 axles locked", dwStubMargin2RearUnlckd)
            sw.WriteLine("{0}   ' dwSlewM4StubPRearUnlckd, slew lower range limit axles locked", dwSlewM4StubPRearUnlckd)
            sw.WriteLine("{0}   ' dwSlewP4StubPRearUnlckd, slew upper range limit axles locked", dwSlewP4StubPRearUnlckd)
            sw.WriteLine("{0}   ' dbCant4Stub1RearUnlckd, Stub up cant above axles locked", dbCant4Stub1RearUnlckd)
            sw.WriteLine("{0}   ' dbCant4Stub2RearUnlckd, Stub up cant below axles locked", dbCant4Stub2RearUnlckd)
            sw.WriteLine("{0}   ' dbCant4Stub3RearUnlckd, Stub dn cant below axles locked", dbCant4Stub3RearUnlckd)
            sw.WriteLine("{0}   ' dbCant4Stub4RearUnlckd, Stub dn cant above axles locked", dbCant4Stub4RearUnlckd)
            sw.WriteLine("{0}   ' dwStubMargin1FrontUnlckd, stub angle backwards release margin 1 axles locked", dwStubMargin1FrontUnlckd)
            sw.WriteLine("{0}   ' dwStubMargin2FrontUnlckd, stub angle backwards release margin 2 axles locked", dwStubMargin2FrontUnlckd)
            sw.WriteLine("{0}   ' dwSlewM4StubPFrontUnlckd, slew lower range limit axles locked", dwSlewM4StubPFrontUnlckd)
            sw.WriteLine("{0}   ' dwSlewP4StubPFrontUnlckd, slew upper range limit axles locked", dwSlewP4StubPFrontUnlckd)
            sw.WriteLine("{0}   ' dbCant4Stub1FrontUnlckd, Stub up cant above axles locked", dbCant4Stub1FrontUnlckd)
            sw.WriteLine("{0}   ' dbCant4Stub2FrontUnlckd, Stub up cant below axles locked", dbCant4Stub2FrontUnlckd)
            sw.WriteLine("{0}   ' dbCant4Stub3FrontUnlckd, Stub dn cant below axles locked", dbCant4Stub3FrontUnlckd)
            sw.WriteLine("{0}   ' dbCant4Stub4FrontUnlckd, Stub dn cant above axles locked", dbCant4Stub4FrontUnlckd)

            sw.WriteLine("{0}   ' dwStubMargin1RearUnlckdAlt, stub angle backwards release margin 1 axles locked", dwStubMargin1RearUnlckdAlt)
            sw.WriteLine("{0}   ' dwStubMargin2RearUnlckdAlt, stub angle backwards release margin 2 axles locked", dwStubMargin2RearUnlckdAlt)
            sw.WriteLine("{0}   ' dwSlewM4StubPRearUnlckdAlt, slew lower range limit axles locked", dwSlewM4StubPRearUnlckdAlt)
            sw.WriteLine("{0}   ' dwSlewP4StubPRearUnlckdAlt, slew upper range limit axles locked", dwSlewP4StubPRearUnlckdAlt)
            sw.WriteLine("{0}   ' dbCant4Stub1RearUnlckdAlt, Stub up cant above axles locked", dbCant4Stub1RearUnlckdAlt)
            sw.WriteLine("{0}   ' dbCant4Stub2RearUnlckdAlt, Stub up cant below axles locked", dbCant4Stub2RearUnlckdAlt)
            sw.WriteLine("{0}   ' dbCant4Stub3RearUnlckdAlt, Stub dn cant below axles locked", dbCant4Stub3RearUnlckdAlt)
            sw.WriteLine("{0}   ' dbCant4Stub4RearUnlckdAlt, Stub dn cant above axles locked", dbCant4Stub4RearUnlckdAlt)
            sw.WriteLine("{0}   ' dwStubMargin1FrontUnlckdAlt, stub angle backwards release margin 1 axles locked", dwStubMargin1FrontUnlckdAlt)
            sw.WriteLine("{0}   ' dwStubMargin2FrontUnlckdAlt, stub angle backwards release margin 2 axles locked", dwStubMargin2FrontUnlckdAlt)
            sw.WriteLine("{0}   ' dwSlewM4StubPFrontUnlckdAlt, slew lower range limit axles locked", dwSlewM4StubPFrontUnlckdAlt)
            sw.WriteLine("{0}   ' dwSlewP4StubPFrontUnlckdAlt, slew upper range limit axles locked", dwSlewP4StubPFrontUnlckdAlt)
            sw.WriteLine("{0}   ' dbCant4Stub1FrontUnlckdAlt, Stub up cant above axles locked", dbCant4Stub1FrontUnlckdAlt)
            sw.WriteLine("{0}   ' dbCant4Stub2FrontUnlckdAlt, Stub up cant below axles locked", dbCant4Stub2FrontUnlckdAlt)
            sw.WriteLine("{0}   ' dbCant4Stub3FrontUnlckdAlt, Stub dn cant below axles locked", dbCant4Stub3FrontUnlckdAlt)
            sw.WriteLine("{0}   ' dbCant4Stub4FrontUnlckdAlt, Stub dn cant above axles locked", dbCant4Stub4FrontUnlckdAlt)

            ' BackStabilitiesStandard is an array of records indexed by BackStabilityIndex. The
            ' four stub limits are elements of each record's dblLimits array, indexed by
            ' BackStabilityPosition, while the cant, slew, margin and load values are separate
            ' fields. Within each state the order is StubLimit2, DownCant, StubLimit4, SlewMinus,
            ' SlewPlus, UpCant, StubLimit1, StubMargin1, LoadLimit1, LoadLimit2, StubLimit3,
            ' StubMargin2.
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).StubLimit2, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dblLimits(BackStabilityPosition.StubLimit2))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).DownCant, stub angle limit for cant > 3 degrees ALT", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dwDownCant)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).StubLimit4, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dblLimits(BackStabilityPosition.StubLimit4))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).SlewMinus, slew bstab lower limit ALT", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dwSlewMinus)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).SlewPlus, slew bstab upper limit ALT", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dwSlewPlus)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).UpCant, stub angle limit for cant > 6 degrees ALT", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dwUpCant)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).StubLimit1, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dblLimits(BackStabilityPosition.StubLimit1))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).StubMargin1, stub angle backwards release margin, unused", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dwStubMargin1)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).LoadLimit1, backwards stability load threshold", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dwLoadLimit1)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).LoadLimit2, backwards stability load threshold", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dwLoadLimit2)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).StubLimit3, stub angle limit", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dblLimits(BackStabilityPosition.StubLimit3))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).StubMargin2, stub angle limit", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dwStubMargin2)
            ' ForeMLimit and ExclusionZone are written only for the Unlocked entry of each table.
            ' The Locked and mixed-state entries get twelve lines each, without these two fields.
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).ForeMLimit, backstab exclusion zone", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dwForeMLimit)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(unlocked).ExclusionZone, backstab exclusion zone", BackStabilitiesStandard(BackStabilityIndex.Unlocked).dblExclusionZone)

            ' The Locked entry of the standard table gets the same twelve fields in the same order
            ' as the Unlocked entry above.
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).StubLimit2, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit2))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).DownCant, stub angle limit for cant > 3 degrees ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dwDownCant)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).StubLimit4, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit4))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).SlewMinus, slew bstab lower limit ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dwSlewMinus)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).SlewPlus, slew bstab upper limit ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dwSlewPlus)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).UpCant, stub angle limit for cant > 6 degrees ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dwUpCant)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).StubLimit1, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit1))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).StubMargin1, stub angle backwards release margin ALT unused", BackStabilitiesStandard(BackStabilityIndex.Locked).dwStubMargin1)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).LoadLimit1, backwards stability load threshold ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dwLoadLimit1)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).LoadLimit2, backwards stability load threshold ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dwLoadLimit2)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).StubLimit3, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit3))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(locked).StubMargin2, stub angle limit", BackStabilitiesStandard(BackStabilityIndex.Locked).dwStubMargin2)

            ' BackStabilitiesCwtOut is a second table with the same record layout and index, and
            ' its Unlocked and Locked entries are written in the same form as the standard
            ' table's.
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).StubLimit2, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dblLimits(BackStabilityPosition.StubLimit2))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).DownCant, stub angle limit for cant > 3 degrees ALT", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dwDownCant)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).StubLimit4, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dblLimits(BackStabilityPosition.StubLimit4))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).SlewMinus, slew bstab lower limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dwSlewMinus)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).SlewPlus, slew bstab upper limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dwSlewPlus)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).UpCant, stub angle limit for cant > 6 degrees ALT", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dwUpCant)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).StubLimit1, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dblLimits(BackStabilityPosition.StubLimit1))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).StubMargin1, stub angle backwards release margin, unused", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dwStubMargin1)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).LoadLimit1, backwards stability load threshold", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dwLoadLimit1)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).LoadLimit2, backwards stability load threshold", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dwLoadLimit2)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).StubLimit3, stub angle limit", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dblLimits(BackStabilityPosition.StubLimit3))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).StubMargin2, stub angle limit", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dwStubMargin2)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).ForeMLimit, backstab exclusion zone", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dwForeMLimit)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(unlocked).ExclusionZone, backstab exclusion zone", BackStabilitiesCwtOut(BackStabilityIndex.Unlocked).dblExclusionZone)

            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).StubLimit2, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit2))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).DownCant, stub angle limit for cant > 3 degrees ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dwDownCant)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).StubLimit4, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit4))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).SlewMinus, slew bstab lower limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dwSlewMinus)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).SlewPlus, slew bstab upper limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dwSlewPlus)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).UpCant, stub angle limit for cant > 6 degrees ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dwUpCant)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).StubLimit1, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit1))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).StubMargin1, stub angle backwards release margin ALT unused", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dwStubMargin1)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).LoadLimit1, backwards stability load threshold ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dwLoadLimit1)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).LoadLimit2, backwards stability load threshold ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dwLoadLimit2)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).StubLimit3, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dblLimits(BackStabilityPosition.StubLimit3))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(locked).StubMargin2, stub angle limit", BackStabilitiesCwtOut(BackStabilityIndex.Locked).dwStubMargin2)

            ' The mixed states, front locked with rear unlocked and then the reverse, are written
            ' for the standard table and then for BackStabilitiesCwtOut. Each is twelve lines in
            ' the usual field order.
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).StubLimit2, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dblLimits(BackStabilityPosition.StubLimit2))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).DownCant, stub angle limit for cant > 3 degrees ALT", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dwDownCant)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).StubLimit4, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dblLimits(BackStabilityPosition.StubLimit4))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).SlewMinus, slew bstab lower limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dwSlewMinus)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).SlewPlus, slew bstab upper limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dwSlewPlus)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).UpCant, stub angle limit for cant > 6 degrees ALT", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dwUpCant)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).StubLimit1, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dblLimits(BackStabilityPosition.StubLimit1))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).StubMargin1, stub angle backwards release margin, unused", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dwStubMargin1)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).LoadLimit1, backwards stability load threshold", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dwLoadLimit1)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).LoadLimit2, backwards stability load threshold", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dwLoadLimit2)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).StubLimit3, stub angle limit", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dblLimits(BackStabilityPosition.StubLimit3))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontLockedRearUnlocked).StubMargin2, stub angle limit", BackStabilitiesStandard(BackStabilityIndex.FrontLockedRearUnlocked).dwStubMargin2)

            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).StubLimit2, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dblLimits(BackStabilityPosition.StubLimit2))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).DownCant, stub angle limit for cant > 3 degrees ALT", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dwDownCant)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).StubLimit4, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dblLimits(BackStabilityPosition.StubLimit4))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).SlewMinus, slew bstab lower limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dwSlewMinus)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).SlewPlus, slew bstab upper limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dwSlewPlus)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).UpCant, stub angle limit for cant > 6 degrees ALT", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dwUpCant)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).StubLimit1, stub angle limit ALT", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dblLimits(BackStabilityPosition.StubLimit1))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).StubMargin1, stub angle backwards release margin, unused", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dwStubMargin1)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).LoadLimit1, backwards stability load threshold", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dwLoadLimit1)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).LoadLimit2, backwards stability load threshold", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dwLoadLimit2)
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).StubLimit3, stub angle limit", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dblLimits(BackStabilityPosition.StubLimit3))
            sw.WriteLine("{0}   ' BackStabilitiesStandard(FrontUnlockedRearLocked).StubMargin2, stub angle limit", BackStabilitiesStandard(BackStabilityIndex.FrontUnlockedRearLocked).dwStubMargin2)

            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).StubLimit2, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dblLimits(BackStabilityPosition.StubLimit2))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).DownCant, stub angle limit for cant > 3 degrees ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dwDownCant)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).StubLimit4, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dblLimits(BackStabilityPosition.StubLimit4))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).SlewMinus, slew bstab lower limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dwSlewMinus)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).SlewPlus, slew bstab upper limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dwSlewPlus)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).UpCant, stub angle limit for cant > 6 degrees ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dwUpCant)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).StubLimit1, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dblLimits(BackStabilityPosition.StubLimit1))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).StubMargin1, stub angle backwards release margin, unused", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dwStubMargin1)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).LoadLimit1, backwards stability load threshold", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dwLoadLimit1)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).LoadLimit2, backwards stability load threshold", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dwLoadLimit2)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).StubLimit3, stub angle limit", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dblLimits(BackStabilityPosition.StubLimit3))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontLockedRearUnlocked).StubMargin2, stub angle limit", BackStabilitiesCwtOut(BackStabilityIndex.FrontLockedRearUnlocked).dwStubMargin2)

            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).StubLimit2, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dblLimits(BackStabilityPosition.StubLimit2))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).DownCant, stub angle limit for cant > 3 degrees ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dwDownCant)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).StubLimit4, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dblLimits(BackStabilityPosition.StubLimit4))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).SlewMinus, slew bstab lower limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dwSlewMinus)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).SlewPlus, slew bstab upper limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dwSlewPlus)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).UpCant, stub angle limit for cant > 6 degrees ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dwUpCant)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).StubLimit1, stub angle limit ALT", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dblLimits(BackStabilityPosition.StubLimit1))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).StubMargin1, stub angle backwards release margin, unused", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dwStubMargin1)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).LoadLimit1, backwards stability load threshold", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dwLoadLimit1)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).LoadLimit2, backwards stability load threshold", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dwLoadLimit2)
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).StubLimit3, stub angle limit", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dblLimits(BackStabilityPosition.StubLimit3))
            sw.WriteLine("{0}   ' BackStabilitiesCwtOut(FrontUnlockedRearLocked).StubMargin2, stub angle limit", BackStabilitiesCwtOut(BackStabilityIndex.FrontUnlockedRearLocked).dwStubMargin2)
            ' The start-up enforcement and Bluetooth flags go through CInt, so each is stored as
            ' -1 for True and 0 for False.
            sw.WriteLine("{0}   ' blnEnforceLimitsAtStartup, enforce wall/limit at start-up", CInt(blnEnforceLimitsAtStartup))
            sw.WriteLine("{0}   ' blnTandemSupportsBlueTooth, -1=true,0=false", CInt(blnTandemSupportsBlueTooth))
            sw.WriteLine("{0}   ' dwDutyPerCentUnPairedTandem, duty value", dwDutyPerCentUnPairedTandem)
            sw.WriteLine("{0}   ' dwDutyPerCentPairedTandem, duty value", dwDutyPerCentPairedTandem)
            ' HasRFLink is read from the same shared TandemLiftInterface instance as InTandemLift
            ' and converted to -1 or 0 in the same way.
            sw.WriteLine("{0}   ' HasRFLink tandem tandem has comms capability -1=true,0=false", CInt(TandemLiftInterface.Instance.HasRFLink))
            ' A final empty line ends the text before End Using flushes the writer and closes the
            ' file.
            sw.WriteLine()
        End Using

        ' This call runs only after End Using, so all text has been flushed and the file closed
        ' before it starts. Inside the block it would run while the file was still open for
        ' writing and some text might still be buffered.
        UserFileRead()

        ' The copy is taken after UserFileRead returns, so dwCSumUserFl gets whatever dwCSumUser
        ' holds at that point. Moving this line above the call would capture the value from before
        ' it.
        dwCSumUserFl = dwCSumUser
        ' SumsFileSave runs last, after the file write and the copy, so it sees dwCSumUserFl
        ' already updated. It is skipped whenever anything earlier in the method throws.
        SumsFileSave()
    End Sub
End Module
