''' <summary>
''' Holds the operator-facing texts as public string fields with English defaults, and LangFileRead
''' swaps them for translations read from a language text file. LangFileRead picks the file through
''' LangText(dwLangOpt), opens it into the shared reader OurFileStreamRead, checks the format and
''' language versions, then calls getvar once per field with its lookup key. getvar asks getval,
''' which reads the file line by line, wraps to the start once, and returns the text before the '***
''' marker on the matching line. A field keeps its current value when its key is missing or its text
''' is blank, so the defaults act as fallback. getval works only while LangFileRead has the reader
''' open, and it relies on the dwLineNo and dwFoundNo counters.
''' </summary>
Module Messages

#Region "Messages"
#Region "Messages published on website"

    ''' <summary>
    ''' LangFileRead clears this first. It stays empty when no language is selected, when LangText
    ''' or the file lookup fails, and when the file has no dsLanguage entry. When it is loaded, the
    ''' text after its first space is parsed as a number and checked against 9.19, so the entry is
    ''' expected to hold a name, a space, then the version.
    ''' </summary>
    Public dsLanguage As String = "" 'for version checking
    ''' <summary>
    ''' Each field below starts with its English text. LangFileRead overwrites a field only when
    ''' getval finds its key and the text is not blank after trailing tabs and spaces are trimmed.
    ''' Otherwise the English default, or the value from an earlier load, stays in place.
    ''' </summary>
    Public dsLEVEL As String = "LEVEL"
    Public dsGradient As String = "Gradient"
    ''' <summary>
    ''' Unlike most fields, the three Z-Boom texts after this one are looked up under keys written
    ''' as readable phrases such as "Z-Boom Left", not under their field names. A language file must
    ''' use those exact phrases, in any letter case.
    ''' </summary>
    Public dsBoomOffset As String = "Boom Offset-Capacity Reduced"
    Public dsZBoomLeft As String = "Z-Boom Left"
    Public dsZBoomRight As String = "Z-Boom Right"
    Public dsZBoomStraight As String = "Z-Boom Straight"
    Public dsTravel As String = "Travel-Capacity Reduced"
    Public dsTandem As String = "Tandem"
    Public dsLIM As String = "LIM"
    Public dsLOAD As String = "LOAD"
    Public dsCant As String = "Cant"
    Public dsSWL As String = "SWL"
    Public dsOK As String = "OK"
    ''' <summary>
    ''' Field initialisers in a module run in declaration order, so this copies the English "OK"
    ''' before any language file is read. Strings are immutable, so when getvar later assigns a new
    ''' string to dsOK, this field still holds the English text. The other _English fields follow
    ''' the same pattern for their own texts.
    ''' </summary>
    Public dsOK_English As String = dsOK
    ''' <summary>
    ''' This has the same default as dsWallWALL, but LangFileRead reads it from its own key,
    ''' "dsHiLoOut", so the two can be translated differently.
    ''' </summary>
    Public dsHiLoOut As String = "|<WALL>|"
    Public dsINOUT As String = "IN/OUT"
    Public dsUnchanged As String = "Unchanged"
    Public dsLOW As String = "LOW"
    Public dsHIGH As String = "HIGH"
    Public dsWallIN As String = ">|IN|<"
    Public dsWallOUT As String = "|<OUT>|"
    Public dsWallWALL As String = "|<WALL>|"
    Public dsHeight As String = "Height"
    Public dsInnerWallON As String = "Inner Wall ON"
    Public dsInnerWallOFF As String = "Inner Wall OFF"
    Public dsIn As String = "In"
    Public dsSLEWLEFT As String = "SLEW LEFT"
    Public dsSLEWRIGHT As String = "SLEW RIGHT"
    Public dsUNSTABLE As String = "UNSTABLE"
    Public dsBP As String = "BP"
    Public dsALP1 As String = "ALP1"
    Public dsALP2 As String = "ALP2"
    Public dsQH As String = "QH"
    ''' <summary>
    ''' The leading space is part of the text. getval keeps everything from the start of the line,
    ''' so a leading space in a translated entry is kept too. Only trailing tabs and spaces are
    ''' removed.
    ''' </summary>
    Public dsTJLP As String = " TJLP"
    Public dsJIBLP As String = " JIBLP"
    Public dsOver As String = "OVER-"
    Public dsRide As String = "RIDE"
    Public dsRidden As String = "RIDDEN"
    Public dsLoggingDigMode As String = "LOGGING DIG MODE"
    Public dsExit As String = "Exit"
    Public dsExit_English As String = dsExit
    Public dsService As String = "Service"
    Public dsSlewAngleOFF As String = "Slew Angle is OFF"
    Public dsVirtualWall As String = "Virtual Wall"
    Public dsHeightLimitOFF As String = "Height Limit is OFF"
    Public dsStubRelease As String = "Stub Release"
    Public dsAlarmTest As String = "Alarm Test"
    Public dsDigRoadOnly As String = "Dig Road Only"
    ''' <summary>
    ''' The trailing space survives only while the English default is in use. The string getvar
    ''' overload trims trailing spaces and tabs from loaded text, so a translation of this, dsSTATUS
    ''' or dsMORE loses its trailing space.
    ''' </summary>
    Public dsRESTRICTIONS As String = "RESTRICTIONS "
    Public dsHeightLimitUnavailable As String = "Height Limit Unavailable"
    Public dsWallLimitUnavailable As String = "Wall Limit Unavailable"
    Public dsSwivelOff As String = "as swivel off centre"
    ''' <summary>
    ''' dsOffsetB and dsOffset share the default "Offset" but are read from separate keys,
    ''' "dsOffsetB" and "dsOffset".
    ''' </summary>
    Public dsOffsetB As String = "Offset"
    Public dsCalculator As String = "Calculator"
    Public dsTandemOFF As String = "Tandem is OFF"
    Public dsGearRelease As String = "Gear Release"
    Public dsDeployRailGear As String = "Deploy Rail Gear"
    Public dsSTATUS As String = "STATUS "
    Public dsForeBoom As String = "Fore Boom"
    Public dsSlew As String = "Slew"
    Public dsFast As String = "Fast"
    Public dsRight As String = "Right"
    Public dsHeightLimit As String = "Height Limit"
    Public dsLeft As String = "Left"
    Public dsSlewLimit As String = "Slew Limit"
    Public dsRSPressure As String = "RS Pressure"
    Public dsStubBoom As String = "Stub Boom"
    Public dsGrad As String = "Grad"
    Public dsDipper As String = "Dipper"
    Public dsFSPressure As String = "FS Pressure"
    Public dsMORE As String = "MORE "
    Public dsErrorAnalysis As String = "Error Analysis"
    Public dsTest As String = "Test"
    Public dsRGIS As String = "RGIS"
    Public dsOutputs As String = "Outputs"
    Public dsRailGearStatus As String = "Rail Gear Status"
    Public dsInputs As String = "Inputs"
    Public dsRearFixed As String = "Rear/Fixed:"
    Public dsFrontPivot As String = "Front/Pivot:"
    Public dsLiftON As String = "Lift is ON"
    Public dsSlewLimitUnavailable As String = "Slew Limit Unavailable"
    Public dsMODESETTING As String = "MODE SETTING - SOFTWARE VERSION"
    Public dsHeightLimitON As String = "Height Limit is ON"
    Public dsReleasing As String = "Releasing"
    Public dsCWtINOUT As String = "CWt IN/OUT"
    Public dsCWtIN As String = "CWt IN"
    Public dsCWtOUT As String = "CWt OUT"
    Public dsExt As String = "Ext"
    Public dsRet As String = " Ret"
    Public dsOffset As String = "Offset"
    Public dsTelejib As String = "Telejib"
    Public dsJib As String = "Jib"
    Public dsSwivel As String = "Swivel"
    Public dsLift As String = "Lift"
    Public dsLower As String = "Lower"
    Public dsUp As String = "Up"
    Public dsDown As String = "Down"
    Public dsFront As String = "Front"
    Public dsRear As String = "Rear"
    Public dsGearallow As String = "Gear allow"
    Public dsOff As String = "Off"
    Public dsSlewAngleON As String = "Slew Angle is ON"
    Public dsVirtualWallsON As String = "Virtual Walls ON"
    Public dsLeftWallON As String = "Left Wall ON"
    Public dsRightWallON As String = "Right Wall ON"
    Public dsVirtualWallsOFF As String = "Virtual Walls OFF"
    Public dsTandemON As String = "Tandem is ON"
    Public dsTandemRelease As String = "RELEASE"
    Public dsBadrailgear As String = "Bad rail gear!"
    Public dsNobrakes As String = "No brakes!"
    Public dsStowRailGear As String = "Stow Rail Gear"
    Public dsBlueLightOn As String = "Blue Light On"
    Public dsBlueLightOff As String = "Blue Light Off"
    Public dsRedLightOn As String = "Red Light On"
    Public dsRedLightOff As String = "Red Light Off"
    Public dsWhiteLightOn As String = "White Light On"
    Public dsWhiteLightOff As String = "White Light Off"
    Public dsTippingAlarmOn As String = "Tipping Alarm On"
    Public dsTippingAlarmOff As String = "Tipping Alarm Off"
    Public dsBreakawayOn As String = "Breakaway On"
    Public dsBreakawayOff As String = "Breakaway Off"
    Public dsAmberLEDOn As String = "Amber LED On"
    Public dsAmberLEDOff As String = "Amber LED Off"
    Public dsRedLEDOn As String = "Red LED On"
    Public dsRedLEDOff As String = "Red LED Off"
    Public dsDigRailMode As String = "Dig Rail Mode"
    Public dsDigOFF As String = "Dig is OFF"
    Public dsShort As String = "Short"
    Public dsLong As String = "Long"
    Public dsSelectLimits As String = "Select Limits"
    Public dsBrightness As String = "Brightness"
    Public dsDAY As String = "DAY"
    Public dsNIGHT As String = "NIGHT"
    Public dsEnableAutomaticBrightness As String = "Enable Automatic Brightness"
    Public dsMinCapacity As String = "Min Capacity:"
    Public dsAxlelock As String = "Axle lock"
    Public dsRoadUse As String = "Road Use"
    Public dsRailUse As String = "Rail Use"
    Public dsTandemlift As String = "Tandem lift"
    Public dsLULUse As String = "LUL Use"
    Public dsShortdipper As String = "Short dipper"
    Public dsUpCantDn As String = "Up–Cant–Dn(t)"
    Public dsMCHgt As String = "M/C Hgt(m)"
    Public dsLOG As String = "LOG"
    Public dsStabiliser As String = "Stabiliser"
    Public dsCapacityCalculator As String = "Capacity Calculator"
    Public dsOutOfReach As String = "Out of reach"
    ''' <summary>
    ''' dsNoSupport, dsNoJib, dsNoCWt and ds4Calculation are separate fragments, each read from its
    ''' own key. The way they are joined into a message depends on the code that displays them, not
    ''' on this module.
    ''' </summary>
    Public dsNoSupport As String = "Capacity calculator does not support"
    Public dsNoJib As String = "jib/telejib. Exit?"
    Public dsNoCWt As String = "teledipper or moving counterweight. Exit?"
    Public ds4Calculation As String = "for calculation"
    Public dsCWtPosmm As String = "Counter-weight position in mm"
    Public dsExtnPosmm As String = "Extension position in mm"
    Public dsMin As String = "Min"
    Public dsMax As String = "Max"
    Public dsCE As String = "CE"
    ''' <summary>
    ''' This is an English snapshot taken at initialisation, the same as dsOK_English. It is
    ''' unaffected when dsCE is later replaced by getvar.
    ''' </summary>
    Public dsCE_English As String = dsCE
    Public dsKEYPAD As String = "KEYPAD"
    Public dsKEYPAD_English As String = dsKEYPAD

    ''' <summary>
    ''' The PTS, passcode and driver texts are loaded like the rest. For the four of them that have
    ''' _English copies, the English wording is still available after a translation is read.
    ''' </summary>
    Public dsPTSUnMatch As String = "PTS codes not matching, both codes again"
    Public dsPTSnot81 As String = "8 digits please, try this one again"
    Public dsPTSnot8 As String = "8 digits please, try again"
    Public dsDriverId As String = "Driver Id"
    Public dsDriverId_English As String = dsDriverId
    Public dsEpasscode As String = "Please enter your passcode"
    Public dsEpasscode_English As String = dsEpasscode
    Public dsEPTSCode As String = "Please enter your 8 digit PTS code"
    Public dsEPTSCode_English As String = dsEPTSCode
    Public dsRePTSCode As String = "Now re-enter your 8 digit PTS code"
    Public dsRePTSCode_English As String = dsRePTSCode
    Public dsCSumFail As String = "checksum has failed"
    Public dsNewPass As String = "Call NORVINIX +44 1632 960000 for new"
    Public dsLiftPointMenu As String = "LIFT POINT MENU"
    Public dsAvailableLiftPoints As String = "Available Lift Points"
    Public dsDATALOGGED As String = "DATA LOGGED"
    Public dsDATACHANGED As String = "DATA CHANGED"
    ''' <summary>
    ''' This long text is a single line in the language file. getval returns only the part of one
    ''' line that comes before the '*** marker, so an entry cannot span several lines.
    ''' </summary>
    Public dsOperateSlow As String = "Operating the machine at speed will overshoot the set limit. Operate at slow speed. Move back from limits."
    Public dsACCEPT As String = "ACCEPT"
    Public dsWarning As String = "Warning"
    Public dsSolenoidsOverridden As String = "Solenoids overridden by Keyswitch. Do not operate this machine to lift loads."
    Public dsNoProtection As String = "There is no protection against exceeding safe heights or radius."
    Public dsNoSlewLimits As String = "No slew limits or virtual wall protection. Axle unlock is manual unprotected ."
    Public dsFaultWithLimit As String = "Fault with wall/height/slew limit"
    Public dsSecsToCut As String = "seconds to motion cut"
    Public dsMoveCWt As String = "If possible please move the counter-weight out to increase capacity when this icon is shown"
    Public dsIndexThruZero As String = "An index through zero slew is required. Finished?"
    Public dsNoBstab As String = "The backwards stability protection is overridden by load/bucket position when this icon is shown. Do not remove load, risk of overturning."
    Public dsSafetyDifferent As String = "The safety system is giving different results and motion has been disabled."
    Public dsPicMisMatch As String = "The Pic and Safety Pic have mismatching versions"
    Public dsNo1Leg As String = "Operation Cancelled: Deployment of 1 stabiliser leg is not allowed!"
    Public ds2LegsNoAdj As String = "Operation Cancelled: 2 legs are not adjacent!"
    Public dsStabLoss As String = "Loss of stabiliser footing! Redeploy legs."
    Public dsfrontleft As String = "front left"
    Public dsfrontright As String = "front right"
    Public dsrearleft As String = "rear left"
    Public dsrearright As String = "rear right"
    Public dsLegsFound As String = "The following legs are sensed as deployed: "
    Public dsAlign As String = "Align machine turret over fixed or pivot end to exit leg duty"
    Public dsNoMiddle As String = "Fully Extend or Retract the Counterweight"
    Public dsToomuchdata As String = "Too much data to transfer"
    Public dsLeavingTandem As String = "Leaving Tandem mode will increase the lifting capacity and make it unsafe for Tandem operation - are you sure?"
    Public dsJibOn As String = "Jib is attached without full Safety System so working ALO is not allowed"
    Public dsJibOnSafety As String = "Jib is attached with full safety system, ALO allowed"
    Public dsJibOnSlew As String = "Jib is attached so working ALO is not allowed (except with slew limit alone)"
    Public dsJibOff As String = "Jib is removed"
    Public dsDippExt As String = "Dipper is not retracted so working ALO is not allowed"
    Public dsDippExtSlew As String = "Dipper is not retracted so working ALO is not allowed (except with slew limit alone)"
    Public dsBeyond As String = "BEYOND LIMIT!"
    Public dsErrorCuts As String = "Error with limit set - motion has been disabled"
    Public dsNoStabDutyChangeDueToLOH As String = "Can not change Stab duty if LOH too large"
    Public dsSystemError As String = "SYSTEM ERROR!"
    Public dsMismatchError As String = "MISMATCH ERROR!"
    Public dsOverride As String = "OVERRIDE"
    Public dsRailGear4Way As String = "WARNING - Rail Gear option has been updated to UC 4-way."
    Public dsNoExactTails As String = "WARNING - Exact Tails option is not supported."
    Public dsSystemFailure As String = "SYSTEM FAILURE!"
    Public dsSafetyRelayFailureOn As String = "Safety Relay ON; should be OFF!"
    Public dsSafetyRelayFailureOff As String = "Safety Relay OFF; should be ON!"
    Public dsConfirmBogiesDownAndLockRoadAxles As String = "Rail Bogies Down, Road Axle Now Locked"
    Public dsSafetySystemError As String = "Safety System Error, limit not set"
    Public dsSlewTooFast As String = "Warning! Slew Overspeed detected. Slew Motions Cut!"
    Public dsTandemRFConnected As String = "Is the Tandem RF link available?"
    Public dsPairedMachineInOverload As String = "Paired machine in overload.  All motion cuts are enabled until stability has been restored."
    Public dsPairedMachineInMotionCut As String = "Paired machine in motion cut.  Move to safe position.  Use paired machine release button only after consultation."
    Public dsMachineBecameUnpaired As String = "Unpaired machines with all motions cut. Release with override key after consultation and move to safe position."
    Public dsNotPairedWarning As String = "Tandem machines are not paired. Lower capacity may apply."
    Public dsdetected As String = "detected"
    Public dsNofile As String = "No file"
    Public dstoread As String = "to read"
    Public dsCode As String = "Code"
    Public dsCode_English As String = dsCode
    Public dsSDFilling As String = "SD card is filling up. Trace log data offload is required"
    Public dsLogfileRemoved As String = "SD card full, oldest Trace log file removed"
    Public dsNotraces As String = "Storage card traces not found"
    Public dsNocard As String = "Storage card not found"
    Public dsTurnOffSlew As String = "Turn off slew limit, are you sure?"
    Public dsEnterSlew As String = "Enter slew limits select Yes"
    Public dsCWLarge As String = "CW Limit too large Re Enter"
    Public dsCCWLarge As String = "CCW Limit too large Re Enter"
    Public dsSlewCW As String = "Slew >> CLOCKWISE >> limit and Set"
    Public dsSlewCCW As String = "Slew << ANTICLOCKWISE << limit and Set"
    Public dsNoCab As String = "Turning inner wall off no longer protects the CAB"
    Public dsHeightOff As String = "Turn off height limit, are you sure?"
    Public dsHeightYes As String = "Enter Height select Yes"
    Public dsHeightLarge As String = "Height Limit Too Large Re Enter"
    Public dsMaxHeight As String = "Move Excavator To MAX Height limit"
    Public dsNoTandem As String = "Cannot have tandem mode with dig mode"
    Public dsTandemPair As String = "Tandem pairing - Yes"
    Public dsIss6 As String = "Issue 6 requires version 2 uc box"
    Public dsVers6 As String = "Requires version 6 or newer display"
    Public dsTransFail As String = "Transfer data checksum fail"
    Public dsBadMCU As String = "MCU detected, Issue 7+ requires modular hardware"
    Public ds69P As String = "Issue 8+ requires display firmware 6.9+"
    Public ds3P As String = "Issue 8+ requires safety mod2 3+"
    Public dsPressOK As String = "Press OK to terminate buzzer"
    Public dsEnterLeft As String = "Enter Left Wall select Yes"
    Public dsWalldistleft As String = "Wall distance left in Meters"
    Public dsLeftOut As String = "Left Wall Limit Out of range Re Enter"
    Public dsMoveLeft As String = "Move To Left Wall and Set Limit"
    Public dsNotFurthest As String = "Cannot acquire wall as pin is not furthest point"
    Public dsEnterRight As String = "Enter Right Wall select Yes"
    Public dsWalldistright As String = "Wall distance right in Meters"
    Public dsRightOut As String = "Right Wall Limit Out of range Re Enter"
    Public dsMoveRight As String = "Move To Right Wall and Set Limit"
    Public dsTurnOffWall As String = "Turn off wall limit, are you sure?"
    Public dsWallTooClose As String = "Wall too close to turret"
    Public dsPasstoTest As String = "Password to test"
    Public dsCWDeg As String = "CW Limit in degrees"
    Public dsCCWDeg As String = "CCW Limit in degrees"
    Public dsHeightM As String = "Height in Meters"
    Public dsToDel As String = "to delete "
    Public dsFileDel As String = " File Deleted"
    ''' <summary>
    ''' This is the same wording as dsIndexThruZero, but it is read from the separate key
    ''' "dsIndThruZero", so each can hold its own translation.
    ''' </summary>
    Public dsIndThruZero As String = "An index through zero slew is required. Finished?"
    Public dsQHRad As String = "QH is assumed horizontal in front of bucket pin, but with lift at"
    Public dsQHHor As String = "Lift only with quick hitch horizontal and in front of bucket pin"
    Public dsNoLogView As String = "Cannot view log file"
    Public dsHeightCancel As String = "Swivel off centre, height limit cancelled"
    Public dsLongDip As String = "New normal dipper option detected"
    Public dsShortDip As String = "New alt dipper option detected"
    Public dsStubOk As String = "Stub down is already allowed!"
    Public dsBackStabHeavyLoad As String = "Back Stability Heavy load setting has been set to equal Medium Load setting"
    Public dsZBoomCentral As String = "Z-Boom must be in central position to set Limit"
    Public dsZBoomClearLimits As String = "Existing Wall and Slew Limits will be cleared"
    Public dsLimitsDisabled As String = "Tracks Not Retracted, All limits will be disabled"
    Public dsTracksMismatch As String = "Tracks Mismatch:  Tracks Must be Fully Retracted or Extended In Rail Duty"
    Public dsSwingBoomCentral As String = "Swing-Boom must be in central position to set Limit"
    Public dsSwingBoomResetSlewLimits As String = "BOOM OFFSET CHANGED - RESET SLEW LIMITS"
    Public dsRoadRailDutyChangeWarn As String = "Attempted Road Rail Duty Change with LOH too high"
    Public dsStopMarginExceedsSlewLimitsWarn As String = "Slew Limits within Stop Margins"
    Public dsAnglePressureNotSupported As String = "Angle Pressure input is not supported on this version"
    Public dsTeleJibORTeleReelNotSupported As String = "Tele Jib/Dipper is not supported with Sig Quest sensors, fit tilt sensors #1 - #4"
    Public dsWrongCANspeedForSensors As String = "Sig Quest sensors require CAN bus 100K"
    Public dsAngleSensorsFault As String = "Can not read stub boom angle sensor"
    Public dsLOHModeChangeWarn As String = "Reduce load to change lift points"
    Public dsAnalogInputsReset As String = "Analog Inputs have been reset due to use of SigQuest sensors"
    Public dsIncompatibleModule2 As String = "The version of Module 2 must be greater than 5.3"

#End Region
#Region "Take out and use menu tabs etc"
    Public dsChange As String = "Change"
    Public dsTo As String = "To"
    ''' <summary>
    ''' The dsLeg texts are line fragments shown in pairs or groups. The comments beside their
    ''' getvar calls in LangFileRead show which fragments read together, for example dsLeg1 followed
    ''' by dsLeg2.
    ''' </summary>
    Public dsLeg1 As String = "This indicator is not certified to work"
    Public dsLeg2 As String = "under OLE when in Height Limit."
    Public dsLeg3 As String = "This indicator is not certified to work under OLE or ALO"
    Public dsLeg4 As String = "when in Wall Limit. For working on ALO use Slew Limit."
    Public dsLeg5 As String = "This indicator is certified to work"
    Public dsLeg6 As String = "on ALO but not OLE when in Slew Limit."
    Public dsOLE As String = "OLE"
    ''' <summary>
    ''' The leading space is kept on load because getval keeps text from the start of the line. So a
    ''' translation with a leading space joins onto the preceding word such as dsOLE.
    ''' </summary>
    Public dsLeg7 As String = " limit can be exceeded if operating at speed."
    Public dsLeg8 As String = "under OLE or on ALO."
    Public dsLeg9 As String = "Limits can be exceeded if operating at speed."
    Public dsLeg10 As String = "It is the operator's responsibility to allow for"
    Public dsLeg11 As String = "attachments and load."
    Public dsLeg12 As String = "under OLE but not on ALO when in Height Limit."
    Public dsLeg13 As String = "This indicator is not certified to work on ALO"
    Public dsLeg14 As String = "when in Wall Limit. For working on ALO use Slew Limit."
    Public dsLeg15 As String = "on OLE but not ALO when in Slew Limit."
    Public dsALO As String = "ALO"
    Public dsThis As String = "This"
    Public dsRadius As String = "Radius"
    Public dsExtn As String = "Extn"
    Public dsCWt As String = "CWt"
    Public dsBar As String = "Bar"
    Public dsPassword As String = "Password"
    Public dsOut As String = "Out"
    Public dsCancel As String = "Cancel"
    ''' <summary>
    ''' This captures the English "Cancel" at initialisation. dsYES_English and dsNO_English below
    ''' do the same for their texts, so English button captions remain available after a language is
    ''' loaded.
    ''' </summary>
    Public dsCancel_English As String = dsCancel
    Public dsYES As String = "YES"
    Public dsYES_English As String = dsYES
    Public dsNO As String = "NO"
    Public dsNO_English As String = dsNO
#End Region
#Region "Messages not published"
    Public dsWALLS As String = "WALLS:"
    Public dsBoth As String = "Both"
    Public dsVIRTUALWALLS As String = "VIRTUAL WALLS"

    ''' <summary>
    ''' The code prefix such as "I1" is part of the text itself. A translated entry replaces the
    ''' whole string, prefix included, so the prefix appears only if the translation writes it.
    ''' </summary>
    Public dsI1 As String = "I1 Counter-wt intermediate!"
    ''' <summary>
    ''' Trailing spaces here are kept only in the default. Loaded text is trimmed at the end by the
    ''' string getvar overload.
    ''' </summary>
    Public dsI2 As String = "I2 500kg margin applied  "
    Public dsI3 As String = "I3 Stub limit!"
    Public dsI4 As String = "I4 Stabilisers not stowed (drive cut)"
    Public dsI5 As String = "I5 Engine off!"
    Public dsI6 As String = "I6 Rail gear switch!"
    Public dsI7 As String = "I7 Bad rail gear!"
    Public dsI8 As String = "I8 1 stabiliser leg! Redeploy"
    Public dsI9 As String = "I9 Legs, not adjacent! Redeploy"
    Public dsI10 As String = "I10 Deploying legs"
    Public dsI11 As String = "I11 Inline to lift legs!"
    Public dsI12 As String = "I12 No pairing found!"
    Public dsI13 As String = "I13 Emergency stop!"
    Public dsI14 As String = "I14 Air brakes! (drive cut)"
    Public dsI15 As String = "I15 Menu test tab for screen brightness"
    Public dsI16 As String = "I16 Bad counter-wt switches!"
    Public dsI17 As String = "I17 Dipper extended with jib"
    Public dsI18 As String = "I18 Trailer breakaway!"
    Public dsI19 As String = "I19 Tracks In/Out mismatch!"
    Public dsI20 As String = "I20 LOH too high to change Stab duty!"
    Public dsI21 As String = "I21 LOH too high to change Rd/Rl duty!"
    Public dsI22 As String = "I22 Attachment over pressure!"
    Public dsI23 As String = "I23 Attachment Pressure comms"
    Public dsI24 As String = "I24 Dipper Safety Reeler out-of-range"
    Public dsI25 As String = "I25 Jib Safety Reeler out-of-range"
    Public dsI26 As String = "I26 Max Track Twist Exceeded"
    Public dsI27 As String = "I27 Load exceeds max. output slowed"
    Public dsI28 As String = "I28 Max. Cant exceeded, output slowed"
    Public dsI29 As String = "I29 Max. Grad exceeded, output slowed"
    Public dsI30 As String = "I30 Hi/Lo Rail Input mismatch"
    Public dsI31 As String = "I31 Tandem Lift Interface comms"
    Public dsI32 As String = "I32 Tandem Lift Interface checksum"
    Public dsI33 As String = "I33 Paired machine in overload"
    Public dsI34 As String = "I34 Paired machine in motion cut"
    Public dsI35 As String = "I35 Unpaired machine in motion cut."

    Public dsNoErrors As String = "No Errors"
    ''' <summary>
    ''' The E numbers have gaps, and LangFileRead looks up only the numbers declared here. "dsE1"
    ''' does not match a "dsE10" line, because getval requires a space or a comma right after the
    ''' name.
    ''' </summary>
    Public dsE1 As String = "E1 Stabiliser footing lost! Redeploy"
    Public dsE2 As String = "E2 Offset boom not straight!"
    Public dsE3 As String = "E3 Slew not straight!"
    Public dsE4 As String = "E4 Axles not locked!"
    Public dsE5 As String = "E5 Counterweight mismatch!"
    Public dsE6 As String = "E6 Backwards stability!"
    Public dsE7 As String = "E7 Bad tandem checksum!"
    Public dsE8 As String = "E8 Dipper mismatch!"
    Public dsE9 As String = "E9 Fore-boom mismatch!"
    Public dsE10 As String = "E10 Pre-boom mismatch!"
    Public dsE11 As String = "E11 Height mismatch!"
    Public dsE12 As String = "E12 Radius mismatch!"
    Public dsE13 As String = "E13 Slew mismatch!"
    Public dsE14 As String = "E14 Safety mismatch!"
    Public dsE15 As String = "E15 Mismatched safety!"
    Public dsE16 As String = "E16 Safety Board lost!"
    Public dsE18 As String = "E18 Bad zigbee data!"
    Public dsE19 As String = "E19 Tandem mismatch!"
    Public dsE20 As String = "E20 Slew left into limit!"
    Public dsE21 As String = "E21 Slew right into limit!"
    Public dsE22 As String = "E22 Offset mismatch!"
    Public dsE27 As String = "E27 RS dual over pressure!"
    Public dsE28 As String = "E28 RS dual pressure mismatch!"
    Public dsE29 As String = "E29 RS dual pressure over 20mA!"
    Public dsE30 As String = "E30 RS dual press sensor below 4mA!"
    Public dsE31 As String = "E31 RS dual press sensor 0!"
    Public dsE32 As String = "E32 RS dual press sensor 1023!"
    Public dsE33 As String = "E33 RS over pressure!"
    Public dsE34 As String = "E34 RS 20mA press sensor over 20mA!"
    Public dsE35 As String = "E35 RS press sensor below 4mA!"
    Public dsE36 As String = "E36 RS press sensor 0!"
    Public dsE37 As String = "E37 RS dual press sensor 1023!"
    Public dsE38 As String = "E38 FS dual pressure over 20mA!"
    Public dsE39 As String = "E39 FS dual press sensor below 4mA!"
    Public dsE40 As String = "E40 FS dual press sensor 1023!"
    Public dsE41 As String = "E41 FS dual press sensor 0!"
    Public dsE42 As String = "E42 FS dual pressure mismatch!"
    Public dsE43 As String = "E43 FS dual low pressure!"
    Public dsE44 As String = "E44 FS dual over pressure!"
    Public dsE45 As String = "E45 FS 20mA press sensor over 20mA!"
    Public dsE46 As String = "E46 FS press sensor below 4mA!"
    Public dsE47 As String = "E47 FS press sensor 1023!"
    Public dsE48 As String = "E48 FS press sensor 0!"
    Public dsE49 As String = "E49 FS low pressure!"
    Public dsE50 As String = "E50 FS over pressure!"
    Public dsE52 As String = "E52 1st cwt reeler out of range!"
    Public dsE54 As String = "E54 2nd cwt reeler out of range!"
    Public dsE56 As String = "E56 Extn reeler out of range!"
    Public dsE57 As String = "E57 Boom Ang out of range!"
    Public dsE60 As String = "E60 MOD3 Op 9-16 fault!"
    Public dsE61 As String = "E61 MOD3 Op 1-8 fault!"
    Public dsE62 As String = "E62 MOD3 Op 9-16 connection!"
    Public dsE63 As String = "E63 MOD3 Op 1-8 connection!"
    Public dsE65 As String = "E65 MOD1 Op 9-16 fault!"
    Public dsE66 As String = "E66 MOD1 Op 1-8 fault!"
    Public dsE67 As String = "E67 MOD1 Op 9-16 no power!"
    Public dsE68 As String = "E68 MOD1 Op 9-16 connection!"
    Public dsE69 As String = "E69 MOD1 Op 1-8 no power!"
    Public dsE70 As String = "E70 MOD1 Op 1-8 connection!"
    Public dsE71 As String = "E71 MOD1 Comms!"
    Public dsE72 As String = "E72 MOD2 Comms!"
    Public dsE73 As String = "E73 MOD3 Comms!"
    Public dsE75 As String = "E75 MOD5 Comms!"
    Public dsE76 As String = "E76 MOD6 Comms!"
    Public dsE77 As String = "E77 MOD9 Comms!"
    Public dsE78 As String = "E78 MOD11 Comms!"
    Public dsE79 As String = "E79 MOD13 Comms!"
    Public dsE82 As String = "E82 Safety jib #8 Errors!"
    Public dsE83 As String = "E83 Safety dipper #7 Errors!"
    Public dsE84 As String = "E84 Safety fore #6 Errors!"
    ''' <summary>
    ''' dsE85 and dsE89 carry trailing spaces in their defaults, which would not survive in a loaded
    ''' translation.
    ''' </summary>
    Public dsE85 As String = "E85 Safety stub #5 Errors! "
    Public dsE86 As String = "E86 Offset #4 Errors!"
    Public dsE87 As String = "E87 Dipper #3 Errors!"
    Public dsE88 As String = "E88 Fore #2 Errors!"
    Public dsE89 As String = "E89 Stub #1 Errors! "
    Public dsE90 As String = "E90 Encoder Sensor Comms!"
    Public dsE91 As String = "E91 RS Press Sensor Comms!"
    Public dsE92 As String = "E92 Safety offset #8 Comms!"
    Public dsE93 As String = "E93 Safety dipper #7 Comms!"
    Public dsE94 As String = "E94 Safety fore #6 Comms!"
    Public dsE95 As String = "E95 Safety stub #5 Comms!"
    Public dsE96 As String = "E96 Offset #4 Comms!"
    Public dsE97 As String = "E97 Dipper #3 Comms!"
    Public dsE98 As String = "E98 Fore #2 Comms!"
    Public dsE99 As String = "E99 Stub #1 Comms!"
    Public dsE100 As String = "E100 Dipper Sensor 3/4 Comms!"
    Public dsE101 As String = "E101 Fore Sensor Comms!"
    Public dsE102 As String = "E102 Stub Sensor Comms!"
    Public dsE103 As String = "E103 Counterweight Sensor Comms!"
    Public dsE104 As String = "E104 Jib/ Telejib Sensor Comms!"
    Public dsE105 As String = "E105 Unlock feedback mismatch!"
    Public dsE106 As String = "E106 PLC Comms lost x5!"
    Public dsE107 As String = "E107 Under Carriage Comms!"
    Public dsE108 As String = "E108 Display 6.8+ needed!"
    Public dsE109 As String = "E109 U/C dual CG mismatch!"
    Public dsE110 As String = "E110 U/C dual CG safety comms!"
    Public dsE111 As String = "E111 No serial/CAN comms!"
    Public dsE112 As String = "E112 No tandem comms!"
    Public dsE113 As String = "E113 No zigbee comms!"
    Public dsE114 As String = "E114 No safety comms!"
    Public dsE115 As String = "E115 CANT not rated"
    Public dsE117 As String = "E117 MOD2 Op 9-16 fault!"
    Public dsE118 As String = "E118 MOD2 Op 1-8 fault!"
    Public dsE119 As String = "E119 MOD2 Op 9-16 no power!"
    Public dsE120 As String = "E120 MOD2 Op 9-16 connection!"
    Public dsE121 As String = "E121 MOD2 Op 1-8 no power!"
    Public dsE122 As String = "E122 MOD2 Op 1-8 connection!"
    Public dsE123 As String = "E123 Date too early!"
    Public dsE124 As String = "E124 Dipper Reeler Comms!"
    Public dsE125 As String = "E125 Jib Reeler Comms!"
    Public dsE126 As String = "E126 Extn switch out of range!"
    Public dsE127 As String = "E127 Dipper reeler out of range!"
    Public dsE128 As String = "E128 Dual swivel fault!"
    Public dsE129 As String = "E129 Attachment press sensor"
    Public dsE130 As String = "E130 Attachment press sensor 0!"
    Public dsE131 As String = "E131 Attachment low pressure!"
    Public dsE132 As String = "E132 Z-Boom Invalid inputs!"
    Public dsE133 As String = "E133 Jib reeler out of range!"
    Public dsE134 As String = "E134 System Failure during Updates!"
    Public dsE135 As String = "E135 Front Track Twist Cant comms error!"
    Public dsE136 As String = "E136 Rear Track Twist Cant comms error!"
    Public dsE137 As String = "E137 NOT USED YET!"
    Public dsE138 As String = "E138 Front Track Twist Mismatch!"
    Public dsE139 As String = "E139 Rear Track Twist Mismatch!"
    Public dsE140 As String = "E140 Cant out of range!"
    Public dsE141 As String = "E141 Grad out of range!"
    Public dsE142 As String = "E142 Front Track Twist Cant range!"
    Public dsE143 As String = "E143 Rear Track Twist Cant range!"
    Public dsE144 As String = "E144 Speed Control Module Fault!"

    ''' <summary>
    ''' dsConnection and dsOp are fragments loaded under their own keys like the rest.
    ''' </summary>
    Public dsConnection As String = "connection!"
    Public dsOp As String = "Op"
#End Region
#End Region 'MESSAGES

    ''' <summary>
    ''' This loads translated texts into the fields above. If LangOnly is 1, only the format and
    ''' language versions are checked. Any other value also loads every message. Nothing is read
    ''' when dwLangOpt is 0. When the language name or the file cannot be found, a message is shown
    ''' and the fields keep their current values. dsLanguage has already been cleared by then.
    ''' </summary>
    Public Sub LangFileRead(Optional ByVal LangOnly As Integer = 0)
        ' there is an overload for the getvar subroutine
        'DOUBLE type get done, if return "" ie not in lang file, keep MODEL and ID Values, ask for password
        ' and then do the LEVEL,capacity and SWL values

        'so nothing is read in from language file if no langauage selection and defaults already set at start up
        dsLanguage = ""
        ' Zero means no language is selected. The method returns before any file access, so every
        ' field keeps its English default, or whatever an earlier call loaded.
        If dwLangOpt = 0 Then
            Exit Sub
        End If

        ' Any exception from LangText(dwLangOpt) or from building the name ends up in the Catch
        ' below, which reports the option number and leaves without touching the file.
        Try
            ' filename is shared state. The Double getvar overload later puts it into its "not
            ' found" message, so it must be set before any lookup.
            filename = LangText(dwLangOpt) & ".txt"
        Catch
            ' At this point only dsLanguage has been cleared. Every other text still holds its
            ' previous value.
            frmMsg.Show("Language not recognised: " & dwLangOpt, , 10000, "Ok", "Cancel")

            Exit Sub
        End Try
        ' The file is expected in the strDir folder, named after the LangText entry plus ".txt".
        FilePath = strDir & "\" & filename

        ' The existence check comes before OpenText, so a missing file produces a message instead
        ' of an exception from opening it.
        If System.IO.File.Exists(FilePath) = False Then
            ' dsNofile and dstoread are used here with their values from before this call, either
            ' English or a previous translation. This call loads them only further down.
            frmMsg.Show(dsNofile & " " & filename & " " & dstoread, , 10000, "Ok", "Cancel")

            Exit Sub
        End If
        ' OurFileStreamRead is the reader every getval call uses. It must be open before the first
        ' lookup, and the Finally below closes it whether the lookups finish or throw.
        OurFileStreamRead = System.IO.File.OpenText(FilePath)
        ' This Try has no Catch, so an exception from parsing the version or from a lookup still
        ' closes the reader and then passes to the caller.
        Try
        ' dwLineNo counts the lines read so far. getval advances it with every ReadLine and sets
        ' it back to 1 whenever it rewinds the file.
        dwLineNo = 1
        ' dwFoundNo records the line of the last successful match. It starts at 1 so that it stays
        ' in step with dwLineNo before anything is found.
        dwFoundNo = 1
        ' The usCSum total is cleared before any value is read. The numeric getvar overloads pass
        ' each loaded number to CRC16.
        usCSum = 0

        ' reads file and check file version
        strFormatVersion = Format(CDbl(getstr()), "0.0") 'format version must always be in language files
        ' Because of the "0.0" format, a file version of 1 or 1.04 both appear as "1.0" and pass,
        ' while 1.1 fails. A mismatch only shows a warning, and reading continues with whatever
        ' the file contains.
        If strFormatVersion <> "1.0" Then
            frmMsg.Show("Requires " & filename & " format 1.0, found=" & strFormatVersion, , 10000, "Ok", "Cancel") 'if file is upgraded for later version last # increase here as well

        End If

        getvar(dsLanguage, "dsLanguage") '      'done like this for all these strings as string may include tabs
        ' The text is taken from the first space onward, and Val skips leading blanks and stops at
        ' the first character that is not part of a number. For example, a value of "Francais
        ' 9.20" gives " 9.20", which becomes 9.2. Val always treats a period as the decimal point,
        ' whatever the culture.
        dblTemp = Val(dsLanguage.Substring(dsLanguage.IndexOf(" ")))
        ' A language file older than 9.19 only triggers a warning. The strings are still loaded,
        ' and any key that is missing leaves its default in place.
        If dblTemp < 9.19 Then
            frmMsg.Show("Requires " & filename & " version " & 9.19 & ", found=" & dblTemp, , 10000, "Ok", "Cancel") 'if file is upgraded for later version last # increase here as well
        End If

        ' When LangOnly is not 1, every message is loaded. The block also writes into
        ' frmForm1.Label7.Text under the key "dsCapacity". Because a property passed ByRef is
        ' copied in and then copied back, the label shows the loaded text afterwards.
        If LangOnly <> 1 Then
            ' Every call here uses the String overload of getvar, which shows no message for a
            ' missing key and simply keeps the field's current value.
            getvar(dsLEVEL, "dsLEVEL")
            getvar(dsGradient, "dsGradient")
            getvar(dsBoomOffset, "dsBoomOffset")
            ' The lookup key is the phrase "Z-Boom Left", not the field name. getval matches it
            ' ignoring case, and it must be followed by a space or a comma on the file line.
            getvar(dsZBoomLeft, "Z-Boom Left")
            getvar(dsZBoomRight, "Z-Boom Right")
            getvar(dsZBoomStraight, "Z-Boom Straight")
            getvar(dsTravel, "dsTravel") 'not now used in boom down
            getvar(dsTandem, "dsTandem")
            ' display program title and address
            getvar(frmForm1.Label7.Text, "dsCapacity")

            getvar(dsLIM, "dsLIM") 'not used in boom down but gets pulled from boom up
            getvar(dsLOAD, "dsLOAD") 'not used in boom down but gets pulled from boom up
            getvar(dsCant, "dsCant")
            getvar(dsSWL, "dsSWL")
            ' Replacing dsOK leaves dsOK_English unchanged, because that field still refers to the
            ' original English string.
            getvar(dsOK, "dsOK")
            getvar(dsHiLoOut, "dsHiLoOut")
            getvar(dsINOUT, "dsINOUT")
            getvar(dsUnchanged, "dsUnchanged")
            getvar(dsLOW, "dsLOW")
            getvar(dsHIGH, "dsHIGH")
            getvar(dsWallIN, "dsWallIN")
            getvar(dsWallOUT, "dsWallOUT")
            getvar(dsWallWALL, "dsWallWALL")

            getvar(dsHeight, "dsHeight")
            getvar(dsInnerWallON, "dsInnerWallON")
            getvar(dsInnerWallOFF, "dsInnerWallOFF")

            getvar(dsIn, "dsIn")

            getvar(dsSLEWLEFT, "dsSLEWLEFT")
            getvar(dsSLEWRIGHT, "dsSLEWRIGHT")

            getvar(dsUNSTABLE, "dsUNSTABLE")
            getvar(dsBP, "dsBP")

            getvar(dsALP1, "dsALP1")
            getvar(dsALP2, "dsALP2")
            getvar(dsQH, "dsQH")
            getvar(dsTJLP, "dsTJLP")
            getvar(dsJIBLP, "dsJIBLP")

            getvar(dsOver, "dsOver")
            getvar(dsRide, "dsRide")
            getvar(dsRidden, "dsRidden")

            getvar(dsLoggingDigMode, "dsLoggingDigMode")
            getvar(dsExit, "dsExit")
            getvar(dsService, "dsService")

            getvar(dsSlewAngleOFF, "dsSlewAngleOFF") 'W + different new icon
            getvar(dsVirtualWall, "dsVirtualWall")

            getvar(dsHeightLimitOFF, "dsHeightLimitOFF")
            getvar(dsStubRelease, "dsStubRelease")
            getvar(dsAlarmTest, "dsAlarmTest")
            getvar(dsDigRoadOnly, "dsDigRoadOnly")
            ' The String overload of getvar trims trailing spaces, so a translation here loses the
            ' trailing space that the default has.
            getvar(dsRESTRICTIONS, "dsRESTRICTIONS")
            getvar(dsHeightLimitUnavailable, "dsHeightLimitUnavailable")
            getvar(dsWallLimitUnavailable, "dsWallLimitUnavailable")

            getvar(dsSwivelOff, "dsSwivelOff")
            ' The key "dsOffsetB" is separate from "dsOffset" further down, even though the
            ' defaults are identical.
            getvar(dsOffsetB, "dsOffsetB")
            getvar(dsCalculator, "dsCalculator")
            getvar(dsTandemOFF, "dsTandemOFF")
            getvar(dsGearRelease, "dsGearRelease")
            getvar(dsDeployRailGear, "dsDeployRailGear")
            getvar(dsSTATUS, "dsSTATUS")
            getvar(dsForeBoom, "dsForeBoom")
            getvar(dsSlew, "dsSlew")
            getvar(dsFast, "dsFast")
            getvar(dsRight, "dsRight")
            getvar(dsHeightLimit, "dsHeightLimit")

            getvar(dsLeft, "dsLeft")
            getvar(dsSlewLimit, "dsSlewLimit")
            getvar(dsRSPressure, "dsRSPressure")
            getvar(dsStubBoom, "dsStubBoom")
            getvar(dsGrad, "dsGrad")
            getvar(dsDipper, "dsDipper")
            getvar(dsFSPressure, "dsFSPressure")

            getvar(dsMORE, "dsMORE")
            getvar(dsErrorAnalysis, "dsErrorAnalysis")
            getvar(dsTest, "dsTest")
            getvar(dsRGIS, "dsRGIS")
            getvar(dsOutputs, "dsOutputs")
            getvar(dsRailGearStatus, "dsRailGearStatus")
            getvar(dsInputs, "dsInputs")
            getvar(dsRearFixed, "dsRearFixed")
            getvar(dsFrontPivot, "dsFrontPivot")
            getvar(dsLiftON, "dsLiftON") 'W + different new icon
            getvar(dsSlewLimitUnavailable, "dsSlewLimitUnavailable")
            getvar(dsMODESETTING, "dsMODESETTING")
            getvar(dsHeightLimitON, "dsHeightLimitON")
            getvar(dsReleasing, "dsReleasing")
            getvar(dsCWtINOUT, "dsCWtINOUT")
            getvar(dsCWtIN, "dsCWtIN")
            getvar(dsCWtOUT, "dsCWtOUT")

            getvar(dsExt, "dsExt")
            ' If the translated text starts with a space, that space is kept, because getval keeps
            ' everything from the start of the line.
            getvar(dsRet, "dsRet")
            getvar(dsOffset, "dsOffset")

            getvar(dsTelejib, "dsTelejib")
            getvar(dsJib, "dsJib")

            getvar(dsSwivel, "dsSwivel")
            getvar(dsLift, "dsLift")

            getvar(dsLower, "dsLower")
            getvar(dsUp, "dsUp")
            getvar(dsDown, "dsDown")
            getvar(dsFront, "dsFront")
            getvar(dsRear, "dsRear")

            getvar(dsGearallow, "dsGearallow")
            getvar(dsOff, "dsOff")

            getvar(dsSlewAngleON, "dsSlewAngleON")
            getvar(dsVirtualWallsON, "dsVirtualWallsON")

            getvar(dsLeftWallON, "dsLeftWallON")
            getvar(dsRightWallON, "dsRightWallON")

            getvar(dsVirtualWallsOFF, "dsVirtualWallsOFF")
            getvar(dsTandemON, "dsTandemON")
            getvar(dsTandemRelease, "dsTandemRelease")

            getvar(dsBadrailgear, "dsBadrailgear")
            getvar(dsNobrakes, "dsNobrakes")

            getvar(dsStowRailGear, "dsStowRailGear")

            getvar(dsBlueLightOn, "dsBlueLightOn")
            getvar(dsBlueLightOff, "dsBlueLightOff")
            getvar(dsRedLightOn, "dsRedLightOn")
            getvar(dsRedLightOff, "dsRedLightOff")
            getvar(dsWhiteLightOn, "dsWhiteLightOn")
            getvar(dsWhiteLightOff, "dsWhiteLightOff")
            getvar(dsTippingAlarmOn, "dsTippingAlarmOn")
            getvar(dsTippingAlarmOff, "dsTippingAlarmOff")
            getvar(dsBreakawayOn, "dsBreakawayOn")
            getvar(dsBreakawayOff, "dsBreakawayOff")
            getvar(dsAmberLEDOn, "dsAmberLEDOn")
            getvar(dsAmberLEDOff, "dsAmberLEDOff")
            getvar(dsRedLEDOn, "dsRedLEDOn")
            getvar(dsRedLEDOff, "dsRedLEDOff")

            getvar(dsDigRailMode, "dsDigRailMode")
            getvar(dsDigOFF, "dsDigOFF")
            getvar(dsShort, "dsShort")
            getvar(dsLong, "dsLong")
            getvar(dsSelectLimits, "dsSelectLimits")

            getvar(dsBrightness, "dsBrightness")
            getvar(dsDAY, "dsDAY")
            getvar(dsNIGHT, "dsNIGHT")
            getvar(dsEnableAutomaticBrightness, "dsEnableAutomaticBrightness")

            getvar(dsMinCapacity, "dsMinCapacity")

            getvar(dsAxlelock, "dsAxlelock")
            getvar(dsRoadUse, "dsRoadUse")
            getvar(dsRailUse, "dsRailUse")

            getvar(dsTandemlift, "dsTandemlift")
            getvar(dsLULUse, "dsLULUse")
            getvar(dsShortdipper, "dsShortdipper")

            getvar(dsUpCantDn, "dsUpCantDn")
            getvar(dsMCHgt, "dsMCHgt")

            getvar(dsLOG, "dsLOG")
            getvar(dsStabiliser, "dsStabiliser")

            getvar(dsCapacityCalculator, "dsCapacityCalculator")
            getvar(dsOutOfReach, "dsOutOfReach")
            getvar(dsNoSupport, "dsNoSupport")
            getvar(dsNoJib, "dsNoJib")
            getvar(dsNoCWt, "dsNoCWt")
            getvar(ds4Calculation, "ds4Calculation")
            getvar(dsCWtPosmm, "dsCWtPosmm")
            getvar(dsExtnPosmm, "dsExtnPosmm")
            getvar(dsMin, "dsMin")
            getvar(dsMax, "dsMax")

            ' Loading dsCE and dsKEYPAD leaves their _English copies holding the English defaults.
            getvar(dsCE, "dsCE")
            getvar(dsKEYPAD, "dsKEYPAD")

            getvar(dsPTSUnMatch, "dsPTSUnMatch")
            getvar(dsPTSnot81, "dsPTSnot81")
            getvar(dsPTSnot8, "dsPTSnot8")
            getvar(dsDriverId, "dsDriverId")
            getvar(dsEpasscode, "dsEpasscode")
            getvar(dsEPTSCode, "dsEPTSCode")
            getvar(dsRePTSCode, "dsRePTSCode")

            getvar(dsCSumFail, "dsCSumFail")
            getvar(dsNewPass, "dsNewPass")
            getvar(dsLiftPointMenu, "dsLiftPointMenu")
            getvar(dsAvailableLiftPoints, "dsAvailableLiftPoints")

            getvar(dsDATALOGGED, "dsDATALOGGED")

            getvar(dsDATACHANGED, "dsDATACHANGED")

            getvar(dsOperateSlow, "dsOperateSlow")
            getvar(dsACCEPT, "dsACCEPT") 'dsACCEPTed is one string
            getvar(dsWarning, "dsWarning")

            getvar(dsSolenoidsOverridden, "dsSolenoidsOverridden")
            getvar(dsNoProtection, "dsNoProtection")
            getvar(dsNoSlewLimits, "dsNoSlewLimits")
            getvar(dsFaultWithLimit, "dsFaultWithLimit")
            getvar(dsSecsToCut, "dsSecsToCut")

            getvar(dsMoveCWt, "dsMoveCWt")

            ' dsIndexThruZero and dsIndThruZero are looked up separately, so a file may give them
            ' different texts.
            getvar(dsIndexThruZero, "dsIndexThruZero")

            getvar(dsNoBstab, "dsNoBstab")
            getvar(dsSafetyDifferent, "dsSafetyDifferent")

            getvar(dsPicMisMatch, "dsPicMisMatch")

            getvar(dsNo1Leg, "dsNo1Leg")
            getvar(ds2LegsNoAdj, "ds2LegsNoAdj")
            getvar(dsStabLoss, "dsStabLoss")

            getvar(dsfrontleft, "dsfrontleft")
            getvar(dsfrontright, "dsfrontright")
            getvar(dsrearleft, "dsrearleft")
            getvar(dsrearright, "dsrearright")
            getvar(dsLegsFound, "dsLegsFound")

            getvar(dsAlign, "dsAlign")
            getvar(dsNoMiddle, "dsNoMiddle")

            getvar(dsToomuchdata, "dsToomuchdata")
            getvar(dsLeavingTandem, "dsLeavingTandem")
            getvar(dsJibOn, "dsJibOn")
            ' These two calls come in a different order from the field declarations. Order only
            ' affects speed: if a key lies before the reader's current position, getval reads to
            ' the end of the file, then rewinds and finds it on the second pass.
            getvar(dsJibOnSlew, "dsJibOnSlew")
            getvar(dsJibOnSafety, "dsJibOnSafety")
            getvar(dsJibOff, "dsJibOff")
            getvar(dsDippExt, "dsDippExt")
            getvar(dsDippExtSlew, "dsDippExtSlew")
            getvar(dsBeyond, "dsBeyond")
            getvar(dsErrorCuts, "dsErrorCuts")
            getvar(dsNoStabDutyChangeDueToLOH, "dsNoStabDutyChangeDueToLOH")

            getvar(dsSystemError, "dsSystemError")
            getvar(dsMismatchError, "dsMismatchError")
            getvar(dsOverride, "dsOverride")

            getvar(dsRailGear4Way, "dsRailGear4Way")

            getvar(dsNoExactTails, "dsNoExactTails")

            getvar(dsSystemFailure, "dsSystemFailure")

            getvar(dsSafetyRelayFailureOn, "dsSafetyRelayFailureOn")
            getvar(dsSafetyRelayFailureOff, "dsSafetyRelayFailureOff")
            getvar(dsConfirmBogiesDownAndLockRoadAxles, "dsConfirmBogiesDownAndLockRoadAxles")
            getvar(dsSafetySystemError, "dsSafetySystemError ")
            getvar(dsIncompatibleModule2, "dsIncompatibleModule2")
            getvar(dsSlewTooFast, "dsSlewTooFast")
            'Tandem
            getvar(dsTandemRFConnected, "dsTandemRFConnected")
            getvar(dsPairedMachineInOverload, "dsPairedMachineInOverload")
            getvar(dsPairedMachineInMotionCut, "dsPairedMachineInMotionCut")
            ' This field is read from the key "dsPairedMachineUnpaired", which is not the field's
            ' own name.
            getvar(dsMachineBecameUnpaired, "dsPairedMachineUnpaired")
            getvar(dsNotPairedWarning, "dsNotPairedWarning")
            'SD card
            getvar(dsdetected, "dsdetected")
            ' These are loaded only now. The earlier missing-file message in this method used
            ' their previous values.
            getvar(dsNofile, "dsNofile") 'file read method now common to dsNofile & dstoread
            getvar(dstoread, "dstoread")

            getvar(dsCode, "dsCode")
            getvar(dsSDFilling, "dsSDFilling")
            getvar(dsLogfileRemoved, "dsLogfileRemoved")
            getvar(dsNotraces, "dsNotraces")
            getvar(dsNocard, "dsNocard")
            getvar(dsTurnOffSlew, "dsTurnOffSlew")
            getvar(dsEnterSlew, "dsEnterSlew")
            getvar(dsCWLarge, "dsCWLarge")
            getvar(dsCCWLarge, "dsCCWLarge")
            getvar(dsSlewCW, "dsSlewCW")
            getvar(dsSlewCCW, "dsSlewCCW")
            getvar(dsNoCab, "dsNoCab")
            getvar(dsHeightOff, "dsHeightOff")

            getvar(dsHeightYes, "dsHeightYes")
            getvar(dsHeightLarge, "dsHeightLarge")
            getvar(dsMaxHeight, "dsMaxHeight")
            getvar(dsNoTandem, "dsNoTandem")
            getvar(dsTandemPair, "dsTandemPair")
            getvar(dsIss6, "dsIss6")
            getvar(dsVers6, "dsVers6")

            getvar(dsTransFail, "dsTransFail")
            getvar(dsBadMCU, "dsBadMCU")
            getvar(ds69P, "ds69P")
            getvar(ds3P, "ds3P")
            getvar(dsPressOK, "dsPressOK")
            getvar(dsEnterLeft, "dsEnterLeft")

            getvar(dsWalldistleft, "dsWalldistleft")
            getvar(dsLeftOut, "dsLeftOut")
            getvar(dsMoveLeft, "dsMoveLeft")

            getvar(dsNotFurthest, "dsNotFurthest")
            getvar(dsEnterRight, "dsEnterRight")
            getvar(dsWalldistright, "dsWalldistright")

            getvar(dsRightOut, "dsRightOut")
            getvar(dsMoveRight, "dsMoveRight")
            getvar(dsTurnOffWall, "dsTurnOffWall")

            getvar(dsWallTooClose, "dsWallTooClose")
            getvar(dsPasstoTest, "dsPasstoTest")
            getvar(dsCWDeg, "dsCWDeg")

            getvar(dsCCWDeg, "dsCCWDeg")
            getvar(dsHeightM, "dsHeightM")
            getvar(dsToDel, "dsToDel")
            getvar(dsFileDel, "dsFileDel")

            getvar(dsIndThruZero, "dsIndThruZero")
            getvar(dsQHRad, "dsQHRad")
            getvar(dsQHHor, "dsQHHor")
            getvar(dsNoLogView, "dsNoLogView")
            getvar(dsHeightCancel, "dsHeightCancel")
            getvar(dsLongDip, "dsLongDip")
            getvar(dsShortDip, "dsShortDip")
            getvar(dsStubOk, "dsStubOk")
            getvar(dsBackStabHeavyLoad, "dsBackStabHeavyLoad")
            getvar(dsZBoomCentral, "dsZBoomCentral")
            getvar(dsZBoomClearLimits, "dsZBoomClearLimits")

            getvar(dsLimitsDisabled, "dsLimitsDisabled")
            getvar(dsTracksMismatch, "dsTracksMismatch")
            getvar(dsSwingBoomCentral, "dsSwingBoomCentral")
            getvar(dsSwingBoomResetSlewLimits, "dsSwingBoomResetSlewLimits")
            getvar(dsRoadRailDutyChangeWarn, "dsRoadRailDutyChangeWarn")
            getvar(dsStopMarginExceedsSlewLimitsWarn, "dsStopMarginExceedsSlewLimitsWarn")
            getvar(dsAnglePressureNotSupported, "dsAnglePressureNotSupported")
            getvar(dsTeleJibORTeleReelNotSupported, "dsTeleJibORTeleReelNotSupported")
            getvar(dsWrongCANspeedForSensors, "dsWrongCANspeedForSensors")
            getvar(dsAngleSensorsFault, "dsAngleSensorsFault")
            getvar(dsLOHModeChangeWarn, "dsLOHModeChangeWarn")
            getvar(dsAnalogInputsReset, "dsAnalogInputsReset")

            ' dsChange and dsTo come from the tab and menu region but are loaded in the same way.
            getvar(dsChange, "dsChange")
            getvar(dsTo, "dsTo")
            ' LIFT POINT MENU
            'This indicator is not certified to work under OLE when in Height Limit. 
            getvar(dsLeg1, "dsLeg1")
            ' The fragment pairs follow the comment lines above each group. A translation must
            ' keep each pair's split so that the joined texts still read correctly.
            getvar(dsLeg2, "dsLeg2")

            'This indicator is not certified to work under OLE or ALO when in Wall Limit. 
            '  For working on ALO use Slew Limit.
            getvar(dsLeg3, "dsLeg3")
            getvar(dsLeg4, "dsLeg4")

            'This indicator is certified to work on ALO but not OLE when in Slew Limit. 
            getvar(dsLeg5, "dsLeg5")
            getvar(dsLeg6, "dsLeg6")

            'limit can be exceeded if operating at speed. Operate slowly and move away from limit.
            getvar(dsOLE, "dsOLE") ': is in the next text line
            ' dsLeg7 carries a leading space in its default so that it joins onto dsOLE. Leading
            ' spaces in a loaded entry are preserved.
            getvar(dsLeg7, "dsLeg7") ' limit can be exceeded if operating at speed.

            'This indicator is not certified to work on OLE or ALO when in Wall Limit. 
            '  For working on ALO use Slew Limit.
            getvar(dsLeg8, "dsLeg8")
            getvar(dsLeg9, "dsLeg9") 'Limits can be exceeded if operating at speed.

            'This indicator is certified to work on OLE but not ALO when in Slew Limit. 
            'limit can be exceeded if operating at speed. Operate slowly and move away from limit.
            'Limits can be exceeded if operating at speed.
            'It is the operator's responsibility to allow for attachments and load.
            getvar(dsLeg10, "dsLeg10")
            getvar(dsLeg11, "dsLeg11")

            'This indicator is not certified to work under OLE but not on ALO when in Height Limit. 
            getvar(dsLeg12, "dsLeg12")

            'This indicator is not certified to work on ALO when in Wall Limit. 
            '  For working on ALO use Slew Limit.
            getvar(dsLeg13, "dsLeg13")
            getvar(dsLeg14, "dsLeg14")

            'This indicator is certified to work on OLE but not ALO when in Slew Limit.
            getvar(dsLeg15, "dsLeg15")

            'Radius +CWt\+>Extn -CWt> <-Extn <CWt< Extend - Note: 1 bar... Message text 
            getvar(dsALO, "dsALO")
            ' dsALO through dsNO are short labels. dsCancel, dsYES and dsNO also have _English
            ' copies that this does not change.
            getvar(dsThis, "dsThis")
            getvar(dsRadius, "dsRadius")
            getvar(dsExtn, "dsExtn")
            getvar(dsCWt, "dsCWt")
            getvar(dsBar, "dsBar")

            getvar(dsPassword, "dsPassword")
            getvar(dsOut, "dsOut")
            getvar(dsCancel, "dsCancel")

            getvar(dsYES, "dsYES")
            getvar(dsNO, "dsNO")
            getvar(dsWALLS, "dsWALLS")
            getvar(dsBoth, "dsBoth")

            getvar(dsVIRTUALWALLS, "dsVIRTUALWALLS")

            getvar(dsI1, "dsI1")
            getvar(dsI2, "dsI2")
            getvar(dsI3, "dsI3")
            getvar(dsI4, "dsI4")
            getvar(dsI5, "dsI5")
            getvar(dsI6, "dsI6")
            getvar(dsI7, "dsI7")
            getvar(dsI8, "dsI8")
            getvar(dsI9, "dsI9")
            getvar(dsI10, "dsI10")
            getvar(dsI11, "dsI11")
            getvar(dsI12, "dsI12")
            getvar(dsI13, "dsI13")
            getvar(dsI14, "dsI14")
            getvar(dsI15, "dsI15")
            getvar(dsI16, "dsI16")
            getvar(dsI17, "dsI17")
            getvar(dsI18, "dsI18")
            getvar(dsI19, "dsI19")
            getvar(dsI20, "dsI20")
            getvar(dsI21, "dsI21")
            getvar(dsI22, "dsI22")

            getvar(dsI23, "dsI23")
            getvar(dsI24, "dsI24")
            getvar(dsI25, "dsI25")
            getvar(dsI26, "dsI26")
            getvar(dsI27, "dsI27")
            getvar(dsI28, "dsI28")
            getvar(dsI29, "dsI29")
            getvar(dsI30, "dsI30")
            getvar(dsI31, "dsI31")
            getvar(dsI32, "dsI32")
            getvar(dsI33, "dsI33")
            getvar(dsI34, "dsI34")
            getvar(dsI35, "dsI35")
            getvar(dsNoErrors, "dsNoErrors")
            ' "dsE1" needs a space or a comma after it on the file line. So a line holding
            ' "dsE10," does not satisfy it, and neither do "dsE100" to "dsE144".
            getvar(dsE1, "dsE1")
            getvar(dsE2, "dsE2")
            getvar(dsE3, "dsE3")
            getvar(dsE4, "dsE4")

            getvar(dsE5, "dsE5")
            getvar(dsE6, "dsE6")

            getvar(dsE7, "dsE7")

            getvar(dsE8, "dsE8")
            getvar(dsE9, "dsE9")
            getvar(dsE10, "dsE10")
            getvar(dsE11, "dsE11")
            getvar(dsE12, "dsE12")
            getvar(dsE13, "dsE13")
            getvar(dsE14, "dsE14")
            getvar(dsE15, "dsE15")
            getvar(dsE16, "dsE16")

            getvar(dsE18, "dsE18")
            getvar(dsE19, "dsE19")
            getvar(dsE20, "dsE20")
            getvar(dsE21, "dsE21")
            getvar(dsE22, "dsE22")

            getvar(dsE27, "dsE27")
            getvar(dsE28, "dsE28")
            getvar(dsE29, "dsE29")
            getvar(dsE30, "dsE30")
            getvar(dsE31, "dsE31")
            getvar(dsE32, "dsE32")
            getvar(dsE33, "dsE33")
            getvar(dsE34, "dsE34")
            getvar(dsE35, "dsE35")
            getvar(dsE36, "dsE36")
            getvar(dsE37, "dsE37")
            getvar(dsE38, "dsE38")
            getvar(dsE39, "dsE39")
            getvar(dsE40, "dsE40")
            getvar(dsE41, "dsE41")
            getvar(dsE42, "dsE42")
            getvar(dsE43, "dsE43")
            getvar(dsE44, "dsE44")
            getvar(dsE45, "dsE45")
            getvar(dsE46, "dsE46")
            getvar(dsE47, "dsE47")
            getvar(dsE48, "dsE48")
            getvar(dsE49, "dsE49")
            getvar(dsE50, "dsE50")
            getvar(dsE52, "dsE52")
            getvar(dsE54, "dsE54")
            getvar(dsE56, "dsE56")
            getvar(dsE57, "dsE57")
            getvar(dsE60, "dsE60")
            getvar(dsE61, "dsE61")
            getvar(dsE62, "dsE62")

            getvar(dsE63, "dsE63")
            getvar(dsE65, "dsE65")
            getvar(dsE66, "dsE66")
            getvar(dsE67, "dsE67")
            getvar(dsE68, "dsE68")
            getvar(dsE69, "dsE69")
            getvar(dsE70, "dsE70")
            getvar(dsE71, "dsE71")
            getvar(dsE72, "dsE72")
            getvar(dsE73, "dsE73")
            getvar(dsE75, "dsE75")
            getvar(dsE76, "dsE76")
            getvar(dsE77, "dsE77")
            getvar(dsE78, "dsE78")
            getvar(dsE79, "dsE79")
            getvar(dsE82, "dsE82")
            getvar(dsE83, "dsE83")
            getvar(dsE84, "dsE84")
            getvar(dsE85, "dsE85")
            getvar(dsE86, "dsE86")
            getvar(dsE87, "dsE87")
            getvar(dsE88, "dsE88")
            getvar(dsE89, "dsE89")
            getvar(dsE90, "dsE90")
            getvar(dsE91, "dsE91")
            getvar(dsE92, "dsE92")
            getvar(dsE93, "dsE93")
            getvar(dsE94, "dsE94")
            getvar(dsE95, "dsE95")
            getvar(dsE96, "dsE96")
            getvar(dsE97, "dsE97")
            getvar(dsE98, "dsE98")
            getvar(dsE99, "dsE99")
            getvar(dsE100, "dsE100")
            getvar(dsE101, "dsE101")
            getvar(dsE102, "dsE102")
            getvar(dsE103, "dsE103")
            getvar(dsE104, "dsE104")
            getvar(dsE105, "dsE105")
            getvar(dsE106, "dsE106")

            getvar(dsE107, "dsE107")
            getvar(dsE108, "dsE108")
            getvar(dsE109, "dsE109")
            getvar(dsE110, "dsE110")
            getvar(dsE111, "dsE111")
            getvar(dsE112, "dsE112")
            getvar(dsE113, "dsE113")
            getvar(dsE114, "dsE114")
            getvar(dsE115, "dsE115")
            getvar(dsE117, "dsE117")
            getvar(dsE118, "dsE118")

            getvar(dsE119, "dsE119")
            getvar(dsE120, "dsE120")
            getvar(dsE121, "dsE121")
            getvar(dsE122, "dsE122")

            getvar(dsE123, "dsE123")
            getvar(dsE124, "dsE124")

            getvar(dsE125, "dsE125")
            getvar(dsE126, "dsE126")
            getvar(dsE127, "dsE127")
            getvar(dsE128, "dsE128")
            getvar(dsE129, "dsE129")
            getvar(dsE130, "dsE130")
            getvar(dsE131, "dsE131")
            getvar(dsE132, "dsE132")
            getvar(dsE133, "dsE133")
            getvar(dsE134, "dsE134")

            getvar(dsE135, "dsE135")
            getvar(dsE136, "dsE136")
            getvar(dsE137, "dsE137")
            getvar(dsE138, "dsE138")
            getvar(dsE139, "dsE139")
            getvar(dsE140, "dsE140")
            getvar(dsE141, "dsE141")
            getvar(dsE142, "dsE142")

            getvar(dsE143, "dsE143")
            getvar(dsE144, "dsE144")
            ' These are the last lookups. After this the Finally block closes the shared reader,
            ' so any getvar call made afterwards would have no open file.
            getvar(dsConnection, "dsConnection")
            getvar(dsOp, "dsOp")

        End If
        Finally
            ' The stream is closed after all lookups are done, or when one of them fails.
            OurFileStreamRead.Close()
        End Try
    End Sub
    'can only shorten functions with byref for elements written to and byval for elements read from.

    Public Function getval(ByRef Valname As String) As String
        ' x is the column where the '*** marker starts, y is the current line, and z is where the
        ' name was found. The function returns the text before the marker on the first line that
        ' has both a marker after column 0 and the name followed by a space or a comma. It
        ' searches from the reader's current position and makes at most two passes.
        Dim x As Integer, y As String, z As Integer
        Dim ZZ As Integer
        ' This stays empty if no line matches, and every getvar overload treats an empty result as
        ' "not found".
        getval = ""
        ' The first pass continues from wherever the previous lookup stopped. The second pass
        ' starts again from the top, so an entry earlier in the file is still found, at the cost
        ' of reading the rest of the file first.
        For ZZ = 1 To 2

            'here we are searching to find a match in the text file to the variable we are looking for
            'with any ending remark: caution if no remark ie not '*** on the end of line this matches any line
            'With ending remark the second match should occur at line that is >= dwLineNoStart so it is after the first match
            'This may be okay for parameters which are not read more than once, but not for loading end values of a variable read more than once

            While OurFileStreamRead.EndOfStream = False Or dwLineNo < dwFoundNo ' Starts with 1 and captures the last (or 4th line...)
                ' Each read moves the shared reader forward, so the next lookup starts just after
                ' the line that matched.
                y = OurFileStreamRead.ReadLine
                ' dwLineNo mirrors how many lines have been read since the start or the last
                ' rewind.
                dwLineNo = dwLineNo + 1
                x = y.IndexOf("'***") 'find the start of any end comments, so keep the first part to read any text from here next two lines
                ' A line with no marker gives -1, and a line that starts with the marker gives 0.
                ' Both are skipped, so those lines are never treated as entries.
                If x > 0 Then ' so there is a comment on the line, and this line is not to be ignored
                    ' The name may appear anywhere on the line, before or after the marker, and
                    ' letter case is ignored under the current culture.
                    z = y.IndexOf(Valname, System.StringComparison.CurrentCultureIgnoreCase) 'CurrentCultureIgnoreCase ignore case
                    If z > -1 Then
                        ' This checks the character right after the match so that only whole names
                        ' count. For example, searching for "dsE1" on a line containing "dsE10,"
                        ' finds "0" after it, so the line is skipped and the search continues.
                        Select Case y.Chars(z + Valname.Length)
                            Case " "c, ","c
                                ' For a line such as "Niveau '*** dsLEVEL,", x is 7 and
                                ' Substring(0, 6) returns "Niveau". Exactly one character before
                                ' the marker is dropped, and any other trailing blanks are left
                                ' for the String getvar overload to trim.
                                getval = y.Substring(0, x - 1) ' remove any traling spaces before the end '''''''''
                                ' The matching line number is stored, and because the function
                                ' returns here, the reader stays positioned just after this line
                                ' for the next lookup.
                                dwFoundNo = dwLineNo 'keep track of where file entry was found
                                Return getval
                        End Select
                    End If
                End If
            End While

            ' The underlying stream is moved back to the beginning so that the second pass rereads
            ' the file from its first line.
            OurFileStreamRead.BaseStream.Seek(0, IO.SeekOrigin.Begin) ' Reset to start when reached end of file
            ' The line count is restarted to match the rewound position.
            dwLineNo = 1

        Next
        ' This is reached only after both passes fail, and it returns the empty string.
        Return getval
    End Function

    ''' <summary>
    ''' A found value is converted with CDbl and passed to CRC16. A missing value keeps the caller's
    ''' variable and shows a message naming the key, the file and the default in use, so filename
    ''' must already be set.
    ''' </summary>
    Public Sub getvar(ByRef Valset As Double, ByRef Valname As String)
        Dim s As String

        ' This uses the same shared reader as the string lookups, so it works only while
        ' LangFileRead has the file open.
        s = getval(Valname)
        If s <> "" Then
            ' Text that is not numeric makes CDbl throw. Inside LangFileRead, that closes the
            ' reader through its Finally block and passes the exception to the caller.
            Valset = CDbl(s)
            ' CRC16 receives only values that were actually read from the file. Defaults kept
            ' because of a missing key are not passed to it.
            CRC16(Valset)
        Else
            frmMsg.Show("Variable " & Valname & " not found in file " & filename & ", value defaulted to " & Valset, , 10000, "Ok", "Cancel")
        End If
    End Sub
    ''' <summary>
    ''' Unlike the Double overload, this one shows no message for a missing key, so the caller's
    ''' value silently stays as it was.
    ''' </summary>
    Public Sub getvar(ByRef Valset As Integer, ByRef Valname As String)
        Dim s As String
        s = getval(Valname)
        If s <> "" Then
            ' CInt rounds halves to even, so "2.5" becomes 2 and "3.5" becomes 4. Text that is not
            ' numeric throws.
            Valset = CInt(s)
            CRC16(Valset)
        End If
    End Sub

    ''' <summary>
    ''' This is used for every message text. Unlike the numeric overloads, it does not call CRC16.
    ''' </summary>
    Public Sub getvar(ByRef Valset As String, ByRef Valname As String)
        Dim s As String
        ' Only tabs and spaces are trimmed, and only at the end. Leading blanks in the file text
        ' are kept.
        Dim trimChars() As Char = {ControlChars.Tab, " "c}
        ' Entries may be padded with tabs before the marker, so the text is trimmed before it is
        ' tested. A line whose text is only tabs and spaces therefore counts as empty.
        s = getval(Valname).TrimEnd(trimChars)
        ' A blank or missing entry leaves the field as it was, which keeps the English default
        ' when nothing else has been loaded.
        If s <> "" Then
            Valset = s
        End If
    End Sub

End Module
