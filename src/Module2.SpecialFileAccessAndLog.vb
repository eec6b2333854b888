Partial Module Module2
    Public Const HargreavesCut17 As Integer = 17
#If False Then ' older copy, out of the build (../shared/MERGE-MAP.md)
    Public Const MAIN_DIPPER_HOOKS As Integer = 15
#End If

    ''' <summary>
    ''' Runs only for the welder operating configuration. It rewrites special.dat from the current
    ''' welder values and then reads the file straight back, so the checksum that is saved matches
    ''' the file as stored.
    ''' </summary>
    Public Sub SpecialFileSave()
        Dim strfile As String
        If dwOpConfig <> WelderCut10 Then Exit Sub
        strfile = strDir & "\special.dat"
        ' The old file is deleted first, so the AppendText below starts an empty file rather than
        ' adding to the end of the previous one.
        If System.IO.File.Exists(strfile) Then
            System.IO.File.Delete(strfile)
        End If
        sw = System.IO.File.AppendText(strfile)
        Using sw
            With sw
                ' The leading quote makes this a comment line, so getstr skips it. The first value
                ' read back is the version line.
                .WriteLine("' Written at {0}", Format(Date.Parse(DateTime.Now), "ddMMMyy HH:mm"))
                ' This text must stay "1.0", because SpecialFileRead warns on any other version.
                .WriteLine("1.0   ' strFormatVersion")
                .WriteLine("{0}   ' strMake", strMake)
                .WriteLine("{0}   ' strModel", strModel)
                .WriteLine("{0}   ' strSerNo", strSerNo)
                .WriteLine()
                ' After the version, SpecialFileRead takes four getstr values: make, model, serial
                ' number, then this header. The blank line above is skipped. Adding or removing a
                ' line before this header stops the welder values being read.
                .WriteLine("[Welder data]")
                ' Each value line keeps its trailing quote comment, which getstr cuts off before
                ' CDbl sees the number. The order of these lines must match the getdbl and getint
                ' calls in SpecialFileRead.
                .WriteLine("{0}   ' dblM150Left, offset max angle left at cant -150(+°)", dblM150Left)
                .WriteLine("{0}   ' dblM150Right, offset max angle right at cant -150(+°)", dblM150Right)
                .WriteLine("{0}   ' dblM50Left, offset max angle left at cant -50(+°)", dblM50Left)
                .WriteLine("{0}   ' dblM50Right, Offset max angle right at cant -50(+°)", dblM50Right)
                .WriteLine("{0}   ' dbl0Left, offset max angle left at cant level(+°)", dbl0Left)
                .WriteLine("{0}   ' dbl0Right, offset max angle right at cant level(+°)", dbl0Right)
                .WriteLine("{0}   ' dblP50Left, offset max angle left at cant +50(+°)", dblP50Left)
                .WriteLine("{0}   ' dblP50Right, Offset max angle right at cant +50(+°)", dblP50Right)
                .WriteLine("{0}   ' dblP150Left, offset max angle left at cant +150(+°)", dblP150Left)
                .WriteLine("{0}   ' dblP150Right, offset max angle right at cant +150(+°)", dblP150Right)
                .WriteLine("{0}   ' dblSlewTol, slew straight tolerance(+/-°)", dblSlewTol)
                .WriteLine("{0}   ' dblOffsetTol, offset straight tolerance(+/-°)", dblOffsetTol)
                .WriteLine("{0}   ' dwWelderAxlesLocked, 1=must be locked", dwWelderAxlesLocked)
                .WriteLine()
            End With
        End Using
        'Open the file and read all the remaining lines
        SpecialFileRead()
        ' SpecialFileRead has just rebuilt dwCSumSpecial from the values as they were written, so
        ' both checksum copies agree before SumsFileSave stores them.
        dwCSumSpecialFl = dwCSumSpecial
        SumsFileSave()
    End Sub

    ''' <summary>
    ''' Reads special.dat in the same order SpecialFileSave writes it. Each welder value goes
    ''' through getdbl or getint, so dwCSumSpecial covers exactly these thirteen values.
    ''' </summary>
    Public Sub SpecialFileRead()
        Dim strLine As String

        Dim strfile As String
        strfile = strDir & "\special.dat"
        ' With no file, every welder value and dwCSumSpecial keep whatever they held before.
        If Not System.IO.File.Exists(strfile) Then Exit Sub
        OurFileStreamRead = System.IO.File.OpenText(strfile)
        dwLineNo = 1
        ' usCSum is reset because CRC16 carries it between calls. Without the reset, the result
        ' would depend on earlier reads.
        usCSum = 0

        strFormatVersion = Format(CDbl(getstr()), "0.0")
        ' A version mismatch only warns. The rest of the file is still read.
        If strFormatVersion <> "1.0" Then frmMsg.Show("Requires special.dat format 1.0, found=" & strFormatVersion, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        strLine = getstr()
        strLine = getstr()
        strLine = getstr()
        ' The three reads above only move past make, model and serial number. Their text is
        ' discarded.
        strLine = getstr() 'welder etc
        ' The match must be exact. When it fails, no values are read and dwCSumSpecial becomes 0,
        ' because getstr never feeds the checksum.
        If strLine = "[Welder data]" Then
            getdbl(dblM150Left)
            getdbl(dblM150Right)
            getdbl(dblM50Left)
            getdbl(dblM50Right)
            getdbl(dbl0Left)
            getdbl(dbl0Right)
            getdbl(dblP50Left)
            getdbl(dblP50Right)
            getdbl(dblP150Left)
            getdbl(dblP150Right)
            getdbl(dblSlewTol)
            getdbl(dblOffsetTol)
            getint(dwWelderAxlesLocked)
        End If
        OurFileStreamRead.Close()
        dwCSumSpecial = usCSum
    End Sub

    ''' <summary>
    ''' Searches a code file for a line whose first eight characters equal strKeystr, and sets
    ''' dwValidLogon to 1 on a match. The matching line is left in the shared strRead, where
    ''' ValidPTSCode parses its permit and expiry fields.
    ''' </summary>
    Public Sub CheckPTSFile(ByVal filename As String)
        Dim strfile As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim strKeyPart As String
        Dim strDodgy As Boolean

        ' When dwValidLogon is already 1, nothing is read, and strRead still holds whatever it
        ' last held.
        If dwValidLogon = 1 Then Exit Sub
        strfile = strDir & filename
        If Not System.IO.File.Exists(strfile) Then Exit Sub

        OurFileStreamRead = System.IO.File.OpenText(strfile)
        dwLineNo = 1
        ' Val is used here instead of CDbl, so a non-numeric version gives "0.0" and a warning
        ' rather than an exception.
        strFormatVersion = Format(Val(getstr()), "0.0")
        If strFormatVersion <> "1.0" Then
            frmMsg.Show("Requires " & filename & " format 1.0, found=" & strFormatVersion, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        Else
            strRead = getstr() 'ptscodes.dat
            strRead = getstr() 'make
            strRead = getstr() 'model
            strRead = getstr() 'serno
            ' The fourth read after the version must be a section header starting with "[".
            ' Otherwise no codes are checked.
            If Not strRead.StartsWith("[") Then
                frmMsg.Show(filename & " error, '" & strRead & "' at line " & dwLineNo, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            Else
                For i = 1 To 1000
                    strRead = getstr() 'code, expiration date, permits
                    ' getstr returns "" only at end of stream, so the loop ends at the end of the
                    ' file or after 1000 code lines.
                    If strRead = "" Then Exit For
                    j = 1
                    ' ParseTab with j = 1 returns the text before the first comma or tab. For
                    ' "12345678,3,..." that is "12345678".
                    strKeyPart = ParseTab(strRead, j)
                    strDodgy = False
                    ' A key part passes when it has at least eight characters, the first eight are
                    ' digits and no later character is a digit. So "12345678" and "12345678A"
                    ' pass, while "1234567" and "123456789" are flagged.
                    If strKeyPart.Length < 8 Then
                        strDodgy = True
                    Else
                        For k = 0 To strKeyPart.Length - 1
                            If k < 8 Then
                                If Not Char.IsDigit(strKeyPart.Chars(k)) Then strDodgy = True
                            Else
                                If Char.IsDigit(strKeyPart.Chars(k)) Then strDodgy = True
                            End If
                        Next
                    End If
                    If strDodgy Then
                        frmMsg.Show(filename & " error, code '" & strRead & "' at line " & dwLineNo, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                    Else
                        ' The validation above guarantees at least eight characters, so
                        ' Substring(0, 8) cannot throw here.
                        strKeyPart = strRead.Substring(0, 8)
                        If strKeyPart = strKeystr Then
                            dwValidLogon = 1
                            Exit For
                        End If
                    End If
                Next
            End If
        End If
        OurFileStreamRead.Close()
    End Sub

    ''' <summary>
    ''' Decides dwValidLogon, strDriverId and dwPermits from strKeystr. Two literal codes are
    ''' checked first. Without ptscodes.dat, any eight-character key is accepted. Otherwise
    ''' ptscodes.dat is searched, then tempcodes.dat, and a tempcodes entry also has to pass its
    ''' expiry date.
    ''' </summary>
    Public Sub ValidPTSCode()
        Dim i As Integer

        If strKeystr = "44463749" Then
            'Old password was entered
            frmMsg.Show(Messages.dsNewPass & " PTS " & Messages.dsPassword.ToLower, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            dwValidLogon = 0
            LogStr = "Old password entered for PTS @ " & DateTime.Now
            planning.LogToFile(LOGFILENAME, 0)
        ElseIf strKeystr = "44469817" Then
            strDriverId = "00000000"
            dwValidLogon = 1
            dwPermits = 0
        ElseIf Not System.IO.File.Exists(strDir & "\ptscodes.dat") Then
            'if ptscodes.dat is not found then accept 8-digit temp code or user code, this is for testing only
            If strKeystr.Length = 8 Then
                ' Only the length is checked on this path, so any eight characters are accepted,
                ' with no permits.
                strDriverId = strKeystr
                dwPermits = 0
                dwValidLogon = 1
            End If
        Else
            ' dwValidLogon must not already be 1 at this point. Otherwise CheckPTSFile returns at
            ' once and strRead holds a stale line.
            CheckPTSFile("\ptscodes.dat")

            If dwValidLogon = 1 Then
                strDriverId = strKeystr
                i = 1
                ' The first ParseTab call skips the code field, so the permit count comes from the
                ' second field.
                ParseTab(strRead, i)
                dwPermits = Val(ParseTab(strRead, i))
            Else
                CheckPTSFile("\tempcodes.dat")
                If dwValidLogon = 1 Then
                    strDriverId = strKeystr
                    i = 1
                    ParseTab(strRead, i)
                    dwPermits = Val(ParseTab(strRead, i))
                    ' Skips the third field, the access code that SaveTempCode writes, so the next
                    ' field read is the expiry date.
                    ParseTab(strRead, i)
                    Try
                        ' If this conversion throws, Date.MaxValue is used, so the entry never
                        ' counts as expired.
                        dtExpiry = ParseTab(strRead, i)
                    Catch
                        'ignore errors
                        dtExpiry = Date.MaxValue
                    End Try
                    ' An entry dated today is still valid. Only earlier dates reset the logon.
                    If dtExpiry < DateTime.Now.Date Then dwValidLogon = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Decodes a numeric access code and, if it belongs to this crane, checks whether tempcodes.dat
    ''' already lists it. dwValidLogon is set to 3 only when the code decodes correctly and is not
    ''' found in the list.
    ''' </summary>
    Public Sub CheckAccessCode()
        Dim p As Integer
        Dim j As Integer
        Dim i As Integer
        Dim k As Integer
        Dim strLine As String
        Dim sRead As String
        Dim ptsfile As String = strDir & "\ptscodes.dat"
        'No ptscodes.dat means no locking of logon
        If Not System.IO.File.Exists(ptsfile) Then Exit Sub

        ' For example, 1533 passes: 1533 / 21 = 73, so the permits are 73 Mod 10 = 3, and the
        ' crane part is 7 Mod 100 = 7, which must equal dwCraneCode. Any value that is not a
        ' multiple of 21 exits here.
        dwAccessCode = Val(strKeystr)
        If (dwAccessCode Mod 21) <> 0 Then Exit Sub
        p = dwAccessCode \ 21
        'Extract the logoff permits
        dwPermits = p Mod 10
        p = p \ 10
        j = p Mod 100
        If j <> dwCraneCode Then Exit Sub

        ptsfile = strDir & "\tempcodes.dat"
        ' Without tempcodes.dat there is nothing to compare against, so the decoded code is
        ' treated as new.
        If Not System.IO.File.Exists(ptsfile) Then
            dwValidLogon = 3 'valid - a new code
            Exit Sub
        End If

        OurFileStreamRead = System.IO.File.OpenText(ptsfile)
        dwLineNo = 1
        strFormatVersion = Format(CDbl(getstr()), "0.0")
        If strFormatVersion <> "1.0" Then frmMsg.Show("Requires tempcodes.dat format 1.0, found=" & strFormatVersion, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        strLine = getstr() 'tempcodes.dat
        strLine = getstr() 'make
        strLine = getstr() 'model
        strLine = getstr() 'serno
        ' The comparison ignores case. As in CheckPTSFile, the fourth read after the version must
        ' be the header.
        If strLine.ToLower = "[temp codes]" Then
            For i = 1 To 1000
                strLine = getstr()
                If strLine = "" Then Exit For
                k = 1
                ' Two ParseTab calls skip the code and permit fields. The third field is the
                ' access code, in the layout that SaveTempCode writes.
                ParseTab(strLine, k)
                ParseTab(strLine, k)
                sRead = ParseTab(strLine, k)
                If sRead = strKeystr Then
                    'access code found in list
                    OurFileStreamRead.Close()
                    Exit Sub 'now need to check for a login code
                End If
            Next
        End If
        OurFileStreamRead.Close()
        'access code not found, save a new login
        dwValidLogon = 3
    End Sub

    ''' <summary>
    ''' Appends a temporary code line to tempcodes.dat, first writing the header that
    ''' CheckAccessCode expects if the file is new. The line holds strKeystr, dwPermits,
    ''' dwAccessCode and an expiry date 28 days ahead. The function always returns 1.
    ''' </summary>
    Public Function SaveTempCode() As Integer
        Dim strfile As String
        strfile = strDir & "\tempcodes.dat"
        If Not System.IO.File.Exists(strfile) Then
            sw = System.IO.File.AppendText(strfile)
            With sw
                .WriteLine("' Written at {0}", Format(Date.Parse(DateTime.Now), "ddMMMyy HH:mm"))
                .WriteLine("1.0   ' strFormatVersion")
                .WriteLine("{0}   ' strMake", strMake)
                .WriteLine("{0}   ' strModel", strModel)
                .WriteLine("{0}   ' strSerNo", strSerNo)
                .WriteLine()
                .WriteLine("[temp codes]")
            End With
        Else
            sw = System.IO.File.AppendText(strfile)
        End If
        ' The fields are comma-separated in the same order ValidPTSCode and CheckAccessCode read
        ' them. The trailing quote comment is cut off by getstr when the line is read back.
        sw.WriteLine("{0},{1},{2},{3}   ' added automatically", strKeystr, dwPermits, dwAccessCode, Format(DateTime.Now.AddDays(28), "ddMMMyy"))
        strDriverId = strKeystr
        sw.Close()
        Return 1 'success

    End Function

    ''' <summary>
    ''' Returns True only when the quotient computed from dblKeyval exactly equals dblTemp converted
    ''' to Integer, and that value lies in 0 to 12.
    ''' </summary>
    Public Function OldPasscodeCheck() As Boolean
        Dim test As Double
        Dim temp As Integer


        test = (dblKeyval - 44468249) / 113
        temp = dblTemp
        If test = temp Then
            If temp >= 0 And temp <= 12 Then
                OldPasscodeCheck = True
            Else
                OldPasscodeCheck = False
            End If
        Else
            OldPasscodeCheck = False
        End If
    End Function

    Public Sub DoPassCheck()
        Dim test As Double
        test = (dblKeyval - 32769451) / 1907073
        ' Storing the quotient in dwPassNo and comparing it back rejects a fractional quotient. A
        ' whole quotient from 0 to MAX_PASSCODES - 1 is kept, and any other case gives -1.
        dwPassNo = test
        'Now check that test is truly an integer
        If test = dwPassNo Then
            If dwPassNo >= 0 And dwPassNo < MAX_PASSCODES Then
                dwPassNo = dwPassNo 'OK
            Else
                dwPassNo = -1 'fail
            End If
        Else
            dwPassNo = -1 'fail
        End If
    End Sub

    ''' <summary>
    ''' Packs status flags into dwMcStatus, one bit each, by addition. Each term therefore assumes
    ''' its flag is 0 or 1. A larger value would carry into higher bits. Bit 4 is never set, and
    ''' dwLowCapIp appears at both bit 13 and bit 24.
    ''' </summary>
    Public Sub BuildMcStatus()
        'bit 2 = 1 = ground-to-boom override 1 if dwBreakaway=1
        dwMcStatus = dwOverride + (dwEStop << 1) + (dwBreakaway << 2) + (dwRoadDuty << 3)

        dwMcStatus = dwMcStatus + ((DigFlag Or DigRailFlag) << 5)
        ' A True comparison converts to -1, so And 1 reduces it to 1 before the shift into bit 6.
        dwMcStatus = dwMcStatus + (((dwError > 0) And 1) << 6) 'ErrorExists & 1
        dwMcStatus = dwMcStatus + (dwStabDuty << 7)
        dwMcStatus = dwMcStatus + (dwPlcIp And 256) 'bit 8 = 1 = rollers down bit from 5314
        dwMcStatus = dwMcStatus + ((dwTracksOutIp << 9) + (dwCwtInIp << 10) + (dwCwtOutIp << 11))

        If AnalogInputChannels(1).IsAllocated Then
            ' CInt(True) is -1, all bits set, so And &H1000 leaves exactly bit 12 when the value
            ' is above 10, and 0 otherwise.
            dwMcStatus = dwMcStatus + (CInt(AnalogInputChannels(1).UnfilteredCalibratedValue > 10) And &H1000)
            'bit 12 = >10 degree offset cant abs(dblOffset)>10.0#
        End If
        If AnalogInputChannels(3).IsAllocated Then
            dwMcStatus = dwMcStatus + (CInt(AnalogInputChannels(3).UnfilteredCalibratedValue > 10) And &H8000000)
            'bit 27 grad > 0 bit available with offset now used, not tested with 0 gradient
        End If


        dwMcStatus = dwMcStatus + ((dwLowCapIp << 13) + (dwLoRail << 14) + (dwEngineOnIp << 15))
        'changed on B99, should not have any effect as no tandem available for weld crane
        dwMcStatus = dwMcStatus + ((If(TandemLiftInterface.Instance.InTandemLift, 1, 0) << 16) + (dwSafeToUnlockOp << 17) + (dwAxleLockIp << 18))
        dwMcStatus = dwMcStatus + ((dwPressLtd << 19) + ((dwWelding) << 20))
        dwMcStatus = dwMcStatus + ((((dwAlarms And 2) > 0) And 1) << 21)
        'Temp operator error as no distinct alarm available
        dwMcStatus = dwMcStatus + (CInt((dwKswitch And 64) = 64) And &H400000)

        If blnSpeedControlFaultInputEnable Then
            dwMcStatus = dwMcStatus + (((dwSpeedControlFaultIp And 1) Xor 1) << 23)
        Else
            'So long as the operator knows he can get back into gauge and the alarm does not latch
            'then this change makes no functional difference
            dwMcStatus = dwMcStatus + (If(TandemLiftInterface.Instance.InTandemLift And TandemLiftInterface.Instance.IsPaired, 1, 0) << 23)
        End If
        dwMcStatus = dwMcStatus + ((dwLowCapIp << 24) + (dwInGauge << 25) + (dwHookOn << 26))
        ' Only the two low bits of eAxleLocked are kept, and they land in bits 29 and 30.
        dwMcStatus = dwMcStatus + ((CInt(eAxleLocked) And &H3) << 29)
    End Sub


    ''' <summary>
    ''' Appends to a daily trace file named T followed by yyMMdd and .CSV. A new file first gets a
    ''' header. An empty TraceStr writes one data row built from the current readings and
    ''' BuildMcStatus. Any other text is written as its own line. The writer is closed in every
    ''' case.
    ''' </summary>
    Public Sub LogToTrace(ByRef TraceStr As String)
        Dim strFile As String
        Dim strName As String
        Dim fi As System.IO.FileInfo

        'Do not create any files if dwTraceEn = 0
        If dwTraceEn = 0 Then Exit Sub
        'Do stop creating trace files if SD does not exist
        If dwLogIcon > eLogStatus.LogWarning Then Exit Sub

        ' In emulation the trace goes to the program folder. Otherwise the board type picks the
        ' card folder.
        If dwEmulation = 1 Then
            strName = strDir
        Else
            If dwBoard = 2 Then
                strName = "SDMemory"
            Else
                strName = "\Storage Card"
            End If
        End If

        Dim logdate As String = Format(Date.Now, "yyMMdd")
        strFile = strName & "\T" & logdate & ".CSV"
        fi = New System.IO.FileInfo(strFile)

        'If the log file for today does not exist then create it else add data to it
        Try
        ' Both branches open for appending, which also creates the file. Only a new file gets the
        ' header lines.
        If fi.Exists Then
            swl = fi.AppendText
        Else
            swl = fi.AppendText
            With swl
                .WriteLine("'Started at {0} ", Date.Now)
                .WriteLine("'Make: {0}", strMake)
                .WriteLine("'Model: {0}", strModel)
                .WriteLine("'SerialNo: {0}", strSerNo)
                .Write("'Date,LOH(kg),Radius(mm),Height(mm),Slew(deg),Cant(deg),Grad(deg),")
                If dwSpeedUnit = eSpeed.MPH Then
                    .Write("Speed(mph),")
                Else
                    .Write("Speed(km/h),")
                End If
                .WriteLine("DriverId,Capacity(kg),Status,Jib(deg),Dip Extn(mm), Jib Extn(mm), TrackTwistFast, Offset(deg),Cuts, Track Twist(deg)")
            End With
        End If

        ' The data row has the same 18 columns as the header, in the same order. A column added to
        ' one must be added to the other.
        If TraceStr = "" Then
            'build the dwMcStatus word
            BuildMcStatus()
            With swl
                .Write("'{0},", Date.Now)
                .Write("{0:0},", dblMl)
                .Write("{0:0},", dblRadius)
                .Write("{0:0},", dblHeight)
                'do not record slew to more than 1 decimal place to save space as rounding errors in certain circumstances
                .Write("{0:0.0},", Int(dblSlewAngle * 10) / 10)
                .Write("{0:0.0},", dblCantAngle)

                .Write("{0:0.0},", dblGradAngle)
                If dwSpeedUnit = eSpeed.MPH Then
                    .Write("{0:0.0},", dblSpd)
                Else
                    .Write("{0:0.0},", dblSpd * KMHR_MPH_CONVERSION)
                End If
                .Write("'{0},", strDriverId)
                .Write("{0:0},", dblRatedCap)
                ' The status word is always written as eight hex digits, e.g. 4660 becomes
                ' 0x00001234.
                .Write("{0},", "0x" & Right("00000000" & Hex(dwMcStatus), 8))
                .Write("{0:0.0},", dblAltDipperTarg)
                If AnalogInputChannels(1).IsAllocated Then
                    .Write("{0:0},", AnalogInputChannels(1).UnfilteredCalibratedValue)
                Else
                    .Write("{0:0},", 0)
                End If


                If AnalogInputChannels(3).IsAllocated Then
                    .Write("{0:0},", AnalogInputChannels(3).UnfilteredCalibratedValue)
                Else
                    .Write("{0:0},", 0)
                End If
                .Write("{0},", dwTrackTwistFastOp)
                .Write("{0:0.0},", dblOffsetAngle)

                .Write("{0},", "0x" & Right("0000" & Hex(dwMod1Op), 4))
                If dwTrackTwistProtectionOn = 1 Then
                    ' Writes the absolute difference between the forward and rear filtered cant
                    ' readings, rounded to four places. When protection is off, 0 is written
                    ' instead.
                    .Write("{0:0.0000}", Math.Round(Math.Abs(ForwardTrackTwistCantGradAngleSensor.FilteredCalibratedCant - RearTrackTwistCantGradAngleSensor.FilteredCalibratedCant), 4))
                Else
                    .Write("{0:0}", 0)
                End If
                .WriteLine()
            End With
        Else
            'Extra log errors
            swl.WriteLine(TraceStr)
        End If
        Finally
            'Now done. Tidy up
            If swl IsNot Nothing Then swl.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Forwards LogStr to the trace as a raw line. Text containing "Errors" is not written.
    ''' </summary>
    Public Sub AddLogToTrace()
        'Do not create any files if dwTraceEn = 0
        If dwTraceEn = 0 Then Exit Sub

        'Now do the extra logging of errors etc
        If LogStr <> "" Then
            'To avoid jams only add error factor start
            If InStr(LogStr, "Errors") = 0 Then LogToTrace(LogStr)
        End If
    End Sub

    ''' <summary>
    ''' StatusFileSave runs only when the icon value actually changes, so repeated calls with the
    ''' same value cost no file write.
    ''' </summary>
    Public Sub SetLogIcon(ByVal IValue As Integer)
        If dwLogIcon = IValue Then
            'Ignore
        Else
            dwLogIcon = IValue
            StatusFileSave()
        End If
    End Sub


    ''' <summary>
    ''' Keeps the trace card usable. It clears an error icon once the folder exists, deletes one
    ''' file when free space or file count is too high, and sets the warning or error icon. Messages
    ''' appear only when Show is 1.
    ''' </summary>
    Public Sub CheckLogSpace(Optional ByVal Show As Integer = 0)
        Dim FileNames() As String
        Dim RetVal As Integer
        Dim lpFree As ULong
        Dim lpTotal As ULong
        Dim lpFreeTotal As ULong
        Dim l As Boolean = False
        Dim strName As String

        If dwTraceEn = 0 Then Exit Sub
        If dwEmulation = 1 Then Exit Sub
        If dwBoard = 2 Then
            strName = "\SDMemory"
        Else
            strName = "\Storage Card"
        End If

        If System.IO.Directory.Exists(strName) Then
            'now should we delete files
            'it appears that card has been inserted so set the file type
            'to generate logs
            If dwLogIcon = eLogStatus.LogError Then SetLogIcon(eLogStatus.LogOK)

            'First look at disk space and store that as dwLogIcon
            RetVal = GetDiskFreeSpaceEx(strName, lpFree, lpTotal, lpFreeTotal)
            If RetVal > 0 Then

                'If diskspace < 10Mbytes then attempt to remove 5 traces and
                If lpFree < 10000000D Then
                    ' Only one file is removed per call, the first in sorted order. Because trace
                    ' names are T followed by yyMMdd, older traces sort before newer ones, while
                    ' other files in the folder sort by their own names.
                    Try
                        FileNames = System.IO.Directory.GetFiles(strName)
                        Array.Sort(FileNames)
                        System.IO.File.Delete(FileNames(0)) 'remove 1 files
                        If Show = 1 Then frmMsg.Show(Messages.dsLogfileRemoved, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                    Catch
                        If Show = 1 Then frmMsg.Show(Messages.dsNotraces, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                        SetLogIcon(eLogStatus.LogError) 'cannot write to log
                    End Try
                End If
                'Set the amber warning if disk space < 100Mbytes, at 50 traces
                If lpFree < 100000000D Then
                    If Show = 1 Then frmMsg.Show(Messages.dsSDFilling, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                    SetLogIcon(eLogStatus.LogWarning)
                End If
            End If

            'Next look at the total file count. This will be less of an issue when we get 256Mb SD cards
            Try
                FileNames = System.IO.Directory.GetFiles(strName)
                'Use try catch to trap lack of disk space or a directory that is not an SD card
                RetVal = FileNames.GetLength(0)
                ' Above 410 files one file is deleted. Above 400 the warning icon is set as well,
                ' so both happen for counts above 410.
                If RetVal > 410 Then
                    Array.Sort(FileNames)
                    System.IO.File.Delete(FileNames(0)) 'remove 1 files
                    If Show = 1 Then frmMsg.Show(Messages.dsLogfileRemoved, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                End If
                If RetVal > 400 Then
                    If Show = 1 Then frmMsg.Show(Messages.dsSDFilling, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                    SetLogIcon(eLogStatus.LogWarning)
                End If
            Catch
                ' No disc space is the error but lets keep going
                If Show = 1 Then frmMsg.Show(Messages.dsNotraces, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                SetLogIcon(eLogStatus.LogError) 'cannot write to log
            End Try
        Else
            'no SD card is present
            If Show = 1 Then frmMsg.Show(Messages.dsNocard, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            SetLogIcon(eLogStatus.LogError) 'cannot write to log
        End If
    End Sub

    ''' <summary>
    ''' The file name is joined to strDir with a backslash, and a message reports the result either
    ''' way.
    ''' </summary>
    Public Sub DelFile(ByVal FileName As String)
        Dim strFile As String
        strFile = strDir
        strFile = strFile & "\" & FileName
        If Not System.IO.File.Exists(strFile) Then
            frmMsg.Show(Messages.dsNofile & " " & Messages.dsToDel & strFile, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            Exit Sub
        End If
        System.IO.File.Delete(strFile)
        frmMsg.Show(strFile & " " & Messages.dsFileDel, MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
    End Sub

    ''' <summary>
    ''' p is a 1-based position into sr, and afterwards it points past the separator. For "1234,5,6"
    ''' with p = 1, the calls return "1234", "5" and "6", leaving p at 6, 8 and then -1. A further
    ''' call with p = -1 throws inside IndexOfAny and returns "".
    ''' </summary>
    Public Function ParseTab(ByRef sr As String, ByRef p As Integer) As String
        Static t As Integer
        Try
            t = sr.IndexOfAny({","c, ControlChars.Tab}, p)
        Catch
            Return ""
        End Try
        If t = -1 Then
            ParseTab = Mid(sr, p)
            p = t
        Else
            ParseTab = Mid(sr, p, t - p + 1)
            p = t + 2
        End If
    End Function


    ''' <summary>
    ''' Splits on commas only, in the same way as ParseTab. A failed search sets dwTFileWrite to 1
    ''' and returns "0" instead of "".
    ''' </summary>
    Public Function ParseCSV(ByRef sr As String, ByRef p As Integer) As String
        Static c As Integer
        Try
            c = sr.IndexOf(",", p)
        Catch
            dwTFileWrite = 1
            Return "0"
        End Try
        If c = -1 Then
            ParseCSV = Mid(sr, p)
            p = c
        Else
            ParseCSV = Mid(sr, p, c - p + 1)
            p = c + 2
        End If
    End Function

    ''' <summary>
    ''' Mixes thirteen fields of Rw into usCSum in a fixed order. Because the checksum carries over
    ''' between calls, reordering these lines changes the result.
    ''' </summary>
    Public Sub CrcRw(ByRef Rw As TippingCS)

        CRC16(Rw.TypedLoad)
        CRC16(Rw.Stub)
        CRC16(Rw.Fore)
        CRC16(Rw.Dipper)
        CRC16(Rw.Slew)
        CRC16(Rw.Cant)
        CRC16(Rw.Grad)
        CRC16(Rw.PLtd)
        CRC16(Rw.x)
        CRC16(Rw.z)
        CRC16(Rw.r)
        CRC16(Rw.CWt)
        CRC16(Rw.Extn)
    End Sub
End Module
