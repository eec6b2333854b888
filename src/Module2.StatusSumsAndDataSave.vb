' Keeps three machine files in strDir: a small status file of five flag values, a checksum file,
' and data.dat with the full geometry and mass values. Each save deletes the old file and writes a
' fresh one line by line. Each read opens the shared OurFileStreamRead and pulls values with
' getstr, getint and gethex, in the order they were written. The *Save shadow variables let
' StatusFileSave skip writing when nothing has changed. The *Fl checksums read from checksums.dat
' are compared with calculated sums by PowerUpCheckSums, and DataFileSave ends by rereading
' data.dat and rewriting checksums.dat so the stored sum matches the new file.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Module Module2

    ''' <summary>
    ''' Writes status.dat only when at least one of five status values differs from its shadow copy,
    ''' so frequent calls cost nothing while nothing changes. Each shadow is refreshed as it is
    ''' compared, so a value that changes once leads to one write, not one write per call. It builds
    ''' its path from strExeDir, which StatusFileRead sets.
    ''' </summary>
    Sub StatusFileSave()
        ' record status of things that might change
        ' kept in a separate file so can can be saved often with out too much wear n tear
        Dim pstatusfilename As String
        ' Holds the change count across the five comparisons below.
        Dim DiffCount As Integer

        ' A changed value counts as -1 because CInt(True) is -1 in Visual Basic, so with two of
        ' the five values changed the total ends at -2. Every term is 0 or -1, so the total is
        ' zero only when nothing changed.
        DiffCount = CInt(dwLogIconSave <> dwLogIcon)
        ' The shadow is updated right after its comparison, so the next call measures change from
        ' this value.
        dwLogIconSave = dwLogIcon

        DiffCount += CInt(dwRoadRailErrorSave <> dwRoadRailError)
        dwRoadRailErrorSave = dwRoadRailError

        DiffCount += CInt(dwLoRailSave <> dwLoRail)
        dwLoRailSave = dwLoRail

        DiffCount += CInt(dwRailGearAllowSave <> dwRailGearAllow)
        dwRailGearAllowSave = dwRailGearAllow

        DiffCount += CInt(dwAltDipFitSave <> dwAltDipFit)
        dwAltDipFitSave = dwAltDipFit

        If DiffCount = 0 Then Exit Sub ' nothing to save

        pstatusfilename = strExeDir & "\status.dat"
        ' Deleting first makes AppendText below start an empty file instead of adding to the old
        ' contents.
        If File.Exists(pstatusfilename) = True Then
            File.Delete(pstatusfilename)
        End If

        ' Using closes and flushes the writer when the block ends, including when a WriteLine
        ' throws.
        Using sw = File.AppendText(pstatusfilename)
            ' Header remark with a timestamp: day, abbreviated month name and two-digit year,
            ' followed by 24-hour time with seconds.
            sw.WriteLine("' Written at {0}", Format(Date.Now, "ddMMMyy HH:mm:ss"))
            ' Writes a fixed string in the first value slot; StatusFileRead reads this slot with
            ' getstr and discards it before reading the five integers.
            sw.WriteLine("{0}   ' current dataexe", "dataexe")
            ' Each value line holds the value first, then spaces and an apostrophe remark.
            ' StatusFileRead takes the five values in exactly this order, so adding or moving a
            ' line here needs the same change there.
            sw.WriteLine("{0}   ' dwLogIcon, logging status", dwLogIcon)
            sw.WriteLine("{0}   ' dwRoadRailError, Road - rail gear error", dwRoadRailError)
            sw.WriteLine("{0}   ' dwLoRail, 1 = low rail operation/output", dwLoRail)
            sw.WriteLine("{0}   ' dwRailGearAllow, allow rail gear direction",
                         dwRailGearAllow)
            sw.WriteLine("{0}   ' dwAltDipFit, 1=jib is fitted", dwAltDipFit)
        End Using
    End Sub

    ''' <summary>
    ''' Loads the five status values from status.dat at start-up and copies each into its shadow, so
    ''' the next StatusFileSave writes only on a real change. If the file is missing, all values and
    ''' shadows stay as they were.
    ''' </summary>
    Sub StatusFileRead()
        Dim fStatEx As Boolean
        Dim strx, pstatusfilename As String

        ' StatusFileSave builds its path from strExeDir, so it writes to the folder this routine
        ' reads from only after this line has run.
        strExeDir = strDir

        pstatusfilename = strExeDir & "\status.dat"

        fStatEx = File.Exists(pstatusfilename)
        ' With no status file yet, the current values and shadows are kept.
        If fStatEx = False Then Exit Sub

        'Open a StreamReader stream.
        OurFileStreamRead = File.OpenText(pstatusfilename)
        ' dwLineNo is shared module state, restarted at 1 before the get calls read from this
        ' file.
        dwLineNo = 1

        ' The first value slot is a string; it is read into strx and not used further, so only its
        ' position matters.
        strx = RTrim(getstr())
        ' getint fills the passed variable by reference; each pair of lines loads a value and then
        ' sets its shadow equal to it.
        getint(dwLogIcon)
        dwLogIconSave = dwLogIcon
        getint(dwRoadRailError)
        dwRoadRailErrorSave = dwRoadRailError
        getint(dwLoRail)
        dwLoRailSave = dwLoRail
        getint(dwRailGearAllow)
        dwRailGearAllowSave = dwRailGearAllow
        getint(dwAltDipFit)
        dwAltDipFitSave = dwAltDipFit

        ' Closes the shared reader so the file is released before a later StatusFileSave deletes
        ' and rewrites it.
        OurFileStreamRead.Close()
    End Sub

    ''' <summary>
    ''' Rewrites checksums.dat in strDir with make, model, serial number and the eight stored *Fl
    ''' checksums, each passed through Hex4. SumsFileRead expects this layout: the format version
    ''' first, then three identity lines, then the sums in this order.
    ''' </summary>
    Sub SumsFileSave()
        Dim pchecksumfilename As String

        pchecksumfilename = strDir & "\checksums.dat"

        ' Deleting first makes AppendText start a new file rather than appending.
        If File.Exists(pchecksumfilename) = True Then
            File.Delete(pchecksumfilename)
        End If

        ' sw is a module-level writer, not a local one; Using (sw) below disposes it when the
        ' block ends.
        sw = File.AppendText(pchecksumfilename)


        Using (sw)
            sw.WriteLine("' Written at {0}", Format(Date.Now, "ddMMMyy HH:mm:ss"))
            ' SumsFileRead checks this version literal; after formatting, its value must be
            ' exactly 1.0.
            sw.WriteLine("1.0   ' strFormatVersion")
            ' SumsFileRead reads these three identity lines and discards them.
            sw.WriteLine("{0}   ' strMake", strMake)
            sw.WriteLine("{0}   ' strModel", strModel)
            sw.WriteLine("{0}   ' strSerNo", strSerNo)
            sw.WriteLine()
            ' The eight lines of this section must stay in the same order as the gethex calls in
            ' SumsFileRead.
            sw.WriteLine("' Checksums of files in hex")
            sw.WriteLine("{0}   ' dwCSumDataFl,data.dat", Hex4(dwCSumDataFl))
            sw.WriteLine("{0}   ' dwCSumSettingsFl,settings.dat", Hex4(dwCSumSettingsFl))
            sw.WriteLine("{0}   ' dwCSumUserFl,user.dat", Hex4(dwCSumUserFl))
            sw.WriteLine("{0}   ' dwCSumSpecialFl,special.dat", Hex4(dwCSumSpecialFl))
            sw.WriteLine("{0}   ' dwCSumTippingFl,tipping.dat", Hex4(dwCSumTippingFl))
            sw.WriteLine("{0}   ' dwCSumTipping2Fl,tipping2.dat", Hex4(dwCSumTipping2Fl))
            sw.WriteLine("{0}   ' dwCSumTippaltFl,tippalt.dat", Hex4(dwCSumTippaltFl))
            sw.WriteLine("{0}   ' dwCSumTippalt2Fl,tippalt2.dat", Hex4(dwCSumTippalt2Fl))
        End Using
    End Sub

    ''' <summary>
    ''' Loads the eight stored checksums from checksums.dat into the *Fl variables for
    ''' PowerUpCheckSums to compare. A missing file leaves them unchanged. A wrong format version
    ''' only shows a message, and reading carries on.
    ''' </summary>
    Sub SumsFileRead()
        Dim fDatEx As Boolean
        Dim strTemp, pchecksumfilename As String

        ' checksums.dat sits in strDir, the same folder DataFileSave writes data.dat to.
        pchecksumfilename = strDir & "\checksums.dat"

        fDatEx = File.Exists(pchecksumfilename)
        If fDatEx = False Then Exit Sub 'No point carrying on when the data file doesnt exist!

        'Open a StreamReader stream.
        OurFileStreamRead = File.OpenText(pchecksumfilename)
        ' dwLineNo is restarted at 1 for this file before any get call.
        dwLineNo = 1


        ' Normalises the version text to one decimal place, so "1" and "1.00" both become "1.0"
        ' and pass the check below. Text that is not a number makes CDbl throw.
        strFormatVersion = Format(CDbl(getstr()), "0.0")
        If strFormatVersion <> "1.0" Then
            ' Warns but does not stop; the remaining lines are still read with the 1.0 layout.
            frmMsg.Show("Requires checksums.dat format 1.0, found=" & strFormatVersion,
                        MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        End If


        ' Skips the strMake, strModel and strSerNo lines; only their positions matter here.
        strTemp = getstr()
        strTemp = getstr()
        strTemp = getstr()

        ' gethex fills each *Fl by reference, in the same order SumsFileSave writes them.
        gethex(dwCSumDataFl)
        gethex(dwCSumSettingsFl)
        gethex(dwCSumUserFl)
        gethex(dwCSumSpecialFl)
        gethex(dwCSumTippingFl)
        gethex(dwCSumTipping2Fl)
        gethex(dwCSumTippaltFl)
        gethex(dwCSumTippalt2Fl)

        ' Close the stream to the file.
        OurFileStreamRead.Close()
    End Sub

    ''' <summary>
    ''' Compares a checksum read from file with a calculated one. Only when they differ does it show
    ''' a message and write a log line; equal values do nothing. Both values are shown through Hex4,
    ''' the read value first, then " to ", then the calculated value.
    ''' </summary>
    Sub SumError(RdVal As Integer, CalcVal As Integer, Filename As String)
        If RdVal <> CalcVal Then
            ' LogStr and strTemp are shared module variables and are overwritten here.
            LogStr = Filename & " " & Messages.dsCSumFail & " "
            strTemp = Hex4(RdVal) & " to " & Hex4(CalcVal)
            ' The dialog shows the file name and failure text on one line and the two values on a
            ' second line.
            frmMsg.Show(LogStr & vbCrLf & strTemp,
                        MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            ' LogStr is then extended into a single line joined by " - ", so it holds the one-line
            ' form when LogToFile is called.
            LogStr = LogStr & " - " & strTemp
            planning.LogToFile(LOGFILENAME, 0)
        End If
    End Sub

    ''' <summary>
    ''' Runs the start-up comparison of each stored checksum against its calculated counterpart.
    ''' Each mismatch is reported on its own, so one call can report several.
    ''' </summary>
    Sub PowerUpCheckSums()
        SumError(dwCSumDataFl, dwCSumData, "data.dat")
        SumError(dwCSumSettingsFl, dwCSumSettings, "settings.dat")
        SumError(dwCSumUserFl, dwCSumUser, "user.dat")
        SumError(dwCSumSpecialFl, dwCSumSpecial, "special.dat")
        ' The file name argument is used only as the label in the message and log line.
        SumError(dwCSumTippingFl, dwCSumTipping, "tipping.csv")
        SumError(dwCSumTipping2Fl, dwCSumTipping2, "tipping2.csv")
        ' The two alternate tipping sums are compared only when dwCwtOpt is nonzero; when it is
        ' zero, they are never checked.
        If dwCwtOpt <> 0 Then
            SumError(dwCSumTippaltFl, dwCSumTippalt, "tippalt.csv")
            SumError(dwCSumTippalt2Fl, dwCSumTippalt2, "tippalt2.csv")
        End If
    End Sub


    ''' <summary>
    ''' Rewrites data.dat in strDir from the current in-memory values, then rereads it and stores
    ''' the new checksum in checksums.dat. The values are written in a fixed order, grouped under
    ''' remark headings; each value line is the value, then spaces, then an apostrophe remark naming
    ''' it.
    ''' </summary>
    Sub DataFileSave()
        Dim pdatafilename As String

        pdatafilename = strDir & "\data.dat"

        ' Deleting first makes AppendText start a new file rather than appending.
        If File.Exists(pdatafilename) = True Then
            File.Delete(pdatafilename)
        End If

        ' This is the module-level writer, which Using (sw) below disposes.
        sw = File.AppendText(pdatafilename)


        Using (sw)
            ' This timestamp stops at minutes, unlike the status and checksum headers, which
            ' include seconds.
            sw.WriteLine("' Written at {0}", Format(Date.Parse(CStr(Date.Now)), "ddMMMyy HH:mm"))
            ' These two remark lines are notes only and carry no values.
            sw.WriteLine("' To transfer access \\workpc.example\workpc (c) from My Computer in CE/emulator")
            sw.WriteLine("' or web access Aurora http:\\192.168.1.201 =Storage Card\WWW from workpc.example")
            ' The format version of this layout comes before the three identity lines, as in the
            ' checksum file.
            sw.WriteLine("2.2   ' strFormatVersion")
            sw.WriteLine("{0}   ' strMake", strMake)
            sw.WriteLine("{0}   ' strModel", strModel)
            sw.WriteLine("{0}   ' strSerNo", strSerNo)
            sw.WriteLine()
            sw.WriteLine("' Lift Ram Data")
            ' Double values are written with Visual Basic's default number-to-text conversion,
            ' with no fixed decimal places.
            sw.WriteLine("{0}   ' dblMrl, mass of 1 lift ram", dblMrl)
            sw.WriteLine("{0}   ' dblUSb, Any lift ram CoG along ram line +/-", dblUSb)
            sw.WriteLine("{0}   ' dblXrlb, side lift ram base to stub pin X", dblXrlb)
            sw.WriteLine("{0}   ' dblYrlb, side lift ram base to stub pin Y", dblYrlb)
            sw.WriteLine("{0}   ' dblHSb, side lift ram end along stub (0 " &
                         "no side ram)" & "", dblHSb)
            sw.WriteLine("{0}   ' dblHrlt, side lift ram end perp to stub", dblHrlt)
            sw.WriteLine("{0}   ' dblXrlbt, centre ram base to stub pin X", dblXrlbt)
            sw.WriteLine("{0}   ' dblYrlbt, centre ram base to stub pin Y", dblYrlbt)
            sw.WriteLine("{0}   ' dblHSbt,  centre lift ram end along stub" &
                         " (0 no centre ram)", dblHSbt)
            sw.WriteLine("{0}   ' dblHrltt, centre lift ram end perp to " &
                         "stub", dblHrltt)
            sw.WriteLine("{0}   ' dblr, full side lift ram radius", dblr)
            sw.WriteLine("{0}   ' dblrrod, Ram rod radius", dblrrod)
            sw.WriteLine("{0}   ' dblHydLim, hydraulic limit pressure in bar M315C", dblHydLim)
            ' Efficiency is held as a fraction but written as a percentage with one decimal place;
            ' for example, 0.855 becomes 85.5.
            sw.WriteLine("{0}   ' dblRamEfficiency, lift ram efficiency %", Format(dblRamEfficiency * 100, "0.0"))
            sw.WriteLine()
            sw.WriteLine("' Stub Boom Data")
            sw.WriteLine("{0}   ' dblSb, Stub boom length +", dblSb)
            sw.WriteLine("{0}   ' dblXs stub pin X to origin", dblXs)
            sw.WriteLine("{0}   ' dblYs road stub pin Y to origin", dblYs)
            sw.WriteLine("{0}   ' dblMps, Mass of stub boom pin", dblMps)
            sw.WriteLine("{0}   ' dblMs, Mass of stub boom", dblMs)
            sw.WriteLine("{0}   ' dblSf, Stub CoGx along link +/-", dblSf)
            sw.WriteLine("{0}   ' dblSg, Stub CoGy perp link +/-", dblSg)
            sw.WriteLine("{0}   ' dblMsc, consolidated mass of stub boom", dblMsc)
            sw.WriteLine("{0}   ' dblSfc, consolidated stub CoGx along link", dblSfc)
            sw.WriteLine("{0}   ' dblSgc, consolidated stub CoGy perp link", dblSgc)
            sw.WriteLine()
            sw.WriteLine("' Fore Boom Data")
            sw.WriteLine("{0}   ' dblFb, Fore boom length +", dblFb)
            sw.WriteLine("{0}   ' dblMpf, Mass of fore boom pin", dblMpf)
            sw.WriteLine("{0}   ' dblMf, Mass of foreboom (0 for monoboom)", dblMf)
            sw.WriteLine("{0}   ' dblFf, Fore CoGx along link +/-", dblFf)
            sw.WriteLine("{0}   ' dblFg, Fore CoGy perp link +/-", dblFg)
            sw.WriteLine("{0}   ' dblMrf, Mass of fore boom ram", dblMrf)
            sw.WriteLine("{0}   ' dblVFb, Fore ram CoGx along link +/-", dblVFb)
            sw.WriteLine("{0}   ' dblGfr, Fore ram CoG perp link +/-", dblGfr)
            sw.WriteLine("{0}   ' dblMfc, consolidated mass of foreboom (0 " &
                         "for monoboom)", dblMfc)
            sw.WriteLine("{0}   ' dblFfc, consolidated fore CoGx along link +/-", dblFfc)
            sw.WriteLine("{0}   ' dblFgc, consolidated fore CoGy perp link +/-", dblFgc)
            sw.WriteLine("{0}   ' dblFbr, fore boom back radius", dblFbr)
            sw.WriteLine()
            sw.WriteLine("' Dipper Data")
            sw.WriteLine("{0}   ' dblDb, Dipper boom length +", dblDb)
            sw.WriteLine("{0}   ' dblMpd, Mass of dipper boom pin", dblMpd)
            sw.WriteLine("{0}   ' dblMd, Mass of dipper boom", dblMd)
            sw.WriteLine("{0}   ' dblDf, Dipper CoGx along link +/-", dblDf)
            sw.WriteLine("{0}   ' dblDg, Dipper CoGy perp link +/-", dblDg)
            sw.WriteLine("{0}   ' dblMrd, Mass of dipper ram", dblMrd)
            sw.WriteLine("{0}   ' dblMpe, Mass of dipper ram end pin", dblMpe)
            sw.WriteLine("{0}   ' dblWFb, Dipper ram CoGx along fore +/-", dblWFb)
            sw.WriteLine("{0}   ' dblGrd, Dipper ram CoGy perp fore +/-", dblGrd)
            sw.WriteLine("{0}   ' dblMdc, consolidated mass of dipper boom", dblMdc)
            sw.WriteLine("{0}   ' dblDfc, consolidated dipper CoGx along link", dblDfc)
            sw.WriteLine("{0}   ' dblDgc, consolidated dipper CoGy perp link", dblDgc)
            sw.WriteLine("{0}   ' dblDbr, dipper boom back radius +", dblDbr)
            sw.WriteLine()
            sw.WriteLine("' Jib/Telejib/Alt(short) Dipper Data")
            sw.WriteLine("{0}   ' dblAltDb, basic jib X length +", dblAltDb)
            sw.WriteLine("{0}   ' dblAltMpd, mass of jib boom pin", dblAltMpd)
            sw.WriteLine("{0}   ' dblAltMd, mass of jib boom", dblAltMd)
            sw.WriteLine("{0}   ' dblAltDf, jib base CoGx along link +/-", dblAltDf)
            sw.WriteLine("{0}   ' dblAltDg, jib base CoGy perp link +/-", dblAltDg)
            sw.WriteLine("{0}   ' dblAltMrd, mass of jib end", dblAltMrd)
            sw.WriteLine("{0}   ' dblAltMpe, mass of jib end pin", dblAltMpe)
            sw.WriteLine("{0}   ' dblAltWFb, jib CoGx back from end -", dblAltWFb)
            sw.WriteLine("{0}   ' dblAltGrd, jib end CoGy perp link +/-", dblAltGrd)
            sw.WriteLine("{0}   ' dblAltMdc, consolidated mass of jib boom", dblAltMdc)
            sw.WriteLine("{0}   ' dblAltDfc, consolidated jib CoGx along link +/-", dblAltDfc)
            sw.WriteLine("{0}   ' dblAltDgc, consolidated jib CoGy perp link +/-", dblAltDgc)
            sw.WriteLine("{0}   ' dblAltDbr, jib boom back radius +", dblAltDbr)
            sw.WriteLine()
            sw.WriteLine("' Bucket/Tool Data")
            sw.WriteLine("{0}   ' dblMpb, Mass of bucket pin", dblMpb)
            sw.WriteLine("{0}   ' dblMbuc, Mass of bucket", dblMbuc)
            sw.WriteLine("{0}   ' dblMrb, Mass of bucket ram", dblMrb)
            sw.WriteLine("{0}   ' dblKDb, Bucket ram CoGx along link +/-", dblKDb)
            sw.WriteLine("{0}   ' dblGrb, Bucket ram CoGy perp link +/-", dblGrb)
            sw.WriteLine("{0}   ' dblMil, Mass of bucket link idler", dblMil)
            sw.WriteLine("{0}   ' dblMip, Mass of idler pins", dblMip)
            sw.WriteLine("{0}   ' dblJDb, Idler link CoGx along link +/-", dblJDb)
            sw.WriteLine("{0}   ' dblGil, Idler link CoGy perp link +/-", dblGil)
            sw.WriteLine("{0}   ' dblMpl, Mass of bucket link power (removed)", dblMpl)
            sw.WriteLine("{0}   ' dblQDb, Power link CoGx along link +/-", dblQDb)
            sw.WriteLine("{0}   ' dblGpl, Power link CoGy perp link +/-", dblGpl)
            sw.WriteLine()
            sw.WriteLine("' Turret Data")
            sw.WriteLine("{0}   ' dblMcw, Mass of counterweight", dblMcw)
            sw.WriteLine("{0}   ' dblXcw, Counter wt CoG in X direction +/-", dblXcw)
            sw.WriteLine("{0}   ' dblMe, Mass of excavator/cab/turret body", dblMe)
            sw.WriteLine("{0}   ' dblXe, Excavator/cab/turret CoG in X direction +/-", dblXe)
            sw.WriteLine("{0}   ' dblTailx, X distance to tail of turret/cab +", dblTailx)
            sw.WriteLine("{0}   ' dblTailz, Z distance across to tail of turret/cab +", dblTailz)
            sw.WriteLine("{0}   ' dblMec, consolidated mass of excavator body", dblMec)
            sw.WriteLine("{0}   ' dblXec, consolidated excavator CoG in X direction +/-", dblXec)
            sw.WriteLine("{0}   ' dblYec, consolidated excavator CoG in Y direction +/-", dblYec)
            sw.WriteLine()
            sw.WriteLine("' Base Data")
            sw.WriteLine("{0}   ' dblMb, Mass of base of excavator", dblMb)
            sw.WriteLine("{0}   ' dblXb, Base CoG in X direction +/-", dblXb)
            sw.WriteLine()
            sw.WriteLine("' Road Data")
            sw.WriteLine("{0}   ' dblXfw, Road front wheel centre in X direction unused", dblXfw)
            sw.WriteLine("{0}   ' dblXwb, Wheel base in X direction unused", dblXwb)
            sw.WriteLine("{0}   ' dblZwb road 1/2 wheel base Z unused", dblZwb)
            sw.WriteLine("{0}   ' dblYcw, Road counter wt CoG Y +/-", dblYcw)
            sw.WriteLine("{0}   ' dblYe road excavator CoG Y +/-", dblYe)
            sw.WriteLine("{0}   ' dblYb road base CoG Y +/-", dblYb)
            sw.WriteLine("{0}   ' dblXrw, Road rear wheel centre in X direction unused", dblXrw)
            ' The dw slew values are written as integers alongside the Double road values.
            sw.WriteLine("{0}   ' dwSmin4Lkd, road ellipse/locked slew at min capacity M315C", dwSmin4Lkd)
            sw.WriteLine("{0}   ' dwSmin4Unlkd, road triangle/unlocked slew at min capacity M315C", dwSmin4Unlkd)
            sw.WriteLine("{0}   ' dwScorn4Unlkd, road triangle/unlocked slew at rear corner M315C", dwScorn4Unlkd)
            sw.WriteLine()
            sw.WriteLine("' Rail Data")
            sw.WriteLine("{0}   ' dblZwbRlLkd, rail 1/2 wheel base Z locked unused", dblZwbRlLkd)
            sw.WriteLine("{0}   ' dblYcwRl, rail counter wt CoG Y +/-", dblYcwRl)
            sw.WriteLine("{0}   ' dblYeRl, rail excavator CoG Y +/-", dblYeRl)
            sw.WriteLine("{0}   ' dblYbRl, rail base CoG Y +/-", dblYbRl)
            sw.WriteLine("{0}   ' dblYsRl, rail stub pin Y +/-", dblYsRl)
            sw.WriteLine("{0}   ' dblXfwRlLkd, Rail front wheel centre in X direction locked, unused", dblXfwRlLkd)
            sw.WriteLine("{0}   ' dblXrwRlLkd, Rail rear wheel centre in X direction locked unused", dblXrwRlLkd)
            sw.WriteLine("{0}   ' dwSmin4LkdRl, rail ellipse/locked slew at min capacity M315C", dwSmin4LkdRl)
            sw.WriteLine("{0}   ' dwSmin4UnlkdRl, rail triangle/unlocked slew at min capacity M315C", dwSmin4UnlkdRl)
            sw.WriteLine("{0}   ' dwScorn4UnlkdRl, rail triangle/unlocked slew at rear corner M315C", dwScorn4UnlkdRl)
            sw.WriteLine("{0}   ' dblXfwRlUlkd, Rail front wheel centre in X direction unlocked, unused", dblXfwRlUlkd)
            sw.WriteLine("{0}   ' dblXrwRlUlkd, Rail rear wheel centre in X direction unlocked unused", dblXrwRlUlkd)
            sw.WriteLine("{0}   ' dblZwbRlUlkd, rail 1/2 wheel base Z unlocked unused", dblZwbRlULkd)
            sw.WriteLine()
            sw.WriteLine("' Cap Reduction Data")
            sw.WriteLine("{0}   ' dblEndPt, cap red end point", dblEndPt)
            sw.WriteLine("{0}   ' dblReducer, cap red % / m", dblReducer)
            sw.WriteLine("{0}   ' dblAltEndPt, alt dipper cap red end point", dblAltEndPt)
            sw.WriteLine("{0}   ' dblAltReducer, alt dipper cap red % / m", dblAltReducer)
            sw.WriteLine("{0}   ' dwRetPressEn, return pressure correction", dwRetPressEn)
            sw.WriteLine()
            sw.WriteLine("' Angle Limits Data")
            sw.WriteLine("{0}   ' dblStubMin, min angle relative to base line", dblStubMin)
            sw.WriteLine("{0}   ' dblStubMax, max angle relative to base line", dblStubMax)
            sw.WriteLine("{0}   ' dblForeMin, min included angle stub to " &
                         "fore", dblForeMin)
            sw.WriteLine("{0}   ' dblForeMax, max included angle stub to " &
                         "fore", dblForeMax)
            sw.WriteLine("{0}   ' dblDipperMin, min included angle " &
                         "stub/fore to dipper",
                         dblDipperMin)
            sw.WriteLine("{0}   ' dblDipperMax, max included angle " &
                         "stub/fore to dipper", dblDipperMax)
            sw.WriteLine("{0}   ' dblAltDipperMin, min included angle " &
                         "stub/fore to alt dipper", dblAltDipperMin)
            sw.WriteLine("{0}   ' dblAltDipperMax, max included angle " &
                         "stub/fore to alt dipper", dblAltDipperMax)
            sw.WriteLine()
            sw.WriteLine("' Data for issue 4+")
            sw.WriteLine("{0}   ' dblYsStab, stabiliser/tracks out road stub pin y to origin", dblYsStab)
            sw.WriteLine("{0}   ' dblCabHeight, road height of cab", dblCabHeight)
            sw.WriteLine("{0}   ' dblXBend, monoboom bend along link", dblXBend)
            sw.WriteLine("{0}   ' dblYBend, monoboom bend perp link", dblYBend)
            sw.WriteLine()
            sw.WriteLine("' Scissor ram data")
            ' The remark lists the meanings of dwRamConfig values 1 to 4.
            sw.WriteLine("{0}   ' dwRamConfig, 1=single,2=pair,3=triple,4=scissor", dwRamConfig)
            sw.WriteLine("{0}   ' dblScissX, X scissor lift ram from stub pin(-)", dblScissX)
            sw.WriteLine("{0}   ' dblScissY, Y scissor lift ram from stub pin +/-", dblScissY)
            sw.WriteLine("{0}   ' dblTopL, length of top link", dblTopL)
            sw.WriteLine("{0}   ' dblTopM, mass of top link", dblTopM)
            sw.WriteLine("{0}   ' dblTopX, dist top link end along stub", dblTopX)
            sw.WriteLine("{0}   ' dblTopY, dist top link end perp stub +/-", dblTopY)
            sw.WriteLine("{0}   ' dblBackL, length of back link", dblBackL)
            sw.WriteLine("{0}   ' dblBackM, mass of back link", dblBackM)
            sw.WriteLine("{0}   ' dblBackX, x back link from stub(-)", dblBackX)
            sw.WriteLine("{0}   ' dblBackY, y back link from stub +/-", dblBackY)
            sw.WriteLine("{0}   ' dblYsLoRl, low rail stub pin Y to origin +/-", dblYsLoRl)
            sw.WriteLine()
            sw.WriteLine("' Hook system data")
            sw.WriteLine("{0}   '  dblAlpX, X ALP along dipper", dblAlpX)
            sw.WriteLine("{0}   '  dblAlpY, Y ALP perp dipper", dblAlpY)
            sw.WriteLine("{0}   '  dblQhDb, Length of quick hitch", dblQhDb)
            sw.WriteLine("{0}   '  dblQhMd, Mass of quick hitch", dblQhMd)
            sw.WriteLine("{0}   '  dblQhDf, cog QH along link", dblQhDf)
            sw.WriteLine("{0}   '  dblQhDg, cog QH perp link", dblQhDg)
            sw.WriteLine("{0}   '  dblTelejibExtL, extended X length of telejib", xdblTelejibExtL)
            sw.WriteLine()
            sw.WriteLine("' Head data")
            sw.WriteLine("{0}   ' dblHeadx, X distance to front of turret/cab +", dblHeadx)
            sw.WriteLine("{0}   ' dblHeadz, Z distance across to front of turret/cab +", dblHeadz)
            sw.WriteLine("{0}   ' dblArmHead, nose height clearance radius +", dblArmHead)
            sw.WriteLine()
            ' From here to the road cap reduction values, lines follow the head data without a new
            ' heading remark.
            sw.WriteLine("{0}   ' dblOffsetL, offset boom length +", dblOffsetL)
            sw.WriteLine("{0}   ' dblTailMax, x distance back to tail centre of turret/cab +", dblTailMax)
            ' As with dblRamEfficiency, a fraction is written as a percentage; for example, 0.9
            ' becomes 90.0.
            sw.WriteLine("{0}   ' dblLimEfficiency, ram limit efficiency %", Format(dblLimEfficiency * 100, "0.0"))
            sw.WriteLine("{0}   ' dblAltStep, telejib offset step y distance +", dblAltStep)
            sw.WriteLine("{0}   ' dblXcwExt, Cwt extended CoG in X direction +/-", dblXcwExt)
            sw.WriteLine("{0}   ' dblZwbOut, tracks out 1/2 wheelbase in Z direction +", dblZwbOut)
            sw.WriteLine("{0}   ' dblRailWhC, rail wheel circumference +", dblRailWhC)
            sw.WriteLine("{0}   ' dblSpdGear, gearing, toothed turns per rail turn +", dblSpdGear)
            sw.WriteLine("{0}   ' dwSpdTeeth, speed wheel tooth count +", dwSpdTeeth)
            sw.WriteLine("{0}   ' dblTailMaxRet, x distance back to centre of cwt retracted +", dblTailMaxRet)
            sw.WriteLine("{0}   ' dblAttHydLim, Attachment pressure limit bar", dblAttHydLim)
            sw.WriteLine("{0}   ' dblZBoomL, offset Z-Boom Left +", dblZBoomL)
            sw.WriteLine("{0}   ' dblZBoomR, offset Z-Boom Right +", dblZBoomR)
            sw.WriteLine("{0}   ' dblZBoomCentral, Z-Boom Central Span +", dblZBoomCentral)
            sw.WriteLine("{0}   ' dblAltDippAlpX, X ALP along ALT dipper", dblAltDippAlpX)
            sw.WriteLine("{0}   ' dblAltDippAlpY, Y ALP perp ALT dipper", dblAltDippAlpY)
            sw.WriteLine("{0}   ' dblZs, stub pin Z to origin", dblZs)
            sw.WriteLine("{0}   ' dblAlp2X, X ALP2 along dipper", dblAlp2X)
            sw.WriteLine("{0}   ' dblAlp2Y, Y ALP2 perp dipper", dblAlp2Y)
            sw.WriteLine("{0}   ' dblAltDippAlp2X , X ALP2 along ALT dipper", dblAltDippAlp2X)
            sw.WriteLine("{0}   ' dblAltDippAlp2Y , Y ALP2 perp ALT dipper", dblAltDippAlp2Y)
            ' The road variables dblEndPtRoad and dblAltEndPtRoad are written here, after the cap
            ' reduction values written earlier in the file.
            sw.WriteLine("{0}   ' dblEndPt, cap red end point", dblEndPtRoad)
            sw.WriteLine("{0}   ' dblReducerRoad, cap red % / m", dblReducerRoad)
            sw.WriteLine("{0}   ' dblAltEndPt, alt dipper cap red end point", dblAltEndPtRoad)
            sw.WriteLine("{0}   ' dblAltReducerRoad, alt dipper cap red % / m", dblAltReducerRoad)
            sw.WriteLine()
            sw.WriteLine("' Rail Data Extended")
            ' The extended rail slew values are appended after all the earlier groups.
            sw.WriteLine("{0}   ' dwSmin4FrontLkdRl, rail front locked/ rear unlocked min", dwSmin4FrontLkdRl)
            sw.WriteLine("{0}   ' dwScorn4FrontLkdRl, rail front locked/ rear unlocked max", dwScorn4FrontLkdRl)
            sw.WriteLine("{0}   ' dwSmin4RearLkdRl, rail rear locked/ front unlocked min", dwSmin4RearLkdRl)
            sw.WriteLine("{0}   ' dwScorn4RearLkdRl, rail rear locked/ front unlocked max", dwScorn4RearLkdRl)
            sw.WriteLine("{0}   ' dblDipperYStep , dipper offset step y distance +", dblDipperYStep)
        End Using 'writes data to disk

        ' The Using block has already closed the file, so DataFileRead reads the complete new
        ' file; according to its own remark, it recalculates dwCSumData.
        DataFileRead() 'this recalculates
        ' Copies the recalculated sum into the stored sum, so PowerUpCheckSums finds them equal
        ' for data.dat after this save.
        dwCSumDataFl = dwCSumData ' tweek sum to saved = recalculated
        ' Must come after the copy above; otherwise checksums.dat would keep the old data.dat sum.
        SumsFileSave() 'save sums file with new sum

    End Sub


End Module
