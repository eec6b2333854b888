' Reads and writes the tipping and backing CSV tables held in module-level arrays, and sets up
' derived ram, corner and option state. OpenTip checks that a file exists, takes a format version
' from its first line, then reopens the file and skips the header so the next getstr call returns
' the first data row. The readers call ParseLine or ParseBLine once per expected row, in the same
' nested lock, cant, gradient and slew order that the writers use. A missing file, an old or
' mismatched format, or recalculated tip values set dwTFileWrite, and the reader then rewrites the
' file from the arrays. The sum left in usCSum after a read is copied into a per-file field, which
' the tipping writers copy into the saved-file field before calling SumsFileSave.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Module Module2
    ''' <summary>
    ''' Fills Rw from the next line returned by getstr, taking comma-separated fields in a fixed
    ''' order, with lIdx as the cursor that ParseCSV moves along the line. It returns False and
    ''' zeroes TypedLoad only when the line is empty; the 1W reader treats that as a short file.
    ''' Every other field of Rw keeps whatever the caller's reused row held before.
    ''' </summary>
    Function ParseLine(ByRef Rw As TippingCS, ByVal tfilename As String, ByVal SlewIdx As Integer) As Boolean
        Dim tfileline As String
        Dim lIdx As Integer

        ParseLine = True
        tfileline = getstr()
        ' An empty line ends parsing before any field is touched, so apart from TypedLoad the
        ' previous row's values stay in Rw.
        If tfileline = "" Then
            Rw.TypedLoad = 0
            ParseLine = False : Exit Function
        End If
        With Rw
            lIdx = 1

            ' These eight leading fields are shared by every format. Val turns text that isn't a
            ' number into 0 instead of failing.
            .TypedLoad = val(ParseCSV(tfileline, lIdx))
            .Stub = val(ParseCSV(tfileline, lIdx))
            .Fore = val(ParseCSV(tfileline, lIdx))
            .Dipper = val(ParseCSV(tfileline, lIdx))
            .Slew = val(ParseCSV(tfileline, lIdx))
            .Cant = val(ParseCSV(tfileline, lIdx))
            .Grad = val(ParseCSV(tfileline, lIdx))
            .PLtd = val(ParseCSV(tfileline, lIdx))
            ' Rows in format 0 carry no LineZ, LineX or LineR columns, so these are cleared to
            ' stop values from the previous row in the reused WkTipRw carrying over.
            .x = 0 : .z = 0 : .r = 0
            ' Format 1 stores LineZ and LineX but no radius, so the tip is recalculated and the
            ' file is flagged for rewriting as 1.1. Format 1.1 also stores LineR. dblTipFormat is
            ' the version that OpenTip read.
            If dblTipFormat = 1 Then
                .z = val(ParseCSV(tfileline, lIdx))
                .x = val(ParseCSV(tfileline, lIdx))
                CalculateTip(Rw)
                dwTFileWrite = 1
            ElseIf dblTipFormat = 1.1 Then
                .z = val(ParseCSV(tfileline, lIdx))
                .x = val(ParseCSV(tfileline, lIdx))
                .r = val(ParseCSV(tfileline, lIdx))
            End If
            ' Dated is read after the optional geometry columns, so its position depends on
            ' dblTipFormat.
            .Dated = ParseCSV(tfileline, lIdx)

            ' dwCwtOpt picks the source of CWt and Extn: 1 reads two more columns, 2 derives them,
            ' and any other value re-reads Dated as the tail of the line.
            If dwCwtOpt = 1 Then ' read CWt,Extn data
                .CWt = 0 : .Extn = 0
                Try
                    .CWt = val(ParseCSV(tfileline, lIdx))
                    .Extn = val(ParseCSV(tfileline, lIdx))
                Catch
                    frmMsg.Show(tfilename + " missing CWt,Extn data", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                End Try
            ElseIf dwCwtOpt = 2 Then
                .Extn = 0
                ' Files whose names start with TIPPING get a CWt of 0. Any other name, such as
                ' TIPPALT.CSV, gets dblXcw - dblXcwExt.
                If tfilename.StartsWith("TIPPING") Then .CWt = 0 Else .CWt = (dblXcw - dblXcwExt)
            Else
                ' Dated becomes everything from two characters past the last comma. Mid is 1-based
                ' and LastIndexOf is 0-based: for "a, 5Jan" LastIndexOf gives 1, lIdx becomes 3,
                ' and Mid returns "5Jan", skipping the space after the comma.
                If lIdx <> -1 Then
                    lIdx = tfileline.LastIndexOf(",") + 2
                    .Dated = Mid(tfileline, lIdx)
                End If
            End If
            If dblTipFormat = 1.1 AndAlso .TypedLoad <> 0 AndAlso .r = 0 Then
                ' no stored radius value. likely that this file ( modified by older versions of Wappcad ) written BEFORE LineX LineZ being altered and recalced radii were not recorded
                CalculateTip(Rw)
                dwTFileWrite = 1
            End If
            ' Each non-empty row must sit in the slot that matches its slew in tens. Math.Round
            ' rounds halves to even, so a slew of 45 gives Round(4.5) = 4 and belongs at index 4.
            ' Callers pass -1 for the stabiliser row to skip this check. The message is shown only
            ' while Crash is 0.
            If SlewIdx <> -1 AndAlso (.TypedLoad <> 0 And Math.Round(.Slew / 10) <> SlewIdx) Then
                If Crash = 0 Then
                    frmMsg.Show(tfilename + " error at line " + CStr(dwLineNo), MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                End If
            End If
            ' Files with no version line (format 0), or any file read while UpdateAllTipping has
            ' set dwTFileCalc, have every non-empty row recalculated and are flagged for
            ' rewriting.
            If (dblTipFormat = 0 Or dwTFileCalc = 1) AndAlso .TypedLoad <> 0 Then
                CalculateTip(Rw)
                dwTFileWrite = 1
            End If
            ' CrcRw is applied to every row, empty-load rows included, and runs after any
            ' recalculation, so it sees the final values.
            CrcRw(Rw)
        End With
    End Function

    ''' <summary>
    ''' Counterpart of ParseLine for backing rows. It has no empty-line check, and it assigns the
    ''' field strings through Option Strict Off conversions rather than through Val. Its field order
    ''' is Load, Stub, Fore, Dipper, Slew, Cant, Grad, LineR, Date, then optional CWt and Extn,
    ''' which matches what BackingFileWrite writes.
    ''' </summary>
    Sub ParseBLine(ByRef BRw As BackingCS, ByVal tfilename As String, ByVal SlewIdx As Integer)
        Dim tfileline As String
        Dim lIdx As Integer

        tfileline = getstr()
        ' Get the line from the file

        lIdx = 1
        With BRw
            .Load = ParseCSV(tfileline, lIdx)
            .Stub = ParseCSV(tfileline, lIdx)
            .Fore = ParseCSV(tfileline, lIdx)
            .Dipper = ParseCSV(tfileline, lIdx)
            .Slew = ParseCSV(tfileline, lIdx)
            .Cant = ParseCSV(tfileline, lIdx)
            .Grad = ParseCSV(tfileline, lIdx)
            .r = ParseCSV(tfileline, lIdx)
            .Dated = ParseCSV(tfileline, lIdx)

            ' Both are zeroed first, so only dwCwtOpt 1 leaves them non-zero.
            .CWt = 0 : .Extn = 0
            If dwCwtOpt = 1 Then ' read CWt,Extn data
                Try
                    .CWt = ParseCSV(tfileline, lIdx)
                    .Extn = ParseCSV(tfileline, lIdx)
                Catch
                    frmMsg.Show(tfilename + " missing CWt,Extn data", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                End Try
            End If

            ' The radius is recalculated through the shared WkRw work row with PLtd 0, and it is
            ' taken from dblRall once CalculateTip returns.
            If (.Load + .Stub + .Fore + .Dipper <> 0) AndAlso (.r = 0) Then
                ' no stored radius value. likely that this file ( modified by older versions of Wappcad ) written BEFORE LineX LineZ being altered and recalced radii were not recorded
                WkRw.TypedLoad = .Load
                WkRw.Stub = .Stub
                WkRw.Fore = .Fore
                WkRw.Dipper = .Dipper
                WkRw.Slew = .Slew
                WkRw.Cant = .Cant
                WkRw.Grad = .Grad
                WkRw.PLtd = 0
                WkRw.CWt = .CWt
                WkRw.Extn = .Extn
                CalculateTip(WkRw)
                .r = dblRall
                dwTFileWrite = 1
            End If

            ' Unlike ParseLine, there is no -1 exemption and no zero-load exemption here, so every
            ' backing row must match its slew slot.
            If Math.Round(.Slew / 10) <> SlewIdx Then
                If Crash = 0 Then
                    frmMsg.Show(tfilename + " error at line " + CStr(dwLineNo), MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns 0 if the file is missing and 1 otherwise, leaving OurFileStreamRead open at the
    ''' first data row for the caller to read and close. The version read is returned in FormatRd,
    ''' and FormatRqd is the version the caller expects.
    ''' </summary>
    Function OpenTip(ByRef tipfile As String, ByRef FormatRd As Double, ByVal FormatRqd As Double) As Integer

        ' The running sum and the rewrite flag are reset for each file read.
        OpenTip = 1
        usCSum = 0

        dwTFileWrite = 0
        ' 10Nov05 tell app there's no need to write tip default file NOW

        tipfilepath = strDir
        tipfilepath = tipfilepath + "\" + tipfile
        If Not File.Exists(tipfilepath) Then OpenTip = 0 : Exit Function

        OurFileStreamRead = File.OpenText(tipfilepath)
        ' get format version from first line of file
        dwLineNo = 1
        Dim tfileline As String
        tfileline = getstr()
        Try
            ' Val reads the leading number, so "1.1   ' strFormatVersion" gives 1.1 and a line
            ' starting with a quote gives 0.
            FormatRd = Val(tfileline)                     ' Get the line from the file
        Catch
            FormatRd = 0
        End Try
        ' Any value outside (0, 99] counts as "no version", which is format 0.
        If FormatRd <= 0 Or FormatRd > 99 Then FormatRd = 0
        OurFileStreamRead.Close()

        ' The file is reopened to start again from the top, so for format 0 the first line is read
        ' again as data.
        OurFileStreamRead = File.OpenText(tipfilepath)
        dwLineNo = 1
        ' In the layout OpenTipW writes, the version line is followed by make, model and serial
        ' lines. This consumes the version and the next three lines that getstr returns.
        If FormatRd <> 0 Then ' if 1st line has the format version in it, then we can ignore the 3 comment lines in present file
            getstr()              ' Get the line from the file
            ' A version different from the one required flags the file for rewriting in the
            ' current layout.
            If FormatRd <> FormatRqd Then dwTFileWrite = 1
            tfileline = getstr()
            tfileline = getstr()
            tfileline = getstr()
        Else
            dwTFileWrite = 1
        End If

    End Function

    ''' <summary>
    ''' Resets every cell of the single-lock rail, road and stabiliser tables to an all-zero row
    ''' with an empty date. The rail loop always covers four lock states, whatever lock length the
    ''' reader later uses.
    ''' </summary>
    Sub Clear1WTippingData()
        Dim EmptyRow As TippingCS

        With EmptyRow
            .TypedLoad = 0
            .Stub = 0
            .Fore = 0
            .Dipper = 0
            .Slew = 0
            .Cant = 0
            .Grad = 0
            .PLtd = 0
            .x = 0
            .z = 0
            .r = 0
            .Dated = ""
            .CWt = 0
            .Extn = 0
        End With

        ' LkdIdx, CantIdx, GradIdx and SlewIdx are not local, so these loops leave them at their
        ' final values.
        For LkdIdx = 0 To 3
            For CantIdx = 0 To 3
                For GradIdx = 0 To 1
                    For SlewIdx = 0 To MAXSLEWIDX
                        TippingCRl1W(LkdIdx, CantIdx, GradIdx, SlewIdx) = EmptyRow
                    Next
                Next
            Next
        Next

        For LkdIdx = 0 To 1
            For SlewIdx = 0 To MAXSLEWIDX
                TippingCRd(LkdIdx, SlewIdx) = EmptyRow
            Next
        Next

        TippingSTAB = EmptyRow

    End Sub


    ''' <summary>
    ''' Expects (RailAxleLockLength + 1) x 4 cants x 2 gradients rail blocks of MAXSLEWIDX + 1 rows,
    ''' then 2 road blocks, then one stabiliser row. For example, a lock length of 1 gives 16 rail
    ''' blocks. A missing file is replaced by writing the current arrays.
    ''' </summary>
    Sub TippingFileRead1W(ByVal tipfile As String, ByVal RailAxleLockLength As Integer)
        Dim WkTipRw As TippingCS
        Dim LockPoint As Integer
        Dim CantPoint As Integer
        Dim GradPoint As Integer
        Dim SlewPoint As Integer
        ' OpenTip stores the version in dblTipFormat, which ParseLine reads for every row.
        If (OpenTip(tipfile, dblTipFormat, 1.1) = 0) Then
            TippingFileWrite1W(tipfile, RailAxleLockLength)
            Exit Sub
        End If
        dwRoadDuty = vbFalse
        blnIncorrectTippingDataFile = False
        ' The arrays are cleared first, so a file that stops early never mixes its rows with old
        ' data.
        Clear1WTippingData()
        Try
            For LockPoint = 0 To RailAxleLockLength
                For CantPoint = 0 To 3
                    For GradPoint = 0 To 1
                        For SlewPoint = 0 To MAXSLEWIDX
                            If (ParseLine(WkTipRw, tipfile, SlewPoint)) Then
                                TippingCRl1W(LockPoint, CantPoint, GradPoint, SlewPoint) = WkTipRw
                            Else
                                blnIncorrectTippingDataFile = True
                                ' Exit Try leaves all four loops at the first empty line.
                                Exit Try
                            End If
                        Next
                    Next
                Next
            Next
        Finally
        End Try
        ' ParseLine's CalculateTip calls run with dwRoadDuty 0 for rail rows and 1 for road and
        ' stabiliser rows.
        dwRoadDuty = 1
        Try
            For LockPoint = 0 To 1
                For SlewPoint = 0 To MAXSLEWIDX
                    If (ParseLine(WkTipRw, tipfile, SlewPoint)) Then
                        TippingCRd(LockPoint, SlewPoint) = WkTipRw
                    Else
                        blnIncorrectTippingDataFile = True
                        Exit Try
                    End If
                Next
            Next
        Finally
        End Try
        ' The stabiliser row passes -1, so its slew is not checked against a slot.
        If (ParseLine(WkTipRw, tipfile, -1)) Then
            TippingSTAB = WkTipRw
        Else
            blnIncorrectTippingDataFile = True
        End If

        ' Lines left over mean the file is longer than expected. This check is skipped when twin
        ' unlock rail axles are enabled.
        If Not blnTwinUnlockRailAxlesEnabled AndAlso OurFileStreamRead.Peek <> -1 Then
            ' there are still unread lines in the file
            blnIncorrectTippingDataFile = True
        End If

        OurFileStreamRead.Close()
        ' Only TIPPALT.CSV goes to the alternate sum. Every other name is counted as the main
        ' tipping file.
        If tipfile = "TIPPALT.CSV" Then
            dwCSumTippalt = usCSum
        Else
            dwCSumTipping = usCSum
        End If
        ' A bad file is replaced by one of all-zero rows. A good file is rewritten only when
        ' parsing flagged a version change or a recalculation.
        If (blnIncorrectTippingDataFile) Then
            Clear1WTippingData()
            TippingFileWrite1W(tipfile, RailAxleLockLength)
        ElseIf dwTFileWrite = 1 Then
            TippingFileWrite1W(tipfile, RailAxleLockLength)

        End If

    End Sub

    ''' <summary>
    ''' Always returns 1. It overwrites the file and writes a timestamp comment, then the version,
    ''' make, model and serial lines, then a blank line. sw is left open, so the caller must write
    ''' the rows and close it.
    ''' </summary>
    Function OpenTipW(ByRef tipfile As String, ByRef FormatVersion As String) As Integer

        OpenTipW = 1

        tipfilepath = strDir
        tipfilepath = tipfilepath + "\" + tipfile

        sw = New StreamWriter(tipfilepath, False) ' rewrite
        sw.WriteLine("' Written at " + Format(Now, "ddMMMyy HH:mm"))
        sw.WriteLine("{0}   ' strFormatVersion", FormatVersion)
        sw.WriteLine("{0}   ' strMake", strMake)
        sw.WriteLine("{0}   ' strModel", strModel)
        sw.WriteLine("{0}   ' strSerNo", strSerNo)
        sw.WriteLine()

    End Function

    ''' <summary>
    ''' Writes one row in the 1.1 column order that ParseLine expects. TypedLoad and PLtd are
    ''' written as they stand, and the other numbers are written to one decimal, so a Stub of 12.34
    ''' becomes 12.3. CWt and Extn are added only when dwCwtOpt is 1.
    ''' </summary>
    Sub RowWrite(ByRef Rw As TippingCS)
        sw.Write("{0},{1:0.0},{2:0.0},{3:0.0},{4:0.0},{5:0.0},{6:0.0},{7},", Rw.TypedLoad, Rw.Stub, Rw.Fore, Rw.Dipper, Rw.Slew, Rw.Cant, Rw.Grad, Rw.PLtd)
        sw.Write("{0:0.0},{1:0.0},{2:0.0},{3}", Rw.z, Rw.x, Rw.r, Rw.Dated)
        If (dwCwtOpt = 1) Then
            sw.WriteLine(",{0:0.0},{1:0.0}", Rw.CWt, Rw.Extn)
        Else
            sw.WriteLine()
        End If
    End Sub

    ''' <summary>
    ''' Always writes format 1.1. Each lock, cant and gradient block gets a comment line followed by
    ''' MAXSLEWIDX + 1 rows from TippingCRl1W, in the order TippingFileRead1W reads them. The road
    ''' blocks and the stabiliser row follow.
    ''' </summary>
    Sub TippingFileWrite1W(ByVal tipfile As String, ByVal RailAxleLockLength As Integer)
        Dim tfileline As String
        Dim TypRw As TippingCS
        Dim TipFormat As String = "1.1"
        Dim CantPoint As Integer
        Dim GradPoint As Integer
        Dim LockPoint As Integer
        Dim SlewPoint As Integer

        If (OpenTipW(tipfile, TipFormat) = 0) Then Exit Sub ' 13-5-11 make sure that SLEW,CANT,GRAD data fields are in a standard order for file
        sw.Write("' TIP LOAD,Stub,Fore,Dipper,Slew,Cant,Grad,Hyd Limit,LineZ,LineX,LineR,Date")
        If (dwCwtOpt = 1) Then
            sw.WriteLine(",CWt,Extn")
        Else
            sw.WriteLine()
        End If
        dwRoadDuty = 0
        For LockPoint = 0 To RailAxleLockLength
            For CantPoint = 0 To 3
                For GradPoint = 0 To 1
                    tfileline = "' rail "
                    If LockPoint = 0 Then
                        tfileline += "all unlocked "
                    ElseIf LockPoint = 1 Then
                        tfileline += "all locked "
                    ElseIf LockPoint = 2 Then
                        tfileline += "front locked/rear unlocked "
                    ElseIf LockPoint = 3 Then
                        tfileline += "front unlocked/rear locked "
                    End If
                    If (LockPoint = 0) Then tfileline += "un"
                    tfileline += "locked "
                    ' The cant label runs -150, -50, 50, 150 mm for CantPoint 0 to 3.
                    tfileline = tfileline + "cant " + CStr((CantPoint * 100) - 150) + "mm "
                    tfileline = tfileline + " grad "
                    If (GradPoint = 0) Then
                        tfileline = tfileline + "-1:30"
                    Else
                        tfileline = tfileline + "1:30"
                    End If
                    sw.WriteLine(tfileline)
                    For SlewPoint = 0 To MAXSLEWIDX
                        TypRw = TippingCRl1W(LockPoint, CantPoint, GradPoint, SlewPoint)
                        RowWrite(TypRw)
                    Next SlewPoint
                    sw.Flush()
                Next GradPoint
            Next CantPoint
        Next LockPoint
        dwRoadDuty = 1
        For LockPoint = 0 To 1
            tfileline = "' road "
            If LockPoint = 0 Then tfileline += "un"
            tfileline = tfileline + "locked cant 0mm grad 1:0"
            sw.WriteLine(tfileline)
            For SlewPoint = 0 To MAXSLEWIDX
                TypRw = TippingCRd(LockPoint, SlewPoint)
                RowWrite(TypRw)
            Next SlewPoint
            sw.Flush()

        Next LockPoint

        sw.WriteLine("' road with stabiliser")
        TypRw = TippingSTAB
        RowWrite(TypRw)

        sw.Close()
        ' After the write, the saved-file sum is set to the sum from the last read, and then
        ' SumsFileSave is called.
        If (tipfile = "TIPPALT.CSV") Then
            dwCSumTippaltFl = dwCSumTippalt
        Else
            dwCSumTippingFl = dwCSumTipping
        End If
        SumsFileSave()
    End Sub

    ''' <summary>
    ''' Same layout as TippingFileWrite1W, but only for one locked rail state over 4 cants and 2
    ''' gradients, taken from TippingCRl2W. It writes no road or stabiliser sections.
    ''' </summary>
    Sub TippingFileWrite2W(ByVal tipfile As String)
        Dim tfileline As String
        Dim TypRw As TippingCS
        Dim TipFormat As String = "1.1"
        Dim CantPoint As Integer
        Dim GradPoint As Integer
        Dim SlewPoint As Integer

        If (OpenTipW(tipfile, TipFormat) = 0) Then Exit Sub ' 13-5-11 make sure that SLEW,CANT,GRAD data fields are in a standard order for file
        sw.Write("' TIP LOAD,Stub,Fore,Dipper,Slew,Cant,Grad,Hyd Limit,LineZ,LineX,LineR,Date")
        If (dwCwtOpt = 1) Then
            sw.WriteLine(",CWt,Extn")
        Else
            sw.WriteLine()
        End If
        dwRoadDuty = 0
        For CantPoint = 0 To 3
            For GradPoint = 0 To 1
                tfileline = "' rail "
                tfileline += "locked "
                tfileline = tfileline + "cant " + CStr((CantPoint * 100) - 150) + "mm "
                tfileline = tfileline + " grad "
                If (GradPoint = 0) Then
                    tfileline = tfileline + "-1:30"
                Else
                    tfileline = tfileline + "1:30"
                End If
                sw.WriteLine(tfileline)
                For SlewPoint = 0 To MAXSLEWIDX
                    TypRw = TippingCRl2W(CantPoint, GradPoint, SlewPoint)
                    RowWrite(TypRw)
                Next SlewPoint
                sw.Flush()
            Next GradPoint
        Next CantPoint

        sw.Close()
        If (tipfile = "TIPPALT2.CSV") Then
            dwCSumTippalt2Fl = dwCSumTippalt2
        Else
            dwCSumTipping2Fl = dwCSumTipping2
        End If
        SumsFileSave()

    End Sub

    ''' <summary>
    ''' Reads the 8 blocks that TippingFileWrite2W produces. Unlike the 1W reader, a failed line
    ''' does not stop reading, the arrays are not cleared first, and leftover lines are not checked.
    ''' </summary>
    Sub TippingFileRead2W(ByVal tipfile As String)
        If (OpenTip(tipfile, dblTipFormat, 1.1) = 0) Then
            TippingFileWrite2W(tipfile)
            Exit Sub
        End If
        dwRoadDuty = 0
        Dim CantPoint As Integer
        Dim GradPoint As Integer
        Dim WkTipRw As TippingCS
        For CantPoint = 0 To 3
            For GradPoint = 0 To 1
                For SlewPoint As Integer = 0 To MAXSLEWIDX
                    If Not ParseLine(WkTipRw, tipfile, SlewPoint) Then
                        ' ParseLine zeroes only TypedLoad on an empty line, so the row is replaced
                        ' with a fresh TippingCS instead of keeping the previous row's values.
                        WkTipRw = New TippingCS
                        WkTipRw.Dated = ""
                    End If
                    TippingCRl2W(CantPoint, GradPoint, SlewPoint) = WkTipRw
                Next
            Next
        Next
        OurFileStreamRead.Close()
        If (tipfile = "TIPPALT2.CSV") Then
            dwCSumTippalt2 = usCSum
        Else
            dwCSumTipping2 = usCSum
        End If
        If dwTFileWrite = 1 Then TippingFileWrite2W(tipfile)
    End Sub
    ''' <summary>
    ''' Reads (TypeHi + 1) lock states x 2 cants of rail rows, then one road block, each block
    ''' holding MAXSLEWIDX + 1 rows, into the module-level BRw and the backing arrays. TypeHi is 3,
    ''' giving four lock states, when twin unlock rail axles are enabled, and 1 otherwise.
    ''' </summary>
    Sub BackingFileRead(ByVal backfile As String)
        Dim TypeHi As Integer = 0
        If blnTwinUnlockRailAxlesEnabled Then
            TypeHi = 3
        Else
            TypeHi = 1
        End If
        ' vbFalse is 0, so a missing file triggers BackingFileWrite with OldFile False, which
        ' writes a template. Version 1 is required, which matches the "1.0" that BackingFileWrite
        ' writes, since Val("1.0") = 1.
        If OpenTip(backfile, dblBackFormat, 1) = vbFalse Then
            BackingFileWrite(backfile, False)
            Exit Sub
        End If
        dwRoadDuty = vbFalse
        For LkdIdx = vbFalse To TypeHi
            For CantIdx = vbFalse To 1
                For SlewIdx = vbFalse To MAXSLEWIDX
                    ParseBLine(BRw, backfile, SlewIdx)
                    BackingCRl(LkdIdx, CantIdx, SlewIdx) = BRw
                Next
            Next
        Next
        dwRoadDuty = 1

        For LkdIdx = vbFalse To vbFalse
            For SlewIdx = vbFalse To MAXSLEWIDX
                ParseBLine(BRw, backfile, SlewIdx)
                BackingCRd(LkdIdx, SlewIdx) = BRw
            Next
        Next


        OurFileStreamRead.Close()
        If dwTFileWrite = 1 Then BackingFileWrite(backfile, True)
    End Sub

    ''' <summary>
    ''' With OldFile True it writes the rows held in BackingCRl and BackingCRd. Otherwise it writes
    ''' template rows with zero values, the current time as the date, and a slew of SlewIdx *
    ''' WelderCut10. The column header is repeated before every block.
    ''' </summary>
    Sub BackingFileWrite(ByVal tipfile As String, ByVal OldFile As Boolean)
        Dim t As String
        Dim TypeHi As Integer = 0
        If blnTwinUnlockRailAxlesEnabled Then
            TypeHi = 3
        Else
            TypeHi = 1
        End If

        If OpenTipW(tipfile, "1.0") = vbFalse Then Exit Sub
        BRw.Load = 0
        BRw.Stub = 0
        BRw.Fore = 0
        BRw.Dipper = 0
        BRw.Cant = 0
        BRw.Grad = 0
        BRw.r = 0
        BRw.CWt = 0
        BRw.Extn = 0
        BRw.Dated = Format(Now, "ddMMMyy HH:mm")

        dwRoadDuty = vbFalse
        For LkdIdx = vbFalse To TypeHi
            For CantIdx = vbFalse To 1
                sw.Write("'Load,Stub,Fore,Dipper,Slew,Cant,Grad,LineR,Date")
                If (dwCwtOpt = 1) Then
                    sw.WriteLine(",CWt,Extn")
                Else
                    sw.WriteLine()
                End If
                t = "' rail "
                If LkdIdx = 0 Then
                    t += "all unlocked "
                ElseIf LkdIdx = 1 Then
                    t += "all locked "
                ElseIf LkdIdx = 2 Then
                    t += "front locked/rear unlocked "
                ElseIf LkdIdx = 3 Then
                    t += "front unlocked/rear locked "
                End If
                ' Backing files have two cants, so the label is -150 mm for CantIdx 0 and 150 mm
                ' for CantIdx 1.
                t += "cant " + CStr((CantIdx * 300) - 150) + "mm "
                sw.WriteLine(t)
                For SlewIdx = vbFalse To MAXSLEWIDX
                    If OldFile Then BRw = BackingCRl(LkdIdx, CantIdx, SlewIdx) Else BRw.Slew = SlewIdx * WelderCut10
                    ' The field order matches ParseBLine: seven values, then LineR, the date and
                    ' the optional CWt and Extn.
                    sw.Write("{0:0.0},{1:0.0},{2:0.0},{3:0.0},{4:0.0},{5:0.0},{6:0.0},", BRw.Load, BRw.Stub, BRw.Fore, BRw.Dipper, BRw.Slew, BRw.Cant, BRw.Grad)
                    If (dwCwtOpt = 1) Then
                        sw.WriteLine("{0:0.0},{1},{2:0.0},{3:0.0}", BRw.r, BRw.Dated, BRw.CWt, BRw.Extn)
                    Else
                        sw.WriteLine("{0:0.0},{1}", BRw.r, BRw.Dated)
                    End If

                Next SlewIdx
                sw.Flush()
            Next CantIdx
        Next LkdIdx

        dwRoadDuty = 1
        For LkdIdx = vbFalse To vbFalse
            sw.Write("'Load,Stub,Fore,Dipper,Slew,Cant,Grad,LineR,Date")
            If (dwCwtOpt = 1) Then
                sw.WriteLine(",CWt,Extn")
            Else
                sw.WriteLine()
            End If

            t = "' road "
            If LkdIdx = 0 Then t += "un"
            t += "locked cant 0mm"
            sw.WriteLine(t)
            For SlewIdx = vbFalse To MAXSLEWIDX
                If OldFile Then BRw = BackingCRd(LkdIdx, SlewIdx) Else BRw.Slew = SlewIdx * WelderCut10
                sw.Write("{0:0.0},{1:0.0},{2:0.0},{3:0.0},{4:0.0},{5:0.0},{6:0.0},", BRw.Load, BRw.Stub, BRw.Fore, BRw.Dipper, BRw.Slew, BRw.Cant, BRw.Grad)
                If (dwCwtOpt = 1) Then
                    sw.WriteLine("{0:0.0},{1},{2:0.0},{3:0.0}", BRw.r, BRw.Dated, BRw.CWt, BRw.Extn)
                Else
                    sw.WriteLine("{0:0.0},{1}", BRw.r, BRw.Dated)
                End If

            Next SlewIdx
            sw.Flush()

        Next LkdIdx

        sw.Close()

    End Sub

    ''' <summary>
    ''' Setting dwTFileCalc makes ParseLine recalculate every non-empty row, and each file is then
    ''' written out. The alternate files are processed only when dwCwtOpt is non-zero. A read may
    ''' already rewrite a file, and each file is written again here regardless.
    ''' </summary>
    Sub UpdateAllTipping()
        Dim TypeHi As Integer = 0
        If blnTwinUnlockRailAxlesEnabled Then
            TypeHi = 3
        Else
            TypeHi = 1
        End If
        dwTFileCalc = 1
        If dwCwtOpt Then
            TippingFileRead1W("TIPPALT.CSV", TypeHi)
            TippingFileWrite1W("TIPPALT.CSV", TypeHi)
            TippingFileRead2W("TIPPALT2.CSV")
            TippingFileWrite2W("TIPPALT2.CSV")
        End If

        TippingFileRead1W("TIPPING.CSV", TypeHi)
        TippingFileWrite1W("TIPPING.CSV", TypeHi)
        TippingFileRead2W("TIPPING2.CSV")
        TippingFileWrite2W("TIPPING2.CSV")

        ' Both flags are cleared, so later ordinary reads recalculate only when the format
        ' requires it.
        dwOldAltData = 0 : dwTFileCalc = 0
    End Sub

    ''' <summary>
    ''' dblRamRatio = 1 - (dblrrod / dblr)^2, because the /100 cancels. For example, r = 10 and rrod
    ''' = 5 give a full area of pi, a rod area of pi/4 and a ratio of 0.75.
    ''' </summary>
    Sub SetupRams()
        Dim RamAreaBase As Double
        dblRamAreaFull = Math.PI * dblr * dblr / 100 ' Area of full bore. Cylinder radius converted to decades.
        RamAreaBase = Math.PI * dblrrod * dblrrod / 100    ' Area of rod side

        dblRamRatio = (dblRamAreaFull - RamAreaBase) / dblRamAreaFull      ' Ratio of full bore to rod side. x lkft full bore = (1 / dblRamRatio)*x
        TrapOflo(dblRamRatio)
    End Sub

    ''' <summary>
    ''' Converts the tail and head corner offsets to an angle in degrees rounded to 0.1 and a
    ''' distance rounded to a whole number. For z = 3 and x = 4, Atan2 gives 36.87 degrees, stored
    ''' as 36.9, and the distance is 5.
    ''' </summary>
    Sub SetupCorners()
        ' Use default (EC305Tand) dims for tailswing/headswing/diggerposition calculations
        ' If Options are selected to incorrectly generate negative values then make them positive for INPUT box text representation
        If dblTailx < 0 Then dblTailx = -dblTailx
        dblTailAngle = Math.Round(Math.Atan2(dblTailz, dblTailx) * RADTODEG, 1)
        dblTailFurthest = Math.Round(Math.Sqrt(dblTailz * dblTailz + dblTailx * dblTailx))
        dblHeadAngle = Math.Round(Math.Atan2(dblHeadz, dblHeadx) * RADTODEG, 1)
        dblHeadFurthest = Math.Round(Math.Sqrt(dblHeadz * dblHeadz + dblHeadx * dblHeadx))
        ' Use Retracted Tail Swing Radius (EXC305-7TANDH5 only) to save radius calculations when retracting during existing tail swing slews
        dblTailxRet = dblTailx - (dblTailMax - dblTailMaxRet) ' existing "rotation center - end of overswing" would be Max - Retract distances if had not retracted this far
        ' The retracted values use the same z with x shortened by dblTailMax - dblTailMaxRet.
        dblTailAngleRet = Math.Round(Math.Atan2(dblTailz, dblTailxRet) * RADTODEG, 1)
        dblTailFurthestRet = Math.Round(Math.Sqrt(dblTailz * dblTailz + dblTailxRet * dblTailxRet))
    End Sub

    ''' <summary>
    ''' Rams are set up first, and CalcZBoomDims runs last, after the corner values have been
    ''' derived.
    ''' </summary>
    Sub SetupGlobals()
        SetupRams()
        ' Set Options to off default condition
        ModOpTo(0)
        dwAlarms = vbFalse
        ' Set state of moments and loads to before we started ticking things
        dblMl = 0
        dwRoadDuty = vbFalse
        SetupCorners()
        CalcZBoomDims()
    End Sub

    ''' <summary>
    ''' Sets only the slew, boom, fore, dipper, drive, extend/retract, jib and counterweight option
    ''' flags. ModALLOpTO covers a wider set.
    ''' </summary>
    Sub ModOpTo(ByVal state As Integer)
        ' Set Certain options to state
        dwSlewLeftOp = state
        dwSlewRightOp = state
        dwStubUpOp = state
        dwStubDnOp = state
        dwForeUpOp = state
        dwForeDnOp = state
        dwDippOutOp = state
        dwDippInOp = state
        dwDriveOp = state
        dwDippExtOp = state
        dwDippRetOp = state
        dwJibExtOp = state
        dwJibRetOp = state
        dwJibUpOp = state
        dwJibDnOp = state
        dwCwtExtOp = state
        dwCwtRetOp = state
    End Sub

    ''' <summary>
    ''' Sets a further group of option flags to state. dwCwtAutoOp is set to 0 whatever state is
    ''' passed, and the jib up and down flags overlap with ModOpTo.
    ''' </summary>
    Sub MoreModOpTo(ByVal state As Integer)
        dwSafetyOffOp = state
        dwRrVDnOp = state
        dwOffSwivLeftOp = state
        dwOffSwivRightOp = state
        dwBucketInOp = state
        dwBucketOutOp = state
        dwJibDnOp = state
        dwJibUpOp = state
        dwCwtAutoOp = 0
        dwSlewFastOp = state
        dwBoomFastOp = state
        dwForeFastOp = state
        dwDippFastOp = state
        dwSlewFastestOp = state
        dwSafeToUnStabOp = state
        dwRailGearAllow = state
    End Sub

    Sub ModALLOpTO(ByVal state As Integer)
        ' Set ALL options to state
        dwSlewLeftOp = state
        dwSlewRightOp = state
        dwStubUpOp = state
        dwStubDnOp = state
        dwForeUpOp = state
        dwForeDnOp = state
        dwDippOutOp = state
        dwDippInOp = state
        dwBucketInOp = state
        dwJibDnOp = state
        dwBucketOutOp = state
        dwJibUpOp = state
        dwDriveOp = state
        dwSteeringUnlockedOp = state
        dwOffSwivLeftOp = state
        dwOffSwivRightOp = state
        dwSafetyOffOp = state
        dwSlewRelOp = state
        dwSlewFastOp = state
        dwBoomFastOp = state
        dwForeFastOp = state
        dwDippFastOp = state
        dwSlewFastestOp = state
        dwSafetyOverrideOp = state
        dwTrackTwistFastOp = state
        dwTurretStowedOp = state
        dwDippRetOp = state
        dwDippExtOp = state
        dwJibRetOp = state
        dwJibExtOp = state
        dwCwtRetOp = state
        dwCwtExtOp = state
        dwJibFastUpOp = state
        dwJibFastDownOp = state
    End Sub
    ''' <summary>
    ''' Reads a byte as a two's-complement value: 200 gives -56, and 127 stays 127.
    ''' </summary>
    Function Signed(ByVal UnsignedByte As Byte) As Integer
        If UnsignedByte > 127 Then
            Signed = UnsignedByte - 256
        Else
            Signed = UnsignedByte
        End If
    End Function
    ''' <summary>
    ''' Clamps Input to the range from lower to upper. For example, Limited(5, 0, 3) gives 3 and
    ''' Limited(-1, 0, 3) gives 0. The lower bound is tested first.
    ''' </summary>
    Function Limited(ByVal Input As Double, ByVal lower As Double, ByVal upper As Double) As Double
        If Input < lower Then
            Limited = lower
        Else
            If Input > upper Then
                Limited = upper
            Else
                Limited = Input
            End If
        End If
    End Function

End Module
